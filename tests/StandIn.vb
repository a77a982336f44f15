''' <summary>
''' Runs the stand-in converter of stubs/converter (Converter.exe, copied beside the tests) for a
''' test: Port is the serial port to connect to, Send gives it a line on its input ("vin 13.6"),
''' Dispose ends it. options: "--boot" and/or "--memory=FILE", as the stand-in takes them.
''' </summary>
Public Class StandIn
    Implements IDisposable

    Private ReadOnly Proc As Process
    Public ReadOnly Property Port As String

    Public Sub New(converterType As String, Optional options As String = "")
        Dim exe = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Converter.exe")
        Proc = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & converterType & " " & options) With {
                             .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        _Port = Proc.StandardOutput.ReadLine().Substring("Port: ".Length)
    End Sub

    Public Sub Send(line As String)
        Proc.StandardInput.WriteLine(line)
        Proc.StandardInput.Flush()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Proc.StandardInput.Close()
        Proc.WaitForExit(5000)
    End Sub
End Class
