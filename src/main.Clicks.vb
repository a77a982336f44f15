Namespace RenteRa
Partial Public Class main
    Inherits System.Windows.Forms.Form

    ' The buttons only raise a request; monitor() does the job when it sees the flag.

    Private Sub ButtonSendSettings_Click(sender As Object, e As EventArgs) Handles ButtonSendSettings.Click
        RequestSendSettings = True
    End Sub

    Private Sub ButtonRefresh_Click(sender As Object, e As EventArgs) Handles ButtonRefresh.Click
        RequestRefresh = True
    End Sub

    Private Sub ButtonReset_Click(sender As Object, e As EventArgs) Handles ButtonReset.Click
        ConverterReset = True
    End Sub

    Private Sub ButtonExitDemoMode_Click(sender As Object, e As EventArgs) Handles ButtonExitDemoMode.Click
        ExitDemoMode = True             'DemoMode stays True, so monitor() starts again with the connect dialog
    End Sub

    Private Sub ToolStripStatusSoftwareversie_Click(sender As Object, e As EventArgs) Handles ToolStripStatusSoftwareversie.Click
        ' Clicking the firmware version on the status bar only sets the request; the update itself
        ' runs from monitor().
        RequestFirmwareUpdate = True
    End Sub

    Private Sub ButtonRead_Click(sender As Object, e As EventArgs) Handles ButtonRead.Click
        RequestRead = True
    End Sub

    Private Sub ButtonWrite_Click(sender As Object, e As EventArgs) Handles ButtonWrite.Click
        RequestWrite = True
    End Sub

    Private Sub ButtonRTC_Click(sender As Object, e As EventArgs) Handles ButtonRTC.Click
        RequestRTC = True
    End Sub

    Private Sub ButtonTimeClock_Click(sender As Object, e As EventArgs) Handles ButtonTimeClock.Click
        RequestTimeClock = True
    End Sub

    Private Sub OpenToolStripButton_Click(sender As Object, e As EventArgs) Handles OpenToolStripButton.Click
        RequestOpenSelection = True
    End Sub

    Private Sub SaveToolStripButton_Click(sender As Object, e As EventArgs) Handles SaveToolStripButton.Click
        RequestSaveConfiguration = True
    End Sub

    Private Sub OptionsToolStripButton_Click(sender As Object, e As EventArgs) Handles OptionsToolStripButton.Click
        RequestOptions = True
    End Sub

    ''' <summary>
    ''' Multiple output voltages on/off, for the types that have them; then what LoadConfig does
    ''' for the same bit.
    ''' </summary>
    Private Sub LabelIndex20_Click(sender As Object, e As EventArgs) Handles LabelIndex20.Click, LabelIndex20Text.Click
        ' Only these four types get the dialog, and any other ConverterType makes the click do
        ' nothing. TS800C5 is only status bar text, so such a unit still counts as TS800C3 here.
        If ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
            ' Saved before the modal dialog opens, so that closing it without changing the box
            ' does not enable the send button.
            Dim movBefore As Boolean = mov.CheckBoxMOV.Checked
            mov.ShowDialog()
            If mov.CheckBoxMOV.Checked = True Then
                ComboBoxMode.Visible = True
                ' TS800C2 only shows the mode box. The other three types also lock the float
                ' settings and show the float notice while mov is on.
                If ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
                    FloatSettingsDisabled()
                    LabelFloatMelding.Visible = True
                End If
            Else
                ComboBoxMode.Visible = False
                ' Get_Data makes LabelMovMode visible again on its next poll whenever the
                ' converter reports a mode byte above 0, so this hides it only until then.
                LabelMovMode.Visible = False
                If ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
                    FloatSettingsEnabled()
                    LabelFloatMelding.Visible = False
                End If
            End If
            ' Sending is enabled only for a real change and only when connected to hardware. The
            ' changed setting then goes out when the send button is pressed.
            If mov.CheckBoxMOV.Checked <> movBefore And DemoMode = False Then ButtonSendSettings.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Clicking the output current turns the per-stage current detail (Get_Data) on and off.
    ''' </summary>
    Private Sub LabelIuit_Click(sender As Object, e As EventArgs) Handles LabelIuit.Click, LabelIndex2.Click
        ' Get_Data reads this each poll. While True, the multi-stage types show per-stage currents
        ' in LabelIuitHover and TS800/TS800C show dynamic/static pairs. While False, the 22-byte
        ' types hide LabelIuitHover and the 19-byte types show summed currents.
        MouseIoutActive = Not MouseIoutActive
    End Sub

    Private Sub ToolStripStatusConverterType_Click(sender As Object, e As EventArgs) Handles ToolStripStatusConverterType.Click
        PanelMode.Visible = True
    End Sub

End Class
End Namespace
