' Handles the temperature-protection and float-charge controls on the main form. The two threshold
' boxes clamp their values to -128..127, warn when protection is on and threshold 1 is not above
' threshold 2, and then enable sending and refreshing settings unless DemoMode is set. Hover
' handlers show help texts, and a hidden button raises the RequestMaxOutCurrentSet flag.
' FloatSettingsEnabled and FloatSettingsDisabled switch the same group of float controls on or off
' together.
Namespace RenteRa
Partial Public Class main
    Inherits System.Windows.Forms.Form

    Private Sub TextBoxTProtectTemp1_TextChanged(sender As Object, e As EventArgs) Handles TextBoxTProtectTemp1.TextChanged

        ' While IgnoreChange is set, the handler does nothing at all: no clamping, no check and no
        ' button enabling.
        If IgnoreChange = True Then Exit Sub

        ' Val reads only the leading number, so empty or non-numeric text counts as 0 and passes.
        ' For example, "200" becomes "127".
        If Val(TextBoxTProtectTemp1.Text) < -128 Then
            TextBoxTProtectTemp1.Text = "-128"
            Exit Sub                    'the clamped value went through this handler
        End If
        If Val(TextBoxTProtectTemp1.Text) > 127 Then
            TextBoxTProtectTemp1.Text = "127"
            Exit Sub
        End If

        If CheckBoxTProtect.Checked Then
            ' Equal values also trigger the warning. The entered value is kept either way, because
            ' the check only warns.
            If Val(TextBoxTProtectTemp1.Text) <= Val(TextBoxTProtectTemp2.Text) Then
                MsgBox("Temperature theshold 1 (current limitation) must be higher than temperature threshold 2 (converter switch off).", MsgBoxStyle.Exclamation)
            End If
        End If


        If DemoMode = False Then
            ButtonSendSettings.Enabled = True
            ButtonRefresh.Enabled = True
        End If

    End Sub

    Private Sub TextBoxTProtectTemp2_TextChanged(sender As Object, e As EventArgs) Handles TextBoxTProtectTemp2.TextChanged

        If IgnoreChange = True Then Exit Sub

        ' Clamping mirrors threshold 1. Writing Text raises this handler again, which then runs
        ' the later steps with the clamped value.
        If Val(TextBoxTProtectTemp2.Text) < -128 Then
            TextBoxTProtectTemp2.Text = "-128"
            Exit Sub
        End If
        If Val(TextBoxTProtectTemp2.Text) > 127 Then
            TextBoxTProtectTemp2.Text = "127"
            Exit Sub
        End If

        If CheckBoxTProtect.Checked Then
            ' The same rule is checked from the other side, so whichever box is edited last gives
            ' the warning.
            If Val(TextBoxTProtectTemp2.Text) >= Val(TextBoxTProtectTemp1.Text) Then
                MsgBox("Temperature theshold 2 (converter switch off) must be lower than temperature threshold 1 (current limitation).", MsgBoxStyle.Exclamation)
            End If
        End If


        If DemoMode = False Then
            ButtonSendSettings.Enabled = True
            ButtonRefresh.Enabled = True
        End If

    End Sub

    Private Sub ButtonReset_MouseHover(sender As Object, e As EventArgs) Handles ButtonReset.MouseHover
        ' Each button shows a fixed entry of HelpText: 92, 93 or 94.
        TextBoxHelp.Text = HelpText(92)
    End Sub

    Private Sub ButtonRefresh_MouseHover(sender As Object, e As EventArgs) Handles ButtonRefresh.MouseHover
        TextBoxHelp.Text = HelpText(93)
    End Sub

    Private Sub ButtonSendSettings_MouseHover(sender As Object, e As EventArgs) Handles ButtonSendSettings.MouseHover
        TextBoxHelp.Text = HelpText(94)
    End Sub

    Private Sub Label15_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles Label15.MouseDoubleClick

        ' Double-clicking this label is the only shown way to reveal the hidden button.
        ButtonMaxOutCurrentSet.Visible = True

    End Sub

    Private Sub ButtonMaxOutCurrentSet_Click(sender As Object, e As EventArgs) Handles ButtonMaxOutCurrentSet.Click

        ButtonMaxOutCurrentSet.Visible = False
        ' The button hides itself again after setting the flag, so each reveal allows one request.
        RequestMaxOutCurrentSet = True

    End Sub

    Private Sub ButtonSendSettings_EnabledChanged(sender As Object, e As EventArgs) Handles ButtonSendSettings.EnabledChanged

        ' Lets queued window messages, such as repainting the button in its new state, be
        ' processed before the handler returns.
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Enables the same sixteen controls that FloatSettingsDisabled turns off. The two lists must
    ''' stay in step.
    ''' </summary>
    Public Sub FloatSettingsEnabled()

        LabelEenheid90.Enabled = True
        LabelEenheid91.Enabled = True
        LabelEenheid92.Enabled = True
        LabelEenheid93.Enabled = True
        LabelIndex90.Enabled = True
        LabelIndex91.Enabled = True
        LabelIndex92.Enabled = True
        LabelIndex93.Enabled = True
        LabelIndex91Text.Enabled = True
        LabelIndex90Text.Enabled = True
        LabelIndex92Text.Enabled = True
        LabelIndex93Text.Enabled = True
        TextBoxVoutFloat.Enabled = True
        TextBoxBatteryFullyChargedVoltage.Enabled = True
        TextBoxIoutFloat.Enabled = True
        TextBoxDelayFloat.Enabled = True

    End Sub
    Public Sub FloatSettingsDisabled()

        LabelEenheid90.Enabled = False
        LabelEenheid91.Enabled = False
        LabelEenheid92.Enabled = False
        LabelEenheid93.Enabled = False
        LabelIndex90.Enabled = False
        LabelIndex91.Enabled = False
        LabelIndex92.Enabled = False
        LabelIndex93.Enabled = False
        LabelIndex91Text.Enabled = False
        LabelIndex90Text.Enabled = False
        LabelIndex92Text.Enabled = False
        LabelIndex93Text.Enabled = False
        TextBoxVoutFloat.Enabled = False
        TextBoxBatteryFullyChargedVoltage.Enabled = False
        TextBoxIoutFloat.Enabled = False
        TextBoxDelayFloat.Enabled = False

    End Sub

End Class
End Namespace
