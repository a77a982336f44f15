Namespace RenteRa
Public Class options

    ''' <summary>
    ''' Shows or hides main's help box as soon as the box is ticked, and keeps the choice as "1" or
    ''' "0" under options/help.
    ''' </summary>
    Private Sub CheckBoxHelp_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxHelp.CheckedChanged
        main.TextBoxHelp.Visible = CheckBoxHelp.Checked
        If CheckBoxHelp.Checked Then
            SaveSetting(Application.ProductName, "options", "help", "1")
        Else
            SaveSetting(Application.ProductName, "options", "help", "0")
        End If
    End Sub

End Class
End Namespace
