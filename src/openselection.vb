Namespace RenteRa
Public Class openselection

    ''' <summary>
    ''' Stores the chosen entry in OpenSelect for OpenSelectProcess; Cancel leaves it 0.
    ''' </summary>
    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        If RadioButton1.Checked Then OpenSelect = 1
        If RadioButton2.Checked Then OpenSelect = 2
        If RadioButton3.Checked Then OpenSelect = 3
        If RadioButton4.Checked Then OpenSelect = 4
        If RadioButton5.Checked Then OpenSelect = 5
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
End Namespace
