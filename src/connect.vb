Namespace RenteRa
Public Class connect

    'Firmware name prefixes (FE 20) and the converter types they name
    Private ReadOnly FirmwareTypes As New Dictionary(Of String, String) From {
        {"ts08", "TS800"}, {"tsc08", "TS800C"}, {"tsc82", "TS800C2"}, {"tsc83", "TS800C3"}, {"ts04", "TS400"},
        {"ts42", "TS4002"}, {"ts43", "TS4003"}, {"ts02", "TS200"}, {"ts16v", "TS1600"}, {"ts162", "TS16002"}}

    Private Sub connect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        main.DemoMode = False           'Closing without a choice ends the program
        main.ConnectMode = ""
        If ComboBoxType.SelectedIndex < 0 Then ComboBoxType.SelectedIndex = 1
        ComboBoxPort.Items.Clear()
        ComboBoxPort.Items.AddRange(IO.Ports.SerialPort.GetPortNames())
        If Not ComboBoxPort.Items.Contains(ComPoort) Then ComboBoxPort.Items.Insert(0, ComPoort)
        ComboBoxPort.Text = ComPoort
    End Sub

    ''' <summary>
    ''' Opens main.SerPort on the port in the box (manual) or on each port in turn (automatic), asks
    ''' the firmware name (FE 20) and takes the converter type from its prefix.
    ''' </summary>
    Private Sub ButtonConnect_Click(sender As Object, e As EventArgs) Handles ButtonConnect.Click
        Dim ports As New List(Of String) From {ComboBoxPort.Text}
        Connected = False
        If RadioButtonCOMauto.Checked Then
            For Each port As String In ComboBoxPort.Items
                If Not ports.Contains(port) Then ports.Add(port)
            Next
        End If
        For Each port In ports
            Try
                If main.SerPort.IsOpen Then main.SerPort.Close()
                main.SerPort.PortName = port
            Catch
                Continue For
            End Try
            If CommS(2, 8, 300, ChrW(ModelAddress) & ChrW(&H20)) Then
                For Each t In FirmwareTypes
                    If StringUitRecBuf(0, 8).StartsWith(t.Key) Then
                        If t.Key.StartsWith("ts4") Then TS4002type = t.Value
                        ConverterType = If(t.Key.StartsWith("ts4"), "TS4002", t.Value)
                        Connected = True
                        ComPoort = port
                        SaveSetting(Application.ProductName, "ComPoort", "ComPoortKey", port)
                        main.ToolStripStatusLabelCOMpoort.Text = port
                        main.ToolStripStatusConnect.Visible = True
                        main.ToolStripStatusConverterType.Text = ConverterType
                        Me.DialogResult = DialogResult.OK
                        Exit Sub
                    End If
                Next
            End If
        Next
        If main.SerPort.IsOpen Then main.SerPort.Close()
        MsgBox("No converter answers on " & String.Join(", ", ports) & ".", MsgBoxStyle.Exclamation)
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
