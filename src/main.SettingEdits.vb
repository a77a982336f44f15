Namespace RenteRa
Partial Public Class main
    Inherits System.Windows.Forms.Form

    Private Sub TextBoxSetting_TextChanged(sender As Object, e As EventArgs) Handles TextBoxCurrentthr.TextChanged, TextBoxHyst.TextChanged, TextBoxLEDGeel.TextChanged, TextBoxLEDGroen.TextChanged, TextBoxMaxInStroom.TextChanged, TextBoxOnOffInputHys.TextChanged, TextBoxOnOffInputVoltage.TextChanged, TextBoxOnderspanning.TextChanged, TextBoxPin1Uitschakelvertraging.TextChanged, TextBoxPin2Hys.TextChanged, TextBoxPin2Inschakeldrempel.TextChanged, TextBoxPin2Inschakelvertraging.TextChanged, TextBoxPin2Uitschakelvertraging.TextChanged, TextBoxPowerSaveTime.TextChanged, TextBoxSensorFilterReduction.TextChanged, TextBoxTProtectCurrent.TextChanged, TextBoxTrilBlokkeertijd.TextChanged, TextBoxTrilInschakelvertraging.TextChanged, TextBoxTrilSens.TextChanged, TextBoxTrilUitschakelvertraging.TextChanged, TextBoxVProtectCurrent.TextChanged, TextBoxVProtectVoltage.TextChanged

        If IgnoreChange Then Exit Sub

        If DemoMode = False Then
            'enable send settings button
            ButtonSendSettings.Enabled = True
            ButtonRefresh.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Keeps the output voltage of the selected MOV mode and starts the output-voltage warning.
    ''' </summary>
    Private Sub TextBoxVoutSet_TextChanged(sender As Object, e As EventArgs) Handles TextBoxVoutSet.TextChanged

        If IgnoreChange Then Exit Sub
        TextBoxSetting_TextChanged(sender, e)

        If ComboBoxMode.SelectedIndex = 0 Then MovVout1 = TextBoxVoutSet.Text
        If ComboBoxMode.SelectedIndex = 1 Then MovVout2 = TextBoxVoutSet.Text
        If ComboBoxMode.SelectedIndex = 2 Then MovVout3 = TextBoxVoutSet.Text

        LabelWarningActive = True
        LabelWarningVout.Visible = True
        TimerWarning.Start()

    End Sub

    Private Sub TextBoxBatteryFullyChargedVoltage_TextChanged(sender As Object, e As EventArgs) Handles TextBoxBatteryFullyChargedVoltage.TextChanged

        If IgnoreChange Then Exit Sub
        TextBoxBatteryFullyChargedVoltageBackup = Val(Replace(TextBoxBatteryFullyChargedVoltage.Text, ",", "."))
        TextBoxSetting_TextChanged(sender, e)

    End Sub

    Private Sub TextBoxVoutFloat_TextChanged(sender As Object, e As EventArgs) Handles TextBoxVoutFloat.TextChanged

        If IgnoreChange Then Exit Sub
        TextBoxVoutFloatBackup = Val(Replace(TextBoxVoutFloat.Text, ",", "."))
        TextBoxSetting_TextChanged(sender, e)

    End Sub

    Private Sub TextBoxIoutFloat_TextChanged(sender As Object, e As EventArgs) Handles TextBoxIoutFloat.TextChanged

        If IgnoreChange Then Exit Sub
        TextBoxIoutFloatBackup = Val(TextBoxIoutFloat.Text)
        TextBoxSetting_TextChanged(sender, e)

    End Sub

    Private Sub TextBoxDelayFloat_TextChanged(sender As Object, e As EventArgs) Handles TextBoxDelayFloat.TextChanged

        If IgnoreChange Then Exit Sub
        TextBoxDelayFloatBackup = Val(TextBoxDelayFloat.Text)
        TextBoxSetting_TextChanged(sender, e)

    End Sub

    ''' <summary>
    ''' Blinks LabelWarningVout while the warning is active: the timer ticks every 100 ms and
    ''' LabelWarningFlashNum counts five ticks for each half of a blink. Once the warning ends
    ''' (clicked, or monitor() starting over) the label hides and the timer stops.
    ''' </summary>
    Private Sub TimerWarning_Tick(sender As Object, e As EventArgs) Handles TimerWarning.Tick

        If LabelWarningActive Then
            LabelWarningFlashNum = LabelWarningFlashNum + 1
            If LabelWarningFlashNum >= 5 Then
                LabelWarningFlashNum = 0
                LabelWarningActiveFlash = Not LabelWarningActiveFlash
            End If
        Else
            LabelWarningActiveFlash = False
            TimerWarning.Stop()
        End If
        LabelWarningVout.Visible = LabelWarningActive
        If LabelWarningActiveFlash Then LabelWarningVout.ForeColor = LabelWarningVout.BackColor Else LabelWarningVout.ForeColor = Color.Red

    End Sub

    Private Sub LabelWarningVout_Click(sender As Object, e As EventArgs) Handles LabelWarningVout.Click
        ' The user has read the warning; TimerWarning hides the label.
        LabelWarningActive = False
    End Sub

    ''' <summary>
    ''' While FlashImax, every tick swaps TextBoxMaxStroom between red and its normal colors;
    ''' otherwise the tick restores the normal colors (those of TextBoxMaxInStroom) and stops.
    ''' </summary>
    Private Sub TimerImax_Tick(sender As Object, e As EventArgs) Handles TimerImax.Tick

        If FlashImax And TextBoxMaxStroom.BackColor <> Color.Red Then
            TextBoxMaxStroom.ForeColor = Color.White
            TextBoxMaxStroom.BackColor = Color.Red
        Else
            TextBoxMaxStroom.ForeColor = TextBoxMaxInStroom.ForeColor
            TextBoxMaxStroom.BackColor = TextBoxMaxInStroom.BackColor
            If FlashImax = False Then TimerImax.Stop()
        End If

    End Sub

End Class
End Namespace
