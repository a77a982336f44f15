''' <summary>
''' Stands in for a TS-series DC-DC converter on its serial port (no converter is attached here).
''' Usage: mono Converter.exe TYPE [--boot] [--memory=FILE]   (TYPE: TS16002, TS800C3 or TS800C)
''' It makes a pseudo-terminal pair with socat, prints "Port: PATH" (the program's end), and
''' answers on the other end as the program's serial commands expect: the commands from
''' its own settings memory (FE 02/01 1F i v write it, FE 11/FE 30 read it back) and measurements
''' computed from it, and, after the user-mode handshake (02, 00, 55, 00) or when started with
''' --boot (the firmware sits in its bootloader), the bootloader frames over a 64 KB program
''' memory. --memory=FILE keeps FILE equal to that program memory (65536 bytes).
''' Lines on its input set what it measures: "vin 13.2" (input voltage), "iout 5" (load current).
''' "fail K [N]" answers the next N (default 1) commands K (hex) wrongly, as a faulty link or
''' device would: an application command (FE K) and a bootloader read frame (kind 1) get no
''' answer, a version request (kind 0) answers status 1, a write frame (kind 2) stores its first
''' byte inverted.
''' End of input (Ctrl-D) or Ctrl-C ends it.
''' </summary>
Module Converter

    Dim Typ As String
    Dim Long22 As Boolean           'TS16002/TS800C3: 22-byte FE D0, 8-byte FE CF, SpFactor scale
    Dim Link As FileStream
    Dim Socat As Process
    Dim Port As String              'the program's end of the pty pair; the stand-in's is Port & "c"
    Dim Inbuf(4095) As Byte
    Dim InCount, InPos As Integer
    Dim S(255) As Byte              'settings memory: index i = 42 + k for byte k of FE 11 1F 2A N
    Dim Info(15) As Byte            'FE E9: current factors [0..2], serial number [14..15]
    Dim Flash(65535) As Byte        'program memory; 00D0 holds the firmware date (FE 11 00 D0 08)
    Dim Eeprom(255) As Byte         'Eeprom(255) = 0: the program is valid
    Dim MemoryFile As FileStream
    Dim Mode As String = "app"      '"app", "user" (handshake), "speed" (55 seen), "boot"
    Dim Vin As Double = 12.8
    Dim Iload As Double = 10
    Dim Limit As Byte               'active current limit (FE D6 sets it, a restart resets it)
    ReadOnly Fail As New Dictionary(Of Byte, Integer)  'command or frame kind -> how many to answer wrongly
    ReadOnly Firmware As New Dictionary(Of String, String) From {{"TS16002", "ts162v13"}, {"TS800C3", "tsc83v12"}, {"TS800C", "tsc08v15"}}

    Sub Main(args() As String)
        Typ = args(0)
        Long22 = Typ <> "TS800C"
        Factory()
        For Each a In args
            If a = "--boot" Then Mode = "boot" : Eeprom(255) = &HFF
            If a.StartsWith("--memory=") Then
                MemoryFile = New FileStream(a.Substring(9), FileMode.Create, FileAccess.Write)
                Save(0, 65536)
            End If
        Next
        Port = Path.Combine(Path.GetTempPath(), "ts" & Process.GetCurrentProcess().Id)    'short: it fits the port box
        Socat = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & Port & " pty,raw,echo=0,link=" & Port & "c") With {.UseShellExecute = False})
        Do Until File.Exists(Port) And File.Exists(Port & "c")
            Threading.Thread.Sleep(10)
        Loop
        Link = New FileStream(Port & "c", FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
        Console.WriteLine("Port: " & Port)
        Console.WriteLine(Typ & " stand-in (firmware " & Firmware(Typ) & If(Mode = "boot", ", in its bootloader", "") & ") ready")
        AddHandler Console.CancelKeyPress, Sub(o, e) Quit()
        Dim t As New Threading.Thread(AddressOf Control)
        t.IsBackground = True
        t.Start()
        Do
            If Mode = "boot" Then Boot() Else App()
        Loop
    End Sub

    ''' <summary>Reads "vin V" / "iout A" lines; the end of input ends the stand-in.</summary>
    Sub Control()
        Do
            Dim line = Console.ReadLine()
            If line Is Nothing Then Quit()
            Dim w = line.Split(" "c)
            If w(0) = "vin" Then Vin = Val(w(1))
            If w(0) = "iout" Then Iload = Val(w(1))
            If w(0) = "fail" Then
                SyncLock Fail
                    Fail(Convert.ToByte(w(1), 16)) = If(w.Length > 2, CInt(w(2)), 1)
                End SyncLock
            End If
        Loop
    End Sub

    ''' <summary>True, and one fewer left, while "fail k" has commands or frames k to answer wrongly.</summary>
    Function Failing(k As Byte) As Boolean
        SyncLock Fail
            If Not Fail.ContainsKey(k) OrElse Fail(k) = 0 Then Return False
            Fail(k) -= 1
            Return True
        End SyncLock
    End Function

    Sub Quit()
        SyncLock Firmware
            File.Delete(Port)
            File.Delete(Port & "c")
            If Not Socat.HasExited Then Socat.Kill()
            Environment.Exit(0)
        End SyncLock
    End Sub

    ''' <summary>Factory settings: 14.4 V out, 40 A, undervoltage 12.0 V, protections off.</summary>
    Sub Factory()
        S(42) = &H41                            'k0: on/off by the sensor, input voltage check on
        S(48) = 133                             'k6: Vout 14.4 V (19-byte types)
        S(49) = 40 : Limit = 40                 'k7: max current
        S(50) = 60                              'k8: max temperature
        S(51) = 5 : S(52) = 10 : S(53) = 10 : S(54) = 30
        Put(55, Adc(12.0))                      'k13: undervoltage
        S(57) = Adc(0.5)                        'k15: hysteresis
        Put(58, If(Long22, Sp(13.2), Adc(13.2))) 'k16: green LED
        Put(60, If(Long22, Sp(12.4), Adc(12.4))) 'k18: yellow LED
        S(62) = 10 : S(65) = 50 : S(68) = 5     'k20 current threshold, k23 max input current, k26
        Put(69, Adc(13.0)) : S(71) = Adc(0.5) : S(72) = 5 : S(73) = 5 : S(74) = 1 'k27..32: pin 2
        Put(96, Adc(13.3)) : S(98) = Adc(0.2)   'k54: on/off input voltage
        S(99) = 255 : S(100) = 255 : S(101) = 255 : S(102) = 255 'k57..60: V-/T-protect off
        S(103) = 40 : S(104) = 50               'k61, k62: T-protect temperatures
        Put(105, &HFFFF) : Put(107, &HFFFF)     'k63..66: MOV Vout 2 and 3 unset
        Put(109, 2640)                          'k67: Vout 14.4 V (22-byte types)
        Put(128, Sp(14.4)) : Put(130, 2784) : S(132) = 5 : S(133) = 60 : Put(134, Sp(13.5)) 'float
        Info(0) = 171 : Info(1) = 171 : Info(2) = 171 : Info(14) = 12345 And 255 : Info(15) = 12345 \ 256
        For i = 0 To 65535
            Flash(i) = &HFF
        Next
        Text.Encoding.ASCII.GetBytes("24-01-15", 0, 8, Flash, &HD0)
    End Sub

    Sub Put(i As Integer, v As Integer)
        S(i) = v \ 256 : S(i + 1) = v And 255
    End Sub

    ''' <summary>Volts as the converter's ADC measures them (input voltage and the like).</summary>
    Function Adc(v As Double) As Integer
        Return CInt(v * 0.0636 * 1024 / If(Long22, 2, 2.048))
    End Function

    Function Sp(v As Double) As Integer
        Return CInt(v / 0.00125)
    End Function

    Function Word(i As Integer) As Integer
        Return S(i) * 256 + S(i + 1)
    End Function

    Function NextByte() As Byte
        If InPos = InCount Then
            Try
                InCount = Link.Read(Inbuf, 0, Inbuf.Length)
            Catch                                   'socat has ended
                InCount = 0
            End Try
            InPos = 0
            If InCount = 0 Then Quit()
        End If
        InPos += 1
        Return Inbuf(InPos - 1)
    End Function

    Sub Send(ParamArray b() As Byte)
        Link.Write(b, 0, b.Length)
        Link.Flush()
    End Sub

    Function Bytes(a() As Byte, start As Integer, n As Integer) As Byte()
        Dim r(n - 1) As Byte
        Array.Copy(a, start, r, 0, n)
        Return r
    End Function

    ''' <summary>
    ''' One byte in application mode: FE starts a command; the bytes that came with it after its
    ''' arguments (stale bytes) are dropped up to the next FE. A 02 that comes
    ''' on its own starts the user-mode handshake; other bytes are ignored.
    ''' </summary>
    Sub App()
        Dim b = NextByte()
        If Mode <> "app" Then                       'user-mode handshake: 00 -> 00, 55 -> AA, 00
            If b = 0 And Mode = "speed" Then
                Mode = "boot"
            ElseIf b = 0 Then
                Send(0)
            ElseIf b = &H55 Then
                Send(&HAA) : Mode = "speed"
            End If
            Return
        End If
        If b = 2 And InPos = 1 Then Send(2) : Mode = "user" : Return
        If b <> &HFE Then Return
        Dim c = NextByte()
        If Failing(c) Then c = 0                    'no command 00: dropped unanswered
        Select Case c
            Case &H20 : Send(Text.Encoding.ASCII.GetBytes(Firmware(Typ)))
            Case &H11
                Dim h = NextByte(), a = NextByte(), n = NextByte()
                Send(Bytes(If(h = &H1F, S, Flash), If(h = &H1F, a, h * 256 + a), n))
            Case &H66 : Send(1)                                 'INA226
            Case &H57 : Send(S(122), S(123))
            Case &HE9 : Send(Info)
            Case &H30 : Send(Bytes(S, 128, 8))
            Case 1, 2
                NextByte()
                Dim i = NextByte()
                S(i) = NextByte()
                If c = 2 Then Send(S(i))
            Case &H39 : Limit = S(49)                           'restart
            Case &HD6 : Limit = NextByte() : Send(Limit)
            Case &HEC
                Dim i = NextByte()
                S(i) = NextByte()
                Send(S(i))
            Case &HED : Send(S(NextByte()))
            Case &HD0 : Send(Measure())
            Case &HCF
                Dim cf() As Byte = {&H9B, Limit, If((S(43) And 4) > 0, 1, 0), 0, 0, 0, 0, 255}
                Dim i = CInt(Iout() * 100)
                cf(4) = i \ 256 : cf(5) = i And 255
                Send(Bytes(cf, 0, If(Long22, 8, 4)))
        End Select
        Do While InPos < InCount AndAlso Inbuf(InPos) <> &HFE
            InPos += 1
        Loop
    End Sub

    Function Vset() As Double
        If Long22 Then Return 28.8 - (Word(109) - 336) * 0.00625
        Return 120 / (S(48) / 256 * 10 + 3.9) + 1.2
    End Function

    Function IsOn() As Boolean
        Return Vin >= Word(55) / Adc(1)
    End Function

    Function Iout() As Double
        Return If(IsOn(), Math.Min(Iload, Limit), 0)
    End Function

    ''' <summary>FE D0: currents, voltages, temperatures and status from the settings and Vin.</summary>
    Function Measure() As Byte()
        Dim m(If(Long22, 21, 18)) As Byte
        Dim vout = If(IsOn(), Vset(), 0), i = Iout(), t As Byte = 25 + i \ 4
        Dim status As Byte = If(IsOn(), 1, 8)                   'b0 output on, b3 input low
        If Long22 Then
            W(m, 0, CInt(i / 0.171)) : W(m, 10, Sp(vout)) : W(m, 12, Adc(Vin))
            m(18) = t : m(19) = t : m(20) = t : m(21) = status
        Else
            W(m, 0, CInt(i * 9)) : W(m, 2, CInt(i * vout / Vin / 0.95 * 12.3)) : W(m, 4, Adc(vout)) : W(m, 6, Adc(Vin))
            m(16) = t : m(17) = t : m(18) = status
        End If
        Return m
    End Function

    Sub W(m() As Byte, i As Integer, v As Integer)
        m(i) = v \ 256 : m(i + 1) = v And 255
    End Sub

    ''' <summary>
    ''' One bootloader frame 0F 0F payload cs 04 (05 escapes 04, 05, 0F; bytes outside a frame,
    ''' such as the six 00 of the boot-mode entry, are ignored), answered as the program's flash form expects.
    ''' </summary>
    Sub Boot()
        Dim f As New List(Of Byte), b As Byte, n As Integer
        Do Until n = 2
            If NextByte() = &HF Then n += 1 Else n = 0
        Loop
        Do
            b = NextByte()
            If b = 4 Then Exit Do
            If b = &HF Then
                f.Clear()
                Continue Do
            End If
            If b = 5 Then b = NextByte()
            f.Add(b)
        Loop
        Dim sum = 0
        For Each b In f
            sum += b
        Next
        If f.Count < 3 Or (sum And 255) <> 0 Then Return
        n = f(1)
        Dim a = If(f.Count > 5, f(2) + 256 * f(3), 0)
        Select Case f(0)
            Case 0
                If n = 0 Then
                    If Eeprom(255) = 0 Then Mode = "app"        'start the program
                Else
                    Frame(If(Failing(0), 1, 0), 2, 0, 1)        'bootloader version 1.0
                End If
            Case 1
                If Failing(1) Then Return
                Dim r As New List(Of Byte) From {1, n, f(2), f(3), 0}
                r.AddRange(Bytes(Flash, a, n))
                Frame(r.ToArray())
            Case 2
                f.CopyTo(5, Flash, a, n * 8)
                If Failing(2) Then Flash(a) = Flash(a) Xor &HFF
                Save(a, n * 8)
                Frame(2)
            Case 3
                Dim e = Math.Min(a + n * 64, 65536)
                For i = a To e - 1
                    Flash(i) = &HFF
                Next
                Save(a, e - a)
                Frame(3)
            Case 5
                f.CopyTo(5, Eeprom, a, n)
                Frame(5)
        End Select
    End Sub

    Sub Frame(ParamArray payload() As Byte)
        Dim r As New List(Of Byte) From {&HF, &HF}
        Dim sum = 0
        For Each b In payload
            sum += b
        Next
        For Each b In payload.Concat({CByte((-sum) And 255)})
            If b = 4 Or b = 5 Or b = &HF Then r.Add(5)
            r.Add(b)
        Next
        r.Add(4)
        Send(r.ToArray())
    End Sub

    Sub Save(a As Integer, n As Integer)
        If MemoryFile Is Nothing Then Return
        MemoryFile.Seek(a, SeekOrigin.Begin)
        MemoryFile.Write(Flash, a, n)
        MemoryFile.Flush()
    End Sub

End Module
