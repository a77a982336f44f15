Namespace RenteRa
Public Class connect

    Private Sub connect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        main.DemoMode = False           'Closing without a choice ends the program
        If ComboBoxType.SelectedIndex < 0 Then ComboBoxType.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Demo mode for the chosen type: monitor() fills in that type's default settings.
    ''' </summary>
    Private Sub ButtonDemo_Click(sender As Object, e As EventArgs) Handles ButtonDemo.Click
        Connected = False
        ConverterType = ComboBoxType.Text
        main.DemoMode = True
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
End Namespace
