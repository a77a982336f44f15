' Handles the form's startup and shutdown. On load it sizes the receive and send buffers and makes
' sure Settings and Software folders exist beside the executable. It then reads saved paths and
' serial port options from the application's stored settings, sets up the help panel and starts a
' 500 ms startup timer. On closing it either cancels the close while BlockClose is set, or raises
' the closing and loop-exit flags and closes the serial port if it is open.
Imports System.IO

Namespace RenteRa
Partial Public Class main
    Inherits System.Windows.Forms.Form

    Private Sub main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' While BlockClose is True, every close request is refused, including one from the
        ' window's close button.
        If BlockClose = True Then
            e.Cancel = True
        Else
            ApplicationIsClosing = True
            ExitLoop = True
            ' Any error from closing the port is swallowed so the form still closes, and DoEvents
            ' lets pending messages run first.
            Try
                If SerPort.IsOpen = True Then
                    SerPort.Close()
                End If
            Catch
            Finally
                Application.DoEvents()
            End Try
        End If
    End Sub

    Private Sub main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ReDim takes the upper bound, so Recbuf holds 8193 elements (0 to 8192) and SendBuf 1025.
        ReDim Recbuf(8192)
        ReDim SendBuf(1024)
        Try
            PathSettingsFiles = My.Application.Info.DirectoryPath + "\Settings"
            PathSoftwareFiles = My.Application.Info.DirectoryPath + "\Software"
            If Not Directory.Exists(PathSettingsFiles) Then
                MkDir(PathSettingsFiles)
            End If
            If Not Directory.Exists(PathSoftwareFiles) Then
                MkDir(PathSoftwareFiles)
            End If
        Catch
            Application.DoEvents()
        End Try

        ' Stored paths replace the folders just created; when nothing is stored yet, the default
        ' is that same folder.
        PathSettingsFiles = GetSetting(Application.ProductName, "Path", "Settings", My.Application.Info.DirectoryPath + "\Settings")
        PathSettingsFiles_Last = GetSetting(Application.ProductName, "Path", "Settings_Last", My.Application.Info.DirectoryPath + "\Settings")

        PathSoftwareFiles = GetSetting(Application.ProductName, "Path", "Software", My.Application.Info.DirectoryPath + "\Software")

        PathSoftwareFiles_Last = GetSetting(Application.ProductName, "Path", "Software_Last", My.Application.Info.DirectoryPath + "\Software")

        LastFileName = "Converter settings"

        ComPoort = GetSetting(Application.ProductName, "ComPoort", "ComPoortKey", 1)
        ' Val turns a non-numeric stored value into 0.
        BaudRateValueDefault = Val(GetSetting(Application.ProductName, "ComPoort", "BaudRate", "9600"))
        BaudRateValue = BaudRateValueDefault

        Me.Text = "TSConfig: " + Application.ProductVersion

        TaalIndex = GetSetting(Application.ProductName, "Taal", "Index", 1)
        TaalIndex = 1
        Dim Index As Integer = Val(GetSetting(Application.ProductName, "options", "help", "1"))
        TextBoxHelp.Visible = True
        GroupBoxHelp.Text = "Help"
        TextBoxHelp.Text = "Click anywhere to show help on topics..."
        options.CheckBoxHelp.Checked = True
        PanelMode.Visible = False
        FloatSettingsDisabled()
        TextBoxHelp.Text = "Click anywhere to show help on topics..."
        GroupBoxHelp.Focus()
        ' The timer fires 500 ms after loading, once the form has finished its Load event.
        TimerAppStart.Interval = 500
        TimerAppStart.Enabled = True
        TimerAppStart.Start()
    End Sub

End Class
End Namespace
