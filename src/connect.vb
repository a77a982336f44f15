Namespace RenteRa
Public Class connect

    Private Sub connect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        main.DemoMode = False           'Closing without a choice ends the program
        main.ConnectMode = ""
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

    ''' <summary>
    ''' Firmware update in boot mode for the type chosen by hand, on the port in the box: monitor()
    ''' goes on as in demo mode (no LoadConfig) and hands it to flash.StartBootmodeFlash.
    ''' </summary>
    Private Sub ButtonBootMode_Click(sender As Object, e As EventArgs) Handles ButtonBootMode.Click
        If main.SerPort.IsOpen Then main.SerPort.Close()
        main.SerPort.PortName = ComboBoxPort.Text
        Connected = False
        ConverterType = ComboBoxType.Text
        main.DemoMode = True
        main.ConnectMode = "boot"
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
End Namespace
