Namespace RenteRa
''' <summary>
''' State shared by main, flash and the dialogs, and the serial link to the converter.
''' </summary>
Public Module common

    Public ConverterType As String = ""         'Set by connect; "" = no converter
    Public TS4002type As String = ""            '"TS4002" or "TS4003"
    Public typeC5 As Boolean
    Public Recbuf() As Byte
    Public SendBuf() As Byte
    Public RecCount As Integer
    Public Connected As Boolean
    Public BlockClose As Boolean
    Public ApplicationIsClosing As Boolean
    Public SkipTimeoutMessage As Boolean
    Public IgnoreTimeOut As Boolean
    Public IgnoreReceivedBytes As Boolean
    Public FlashPerformed As Boolean
    Public FlashImax As Boolean
    Public WarningImax As Boolean
    Public CanTempConfigured As Boolean
    Public TaalIndex As Integer                 '0 Dutch, 1 English
    Public ComPoort As String
    Public BaudRateValue As Integer
    Public BaudRateValueDefault As Integer
    Public OpenSelect As Integer                '0 none, 1..5 the openselection choice
    Public PathSettingsFiles As String
    Public PathSettingsFiles_Last As String
    Public PathSoftwareFiles As String
    Public PathSoftwareFiles_Last As String
    Public ModelAddress As Byte = &HFE
    Public MaxStroomConfigured As String
    Public Clockbuf() As Byte
    Public SoftwareversieNummeruitBestand As Integer

    ''' <summary>
    ''' Copies s into SendBuf from index 0 (each character one byte) and sends nSend bytes of it;
    ''' an empty s sends SendBuf as it is.
    ''' </summary>
    Public Function CommS(ByVal nSend As Integer, ByVal nRecv As Integer, ByVal timeoutMs As Integer, ByVal s As String) As Boolean
        For i As Integer = 0 To Len(s) - 1
            SendBuf(i) = AscW(s.Chars(i)) And &HFF
        Next
        Return Comm(nSend, nRecv, timeoutMs, SendBuf)
    End Function

    ''' <summary>
    ''' Sends buf(0..nSend-1) and waits up to timeoutMs for nRecv bytes into Recbuf; True only when
    ''' all of them came. With nRecv 0 it returns at once and leaves the reply in the port.
    ''' </summary>
    Public Function Comm(ByVal nSend As Integer, ByVal nRecv As Integer, ByVal timeoutMs As Integer, ByVal buf() As Byte) As Boolean
        Try
            If Not main.SerPort.IsOpen Then
                main.SerPort.BaudRate = BaudRateValue
                main.SerPort.Open()
            End If
            main.SerPort.Write(buf, 0, nSend)
            main.LabelTx.BackColor = Color.Red
            main.TimerTx.Interval = 100
            main.TimerTx.Start()
            RecCount = 0
            If nRecv = 0 Then Return True
            main.TimRecTimeout.Interval = Math.Max(timeoutMs, 1)
            main.TimRecTimeout.Start()
            main.RecTimeout = False
            Do While RecCount < nRecv And Not main.RecTimeout
                If main.SerPort.BytesToRead > 0 Then
                    RecCount += main.SerPort.Read(Recbuf, RecCount, Math.Min(main.SerPort.BytesToRead, nRecv - RecCount))
                Else
                    Application.DoEvents()
                    Threading.Thread.Sleep(1)
                End If
            Loop
            main.TimRecTimeout.Stop()
            If RecCount < nRecv Then Return False
            main.LabelRx.BackColor = Color.Green
            main.TimerRx.Interval = 100
            main.TimerRx.Start()
            Return True
        Catch
            Return False
        End Try
    End Function

    Public Function NamefromPath(ByVal path As String, ByVal withExtension As Boolean) As String
        If withExtension Then Return IO.Path.GetFileName(path)
        Return IO.Path.GetFileNameWithoutExtension(path)
    End Function

    Public Function PathfromPath(ByVal path As String) As String
        Return IO.Path.GetDirectoryName(path)
    End Function

    ''' <summary>Recbuf(start .. start+count-1) as text, one character a byte.</summary>
    Public Function StringUitRecBuf(ByVal start As Integer, ByVal count As Integer) As String
        Dim s As String = ""
        For i As Integer = start To start + count - 1
            s = s & ChrW(Recbuf(i))
        Next
        Return s
    End Function

    ''' <summary>The 8 date bytes of the FE 11 00 D0 08 reply as text.</summary>
    Public Function SoftwareVersieDatumUitRecBuf() As String
        Return StringUitRecBuf(0, 8)
    End Function

End Module
End Namespace
