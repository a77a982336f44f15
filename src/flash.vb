' Windows Forms dialog that loads an Intel HEX firmware file, checks its name against the
' connected device type, and writes it to the device over main.SerPort. It can do this through the
' running firmware (cmdProg_Click and ProgUserMode) or straight through the bootloader
' (StartBootmodeFlash and ProgBootMode). Both paths share one pipeline: LoadHEXfile parses the
' records into HD, CompilePackets builds the &HFF-filled image dat and the 16-byte write packets
' in MP, EraseBlocks erases the range, ProgMem sends MP, and ReadMem can read the range back into
' datMem for a byte-by-byte compare with dat. The steps must run in that order because each one
' reads the fields the step before it filled: HD and AantalRecords, then laagsteadres,
' hoogsteadres, NumEraseBlocks and AantalWriteCommando. Every outgoing packet starts with two &HF
' bytes, sends any later byte equal to 4, 5 or 15 with a 5 in front of it, and ends with a
' two's-complement checksum and a closing 4.
Namespace RenteRa
Partial Public Class flash
    ''' <summary>
    ''' Set to True by LoadEraseProgram whenever the user accepts another erase or program attempt;
    ''' the retry loop there is steered by its local Go flag.
    ''' </summary>
    Dim Retry As Boolean = False
    ''' <summary>
    ''' Write packets built by CompilePackets, used from row 1. Column 0 holds the packet length as
    ''' one character (ChrW of the byte count) and column 1 holds the packet bytes as characters.
    ''' CompilePackets re-dimensions it to 4096 rows, which is room for 4096 packets of 16 bytes,
    ''' the whole 16-bit address space.
    ''' </summary>
    Dim MP(,) As String = New String(1, 2) {}
    ''' <summary>
    ''' Parsed HEX records from LoadHEXfile, used from row 1 by record number. Column 0 is the byte
    ''' count, 1 the address high byte, 2 the address low byte, 3 the record type, and 4 onwards the
    ''' data bytes. The 20 columns hold at most 16 data bytes per record; a longer record runs the
    ''' column index past 19 and ends in LoadHEXfile's Catch.
    ''' </summary>
    Dim HD(,) As Byte = New Byte(1, 19) {}
    ''' <summary>
    ''' Flash image from CompilePackets, indexed by absolute address up to hoogsteadres + &amp;H20.
    ''' Every address that no data record covers stays &amp;HFF, so the device gets &amp;HFF there.
    ''' </summary>
    Dim dat() As Byte
    Dim datverify() As Byte
    ''' <summary>
    ''' Memory read back by ReadMem. Each block is placed at the address the device reports in its
    ''' reply, and the array is sized to hoogsteadres + 128 so that the last 128-byte read fits.
    ''' </summary>
    Dim datMem() As Byte    'geheugen inhoud
    ''' <summary>
    ''' The whole HEX file as one upper-cased string. LineInput drops the line breaks, so records
    ''' are found only by their ':' start characters and the fixed field offsets after them.
    ''' </summary>
    Dim HEXstring As String
    ''' <summary>
    ''' Name of the chosen file as returned by NamefromPath. Its first characters are compared with
    ''' the prefix required for ConverterType, and it appears in the form title and the messages.
    ''' </summary>
    Dim versienaam As String
    ''' <summary>
    ''' Lowest start address of the type-0 records at or above &amp;H200, rounded down to a multiple
    ''' of 16 by CompilePackets. Erase, write, read-back and compare all start here.
    ''' </summary>
    Dim laagsteadres As Long
    ''' <summary>
    ''' Start of the last 16-byte packet, rounded up to a multiple of 16, not the last data byte;
    ''' the compare loops therefore run up to hoogsteadres + &amp;HF to cover that packet.
    ''' </summary>
    Dim hoogsteadres As Long
    ''' <summary>
    ''' Size of the range to erase in 64-byte units, computed by CompilePackets and split by
    ''' EraseBlocks into commands of at most 128 units each.
    ''' </summary>
    Dim NumEraseBlocks As Integer
    Dim Numdataregels As Integer
    ''' <summary>
    ''' Number of records LoadHEXfile parsed; CompilePackets walks HD rows 1 to this value in both
    ''' of its passes.
    ''' </summary>
    Dim AantalRecords As Integer
    ''' <summary>
    ''' Number of filled rows in MP. CompilePackets resets it to 0 first and sets it only after
    ''' every packet has been built, and ProgMem sends exactly this many packets.
    ''' </summary>
    Dim AantalWriteCommando As Integer
    ''' <summary>
    ''' Receive buffer for one ReadMem reply, re-dimensioned to 256 bytes at the start of every
    ''' ReadMem call.
    ''' </summary>
    Dim membuf() As Byte
    ''' <summary>
    ''' Raised by TimComm_Tick and reset by ReadMem each time more bytes arrive, so it counts timer
    ''' ticks of silence on the port while a read reply is being collected.
    ''' </summary>
    Dim timCommTeller As Integer
    ''' <summary>
    ''' True from the moment a programming run opens its file dialog until that run ends or is
    ''' abandoned; Form_Unload tests it.
    ''' </summary>
    Dim ProgBusy As Boolean
    Dim BootModeDelay As Boolean
    ''' <summary>
    ''' Written by ProgBootMode: False once the read-version reply is accepted, True when the reply
    ''' is wrong or missing.
    ''' </summary>
    Dim BootModeErrorNoConnect As Boolean
    ''' <summary>
    ''' Full path of the HEX file picked in the open dialog; LoadHEXfile reads it and NamefromPath
    ''' derives versienaam from it.
    ''' </summary>
    Dim HexBestand As String

    ''' <summary>
    ''' Closing is allowed only while cmdProg is enabled, which is the idle state. Both programming
    ''' paths disable cmdProg for the length of a run, so a close request during a run is cancelled
    ''' and only pumps the message queue.
    ''' </summary>
    Private Sub flash_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If cmdProg.Enabled Then

            ' The progress bar is emptied and hidden so that it starts clean the next time the
            ' dialog is shown.
            ProgressBar1.Value = 0
            ProgressBar1.Visible = False
        Else
            e.Cancel = True
            System.Windows.Forms.Application.DoEvents()
        End If
    End Sub

    Private Sub flash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centres the dialog on the main form. For main at X 100 with a width of 800 and this form
        ' 400 wide, X becomes 100 + 400 - 200 = 300; Y comes from the heights in the same way.
        Me.Location = New Point(main.Location.X + ((main.Width) / 2) - (Me.Width / 2), main.Location.Y + (main.Height / 2) - (Me.Height / 2))
        ' The help text shown on opening is always English, whatever TaalIndex is; a Dutch version
        ' of it appears only after a failed load in the Dutch setting.
        txtT.Text = "Select the new firmware version for the device."
        txtT.Text = txtT.Text + vbCrLf + "The current firmware will be erased."
        txtT.Text = txtT.Text + vbCrLf + vbCrLf + "Make sure that during programming the input voltage is stable."
        txtT.Text = txtT.Text + vbCrLf + "Do not interrupt the programming proces."
        ToolTip1.SetToolTip(chkVer, "After flash programming, the firmware code will be read back to be verified.")
        ToolTip1.SetToolTip(cmdProg, "Click here to select the firmware version.")
        ' Idle until StartBootmodeFlash or cmdProg_Click starts a run; lblProcent is shown only by
        ' ProgMem and ReadMem.
        ProgBusy = False
        lblProcent.Visible = False
    End Sub

    Private Sub cmdSluiten_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSluiten.Click
        Me.Close()
    End Sub

  '************************************************************************************************
  '* Name:    StartBootmodeFlash
  '* Inputs:    
  '* Returns:   	
  '* parameters	                                                                                    
  '* Description: Start the bootmode programming of the flash from the PC
  '*              
  '************************************************************************************************
    Public Sub StartBootmodeFlash()
        ' Holds first the folder remembered from the previous run and later the folder of the
        ' newly chosen file.
        Dim DirectoryWithoutFilespec As String = "" 'Directory zonder bestandsnaam
        Dim PathLenght As Byte

        Dim BytePosition As Integer
        ' BookByte counts the remaining attempts to reach the bootloader and is also used as the
        ' target for bytes read from the port only to empty it.
        Dim BookByte As Byte

        ' Set before the dialog opens; each early exit below sets it back to False before leaving
        ' the sub.
        ProgBusy = True
        Try

            ' TaalIndex 0 selects the Dutch texts and 1 the English ones throughout this form;
            ' only the filter and title text differ, not the filter pattern.
            If TaalIndex = 0 Then
                OpenFileDialog1.Filter = "hex-bestanden (*.hex)|*.hex" 'Alleen hex-bestanden tonen
            ElseIf TaalIndex = 1 Then
                OpenFileDialog1.Filter = "hex-files (*.hex)|*.hex" 'Alleen hex-bestanden tonen
            End If
            OpenFileDialog1.FileName = "" 'Lege waarde voor bestandsnaam

            DirectoryWithoutFilespec = GetSetting(Application.ProductName, "Path", "Software_Last", My.Application.Info.DirectoryPath + "\Software") 'Haalt pad van de laatste keer op, standaard 'Software' in de 'bin' map
            ' The remembered folder is applied only when it is non-empty and still exists on disk;
            ' otherwise the dialog opens in its own default folder.
            If DirectoryWithoutFilespec.Length > 0 Then 'Als er een pad bekend is
                If System.IO.Directory.Exists(DirectoryWithoutFilespec) Then 'Als het pad bestaat
                    OpenFileDialog1.InitialDirectory = DirectoryWithoutFilespec 'Pad instellen na selectie
                End If
            End If
            If TaalIndex = 0 Then
                OpenFileDialog1.Title = "Selecteer het bestand met de gewenste firmwareversie" 'Titel van dit dialoogvenster
            ElseIf TaalIndex = 1 Then
                OpenFileDialog1.Title = "Select a new firmware file" 'Titel van dit dialoogvenster
            End If

            ' Nothing happens if the dialog is cancelled; the rest of the sub runs only for an OK
            ' result.
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then 'Toont dialoogvenster om bestand te kunnen kiezen en gekozen
                'check de bestandsnaam
                HexBestand = OpenFileDialog1.FileName

                ' With an empty file name the loading and programming steps are skipped, but the
                ' controls are still reset and the form closes at the end.
                If Not HexBestand = "" Then
                    'bepaal de bestandsnaam en sla deze voor de volgende keer op in de registry
                    DirectoryWithoutFilespec = PathfromPath(HexBestand)
                    PathLenght = DirectoryWithoutFilespec.Length
                    ' Only a folder name longer than one character is stored with SaveSetting as
                    ' the start folder for the next run.
                    If PathLenght > 1 Then
                        SaveSetting(Application.ProductName, "Path", "Software_Last", DirectoryWithoutFilespec)
                    End If

                    ' LoadHEXfile fills HD and AantalRecords before the name is checked, so a file
                    ' with a bad record checksum is reported even if its name would later be
                    ' rejected.
                    If LoadHEXfile(HexBestand) Then
                        Application.DoEvents()
                        ' versienaam is set only after a successful load; the compatibility check
                        ' below and the confirmation prompt both use it.
                        versienaam = NamefromPath(HexBestand, False)
                        ' The file name must begin with the prefix of the connected converter
                        ' type: for TS800 a name starting 'ts08' passes and one starting 'tsc08'
                        ' is refused. Each refusal shows a message, resets the form text, clears
                        ' ProgBusy and leaves the sub before anything is sent. A ConverterType
                        ' value not listed in this Select passes with no check.
                        Select Case ConverterType
                            Case "TS800"
                                ' Here and in the other cases an empty Then branch means the name
                                ' was accepted; only the Else branch acts.
                                If Mid(versienaam, 1, 4) = "ts08" Then
                                Else
                                    MsgBox(versienaam + " is not compatible with TS800." + Chr(13) + "Use a firmware version that starts with 'ts08'.", MsgBoxStyle.Exclamation, "Firmware update")
                                    ProgressBar1.Visible = False
                                    txtT.Text = "Select a new firmware version..."
                                    Me.Text = "Firmware update (bootmode)"
                                    ProgBusy = False
                                    Exit Sub
                                End If
                            Case "TS800C"
                                If Mid(versienaam, 1, 5) = "tsc08" Then
                                Else
                                    MsgBox(versienaam + " is not compatible with TS800C." + Chr(13) + "Use a firmware version that starts with 'tsc08'.", MsgBoxStyle.Exclamation, "Firmware update")
                                    ProgressBar1.Visible = False
                                    txtT.Text = "Select a new firmware version..."
                                    Me.Text = "Firmware update (bootmode)"
                                    ProgBusy = False
                                    Exit Sub
                                End If
                            Case "TS800C2"
                                If Mid(versienaam, 1, 5) = "tsc82" Then
                                Else
                                    MsgBox(versienaam + " is not compatible with TS800C2." + Chr(13) + "Use a firmware version that starts with 'tsc82'.", MsgBoxStyle.Exclamation, "Firmware update")
                                    ProgressBar1.Visible = False
                                    txtT.Text = "Select a new firmware version..."
                                    Me.Text = "Firmware update (bootmode)"
                                    ProgBusy = False
                                    Exit Sub
                                End If
                            Case "TS800C3"
                                If Mid(versienaam, 1, 5) = "tsc83" Then
                                    ' Limiet van 1.0 voor types C5
                                    If typeC5 = True Then
                                        ' For a C5 device the seventh and eighth characters of the
                                        ' name form a two-digit version. A name like 'tsc83v10'
                                        ' gives 1 * 10 + 0 = 10, which is below 11 and refused,
                                        ' while 'tsc83v12' gives 12 and passes. Val returns 0 for
                                        ' a non-digit character there.
                                        SoftwareversieNummeruitBestand = Val(Mid(versienaam, 7, 1)) * 10 + Val(Mid(versienaam, 8, 1))
                                        If SoftwareversieNummeruitBestand < 11 Then
                                            ' laat een foutmelding zien
                                            MsgBox(versienaam + " is not compatible with TS800C5." + Chr(13) + "Use a firmware version higher than 1.0", MsgBoxStyle.Exclamation, "Firmware update")
                                            ProgressBar1.Visible = False
                                            txtT.Text = "Select a new firmware version..."
                                            Me.Text = "Firmware update"
                                            ProgBusy = False
                                            Exit Sub
                                        End If
                                    End If
                                Else
                                    MsgBox(versienaam + " is not compatible with TS800C3." + Chr(13) + "Use a firmware version that starts with 'tsc83'.", MsgBoxStyle.Exclamation, "Firmware update")
                                    ProgressBar1.Visible = False
                                    txtT.Text = "Select a new firmware version..."
                                    Me.Text = "Firmware update (bootmode)"
                                    ProgBusy = False
                                    Exit Sub
                                End If
                            Case "TS400"
                                If Mid(versienaam, 1, 4) = "ts04" Then
                                Else
                                    MsgBox(versienaam + " is not compatible with TS400." + Chr(13) + "Use a firmware version that starts with 'ts04'.", MsgBoxStyle.Exclamation, "Firmware update")
                                    ProgressBar1.Visible = False
                                    txtT.Text = "Select a new firmware version..."
                                    Me.Text = "Firmware update (bootmode)"
                                    ProgBusy = False
                                    Exit Sub
                                End If
                            Case "TS4002"
                                ' ============= TS4002 naam opsplitsen
                                If (TS4002type = "TS4002") Then
                                    If Mid(versienaam, 1, 4) = "ts42" Then
                                    Else
                                        MsgBox(versienaam + " is not compatible with TS4002." + Chr(13) + "Use a firmware version that starts with 'ts42'.", MsgBoxStyle.Exclamation, "Firmware update")
                                        ProgressBar1.Visible = False
                                        txtT.Text = "Select a new firmware version..."
                                        Me.Text = "Firmware update (bootmode)"
                                        ProgBusy = False
                                        Exit Sub
                                    End If
                                End If

                                If (TS4002type = "TS4003") Then
                                    If Mid(versienaam, 1, 4) = "ts43" Then
                                    Else
                                        MsgBox(versienaam + " is not compatible with TS4003." + Chr(13) + "Use a firmware version that starts with 'ts43'.", MsgBoxStyle.Exclamation, "Firmware update")
                                        ProgressBar1.Visible = False
                                        txtT.Text = "Select a new firmware version..."
                                        Me.Text = "Firmware update (bootmode)"
                                        ProgBusy = False
                                        Exit Sub
                                    End If
                                End If

                            Case "TS200"
                                If Mid(versienaam, 1, 4) = "ts02" Then
                                Else
                                    MsgBox(versienaam + " is not compatible with TS200." + Chr(13) + "Use a firmware version that starts with 'ts02'.", MsgBoxStyle.Exclamation, "Firmware update")
                                    ProgressBar1.Visible = False
                                    txtT.Text = "Select a new firmware version..."
                                    Me.Text = "Firmware update (bootmode)"
                                    ProgBusy = False
                                    Exit Sub
                                End If
                            Case "TS1600"
                                If Mid(versienaam, 1, 5) = "ts16v" Then
                                Else
                                    MsgBox(versienaam + " is not compatible with TS1600." + Chr(13) + "Use a firmware version that starts with 'ts16v'.", MsgBoxStyle.Exclamation, "Firmware update")
                                    ProgressBar1.Visible = False
                                    txtT.Text = "Select a new firmware version..."
                                    Me.Text = "Firmware update (bootmode)"
                                    ProgBusy = False
                                    Exit Sub
                                End If
                            Case "TS16002"
                                If Mid(versienaam, 1, 5) = "ts162" Then
                                Else
                                    MsgBox(versienaam + " is not compatible with TS16002." + Chr(13) + "Use a firmware version that starts with 'ts162'.", MsgBoxStyle.Exclamation, "Firmware update")
                                    ProgressBar1.Visible = False
                                    txtT.Text = "Select a new firmware version..."
                                    Me.Text = "Firmware update (bootmode)"
                                    ProgBusy = False
                                    Exit Sub
                                End If
                        End Select


                        ' The user must confirm before anything is sent. Answering No resets the
                        ' form and clears ProgBusy, and the loaded data stays in HD unused.
                        If TaalIndex = 0 Then
                            Me.Text = "Firmware update versie: " + versienaam
                            If MsgBox("Programmeren van " + versienaam + " starten?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Firmware update") = MsgBoxResult.Yes Then
                            Else
                                ProgressBar1.Visible = False
                                txtT.Text = "Selecteer de nieuwe firmwareversie..."
                                Me.Text = "Firmware update (bootmode)"
                                ProgBusy = False
                                Exit Sub
                            End If
                        ElseIf TaalIndex = 1 Then
                            Me.Text = "Firmware update version: " + versienaam
                            If MsgBox("Start programming " + versienaam + " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Firmware update") = MsgBoxResult.Yes Then
                            Else
                                ProgressBar1.Visible = False
                                txtT.Text = "Select a new firmware version..."
                                Me.Text = "Firmware update (bootmode)"
                                ProgBusy = False
                                Exit Sub
                            End If
                        End If
                    Else
                        ' The load failed. Any checksum details LoadHEXfile wrote to txtT are
                        ' replaced here by the starting help text, and the run ends without
                        ' contacting the device.
                        If TaalIndex = 0 Then
                            MsgBox("Het inlezen van " + versienaam + " is niet gelukt." + Chr(13) + "Probeer het opnieuw.", MsgBoxStyle.Exclamation, "Firmware update")
                            ProgressBar1.Visible = False
                            txtT.Text = "Selecteer de nieuwe softwareversie voor het apparaat."
                            txtT.Text = txtT.Text + vbCrLf + "De huidige software wordt hierbij verwijderd."
                        ElseIf TaalIndex = 1 Then
                            MsgBox("Loading of " + versienaam + " failed." + Chr(13) + "Try again.", MsgBoxStyle.Exclamation, "Firmware update")
                            ProgressBar1.Visible = False
                            txtT.Text = "Select a new firmware version for the device."
                            txtT.Text = txtT.Text + vbCrLf + "The current firmware will be erased."
                            txtT.Text = txtT.Text + vbCrLf + vbCrLf + "Make sure that during programming the input voltage is stable."
                            txtT.Text = txtT.Text + vbCrLf + "Do not interrupt the programming proces."
                        End If
                        Me.Text = "Firmware update (bootmode)"
                        ProgBusy = False
                        Exit Sub
                    End If

                    ' From this point the file is loaded, compatible and confirmed.
                    If TaalIndex = 0 Then
                        txtT.Text = "Starten..."
                    ElseIf TaalIndex = 1 Then
                        txtT.Text = "Starting..."
                    End If


                    ' The run is now under way. IgnoreTimeOut is raised and cmdProg, cmdSluiten
                    ' and chkVer are disabled, which also makes flash_FormClosing refuse to close
                    ' until the common exit re-enables cmdProg.
                    IgnoreTimeOut = True
                    txtT.Enabled = True
                    cmdProg.Enabled = False
                    cmdSluiten.Enabled = False
                    chkVer.Enabled = False

                    ' Two attempts at reaching the bootloader: each failed pass decrements
                    ' BookByte, and the loop ends when it reaches 0.
                    BookByte = 2
                    ' BaudRateValue is set to 230400 here; ProgBootMode applies that value to
                    ' main.SerPort before its own first request.
                    BaudRateValue = 230400

                    Do
                        Application.DoEvents()

                        SkipTimeoutMessage = True
                        txtT.Text = "Bootloader reset..."

                        ' Six zero characters are sent first and the result is ignored. After a
                        ' 100 ms pause, any bytes they caused are thrown away so they cannot be
                        ' read as the version reply.
                        If CommS(6, 0, 200, Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0) + Chr(0)) = True Then
                        End If
                        main.Wacht(100)
                        If main.SerPort.IsOpen Then main.SerPort.DiscardInBuffer()     'what a wrong answer before left in the port
                        ' The attempt number is shown as 3 - BookByte: 1 on the first pass
                        ' (BookByte 2) and 2 on the second (BookByte 1).
                        txtT.Text = txtT.Text + vbCrLf + "Bootloader read version number of attempts: " + Format(3 - BookByte, "") + ". "
                        ' Read-version request. The attempt succeeds only when CommS reports a
                        ' reply and the reply's third byte is 0, the same value as the third byte
                        ' of this request.
                        If CommS(6, 4, 200, ChrW(&HF) + ChrW(&HF) + ChrW(0) + ChrW(2) + ChrW(&HFE) + ChrW(4)) = True Then
                            If Recbuf(2) = 0 Then
                                ' Bytes beyond the reply are read and thrown away. Reading them
                                ' into BookByte overwrites the attempt counter, which is no longer
                                ' needed because this branch always ends with Exit Do.
                                RecCount = main.SerPort.BytesToRead
                                For BytePosition = 1 To RecCount
                                    BookByte = main.SerPort.ReadByte()
                                Next
                                ' alleen programmeren als de juiste versie gelezen wordt
                                Me.Enabled = False
                                cmdProg.Enabled = False
                                ' ProgBootMode switches the port, checks the bootloader again,
                                ' then erases, programs, verifies if chkVer is checked, and starts
                                ' the new firmware. True means all of this succeeded with no
                                ' unresolved mismatch.
                                If ProgBootMode() = True Then
                                    txtT.Text = "Programming " + versienaam + " is ready."
                                    main.Wacht(100)
                                    ' wat rommel opruimen
                                    If main.SerPort.IsOpen Then
                                        RecCount = main.SerPort.BytesToRead
                                        For BytePosition = 1 To RecCount
                                            BookByte = main.SerPort.ReadByte()
                                        Next
                                    End If
                                    Application.DoEvents()
                                    ' + comport sluiten en alles van scherm halen
                                    If main.SerPort.IsOpen Then
                                        main.SerPort.Close()
                                    End If
                                    Connected = False
                                    main.Focus()
                                    main.Wacht(1500)
                                Else
                                    txtT.Text = "Errors during programming."
                                    If main.SerPort.IsOpen Then
                                        main.SerPort.Close()
                                    End If
                                    main.Wacht(1000)
                                    Connected = False
                                    main.Focus()
                                End If
                                Application.DoEvents()

                                Exit Do
                            End If
                        End If
                        ' Reached when either CommS call fails or the version reply byte is wrong.
                        ' After the second such pass the user is told and the loop ends without
                        ' programming.
                        BookByte -= 1           'no answer, or not the right one
                        If BookByte = 0 Then
                            MsgBox("Bootloader doesn't respond (read version).", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                            Exit Do
                        End If
                        ' Cleared only at the end of a failed attempt; the next pass sets it True
                        ' again before its first CommS call.
                        SkipTimeoutMessage = False
                    Loop

                End If
                ' Common exit for a finished, failed or abandoned bootmode run. It restores the
                ' controls and then closes the form, which flash_FormClosing now allows because
                ' cmdProg is enabled again.
                IgnoreTimeOut = False
                Me.Enabled = True           'else cmdProg stays disabled with the form and flash_FormClosing refuses
                cmdProg.Enabled = True
                cmdSluiten.Enabled = True
                chkVer.Enabled = True
                Me.Text = "Firmware update (bootmode)"
                cmdSluiten.Focus()
                ProgBusy = False
                Me.Close()
            Else

            End If

        Catch
            ' Any exception ends the run without a message; the buttons are enabled again so the
            ' form can be closed.
            IgnoreTimeOut = False
            cmdProg.Enabled = True
            cmdSluiten.Enabled = True
            chkVer.Enabled = True
            ProgBusy = False
        End Try

    End Sub

    ''' <summary>
    ''' User-mode counterpart of StartBootmodeFlash. It uses the same file selection, load, name
    ''' check and confirmation, then, if a connection exists, sends a byte to the running firmware
    ''' and programs through ProgUserMode. Unlike the bootmode path the serial port stays open
    ''' afterwards, with its baud rate set back to BaudRateValueDefault.
    ''' </summary>
    Private Sub cmdProg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdProg.Click

    '************************************************************************************************
    '* Name:    cmdProg_Click
    '* Inputs:    
    '* Returns:   	
    '* parameters	                                                                                    
    '* Description: 
    '*              
    '************************************************************************************************

        Dim DirectoryWithoutFilespec As String = "" 'Directory zonder bestandsnaam
        Dim PathLenght As Byte


        ' As in StartBootmodeFlash, ProgBusy is set before the dialog opens and cleared on each
        ' exit path below.
        ProgBusy = True
        Try

            If TaalIndex = 0 Then
                OpenFileDialog1.Filter = "hex-bestanden (*.hex)|*.hex" 'Alleen hex-bestanden tonen
            ElseIf TaalIndex = 1 Then
                OpenFileDialog1.Filter = "hex-files (*.hex)|*.hex" 'Alleen hex-bestanden tonen
            End If
            OpenFileDialog1.FileName = "" 'Lege waarde voor bestandsnaam

            ' The remembered start folder is shared with the bootmode path, since both read and
            ' write the same Path/Software_Last setting.
            DirectoryWithoutFilespec = GetSetting(Application.ProductName, "Path", "Software_Last", My.Application.Info.DirectoryPath + "\Software") 'Haalt pad van de laatste keer op, standaard 'Software' in de 'bin' map
            If DirectoryWithoutFilespec.Length > 0 Then 'Als er een pad bekend is
                If System.IO.Directory.Exists(DirectoryWithoutFilespec) Then 'Als het pad bestaat
                    OpenFileDialog1.InitialDirectory = DirectoryWithoutFilespec 'Pad instellen na selectie
                End If
            End If
            If TaalIndex = 0 Then
                OpenFileDialog1.Title = "Selecteer het bestand met de gewenste firmwareversie" 'Titel van dit dialoogvenster
            ElseIf TaalIndex = 1 Then
                OpenFileDialog1.Title = "Select a new firmware file" 'Titel van dit dialoogvenster
            End If

            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then 'Toont dialoogvenster om bestand te kunnen kiezen en gekozen
                'check de bestandsnaam
                HexBestand = OpenFileDialog1.FileName

                If Not HexBestand = "" Then
                    'bepaal de bestandsnaam en sla deze voor de volgende keer op in de registry
                    DirectoryWithoutFilespec = PathfromPath(HexBestand)
                    ' A folder of one character or less is not stored, so the previous setting is
                    ' kept.
                    PathLenght = DirectoryWithoutFilespec.Length
                    If PathLenght > 1 Then
                        SaveSetting(Application.ProductName, "Path", "Software_Last", DirectoryWithoutFilespec)
                    End If

                    ' Same order as the bootmode path: the file is parsed first and checked by
                    ' name afterwards. The prefix rules are identical, but rejections here title
                    ' the form 'Firmware update'.
                    If LoadHEXfile(HexBestand) Then
                        Application.DoEvents()
                        versienaam = NamefromPath(HexBestand, False)
                        Select Case ConverterType
                            Case "TS800"
                                If Mid(versienaam, 1, 4) = "ts08" Then
                                Else
                                    MsgBox(versienaam + " is not compatible with TS800." + Chr(13) + "Use a firmware version that starts with 'ts08'.", MsgBoxStyle.Exclamation, "Firmware update")
                                    ProgressBar1.Visible = False
                                    txtT.Text = "Select a new firmware version..."
                                    Me.Text = "Firmware update"
                                    ProgBusy = False
                                    Exit Sub
                                End If
                            Case "TS800C"
                                If Mid(versienaam, 1, 5) = "tsc08" Then
                                Else
                                    MsgBox(versienaam + " is not compatible with TS800C." + Chr(13) + "Use a firmware version that starts with 'tsc08'.", MsgBoxStyle.Exclamation, "Firmware update")
                                    ProgressBar1.Visible = False
                                    txtT.Text = "Select a new firmware version..."
                                    Me.Text = "Firmware update"
                                    ProgBusy = False
                                    Exit Sub
                                End If
                            Case "TS800C2"
                                If Mid(versienaam, 1, 5) = "tsc82" Then
                                Else
                                    MsgBox(versienaam + " is not compatible with TS800C2." + Chr(13) + "Use a firmware version that starts with 'tsc82'.", MsgBoxStyle.Exclamation, "Firmware update")
                                    ProgressBar1.Visible = False
                                    txtT.Text = "Select a new firmware version..."
                                    Me.Text = "Firmware update"
                                    ProgBusy = False
                                    Exit Sub
                                End If
                            Case "TS800C3"
                                If Mid(versienaam, 1, 5) = "tsc83" Then
                                    ' Limiet van 1.0 voor types C5
                                    If typeC5 = True Then
                                        ' Same C5 rule as in the bootmode path: characters seven
                                        ' and eight of the name must form a version of at least
                                        ' 11.
                                        SoftwareversieNummeruitBestand = Val(Mid(versienaam, 7, 1)) * 10 + Val(Mid(versienaam, 8, 1))
                                        If SoftwareversieNummeruitBestand < 11 Then
                                            ' laat een foutmelding zien
                                            MsgBox(versienaam + " is not compatible with TS800C5." + Chr(13) + "Use a firmware version higher than 1.0", MsgBoxStyle.Exclamation, "Firmware update")
                                            ProgressBar1.Visible = False
                                            txtT.Text = "Select a new firmware version..."
                                            Me.Text = "Firmware update"
                                            ProgBusy = False
                                            Exit Sub
                                        End If
                                    End If
                                Else
                                    MsgBox(versienaam + " is not compatible with TS800C3." + Chr(13) + "Use a firmware version that starts with 'tsc83'.", MsgBoxStyle.Exclamation, "Firmware update")
                                    ProgressBar1.Visible = False
                                    txtT.Text = "Select a new firmware version..."
                                    Me.Text = "Firmware update"
                                    ProgBusy = False
                                    Exit Sub
                                End If
                            Case "TS400"
                                If Mid(versienaam, 1, 4) = "ts04" Then
                                Else
                                    MsgBox(versienaam + " is not compatible with TS400." + Chr(13) + "Use a firmware version that starts with 'ts04'.", MsgBoxStyle.Exclamation, "Firmware update")
                                    ProgressBar1.Visible = False
                                    txtT.Text = "Select a new firmware version..."
                                    Me.Text = "Firmware update"
                                    ProgBusy = False
                                    Exit Sub
                                End If
                            Case "TS4002"
                                ' ============= TS4002 naam opsplitsen
                                If (TS4002type = "TS4002") Then
                                    If Mid(versienaam, 1, 4) = "ts42" Then
                                    Else
                                        MsgBox(versienaam + " is not compatible with TS4002." + Chr(13) + "Use a firmware version that starts with 'ts42'.", MsgBoxStyle.Exclamation, "Firmware update")
                                        ProgressBar1.Visible = False
                                        txtT.Text = "Select a new firmware version..."
                                        Me.Text = "Firmware update"
                                        ProgBusy = False
                                        Exit Sub
                                    End If
                                End If

                                ' Checked independently of the TS4002 test above, so each
                                ' TS4002type value meets at most one of the two prefix rules.
                                If (TS4002type = "TS4003") Then
                                    If Mid(versienaam, 1, 4) = "ts43" Then
                                    Else
                                        MsgBox(versienaam + " is not compatible with TS4003." + Chr(13) + "Use a firmware version that starts with 'ts43'.", MsgBoxStyle.Exclamation, "Firmware update")
                                        ProgressBar1.Visible = False
                                        txtT.Text = "Select a new firmware version..."
                                        Me.Text = "Firmware update"
                                        ProgBusy = False
                                        Exit Sub
                                    End If
                                End If

                            Case "TS200"
                                If Mid(versienaam, 1, 4) = "ts02" Then
                                Else
                                    MsgBox(versienaam + " is not compatible with TS200." + Chr(13) + "Use a firmware version that starts with 'ts02'.", MsgBoxStyle.Exclamation, "Firmware update")
                                    ProgressBar1.Visible = False
                                    txtT.Text = "Select a new firmware version..."
                                    Me.Text = "Firmware update"
                                    ProgBusy = False
                                    Exit Sub
                                End If
                            Case "TS1600"
                                If Mid(versienaam, 1, 5) = "ts16v" Then
                                Else
                                    MsgBox(versienaam + " is not compatible with TS1600." + Chr(13) + "Use a firmware version that starts with 'ts16v'.", MsgBoxStyle.Exclamation, "Firmware update")
                                    ProgressBar1.Visible = False
                                    txtT.Text = "Select a new firmware version..."
                                    Me.Text = "Firmware update"
                                    ProgBusy = False
                                    Exit Sub
                                End If
                            Case "TS16002"
                                If Mid(versienaam, 1, 5) = "ts162" Then
                                Else
                                    MsgBox(versienaam + " is not compatible with TS16002." + Chr(13) + "Use a firmware version that starts with 'ts162'.", MsgBoxStyle.Exclamation, "Firmware update")
                                    ProgressBar1.Visible = False
                                    txtT.Text = "Select a new firmware version..."
                                    Me.Text = "Firmware update"
                                    ProgBusy = False
                                    Exit Sub
                                End If
                        End Select

                        ' Confirmation before anything is sent; No resets the form and clears
                        ' ProgBusy.
                        If TaalIndex = 0 Then
                            Me.Text = "Firmware update versie: " + versienaam
                            If MsgBox("Programmeren van " + versienaam + " starten?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Firmware update") = MsgBoxResult.Yes Then
                            Else
                                ProgressBar1.Visible = False
                                txtT.Text = "Selecteer de nieuwe firmwareversie..."
                                Me.Text = "Firmware update"
                                ProgBusy = False
                                Exit Sub
                            End If
                        ElseIf TaalIndex = 1 Then
                            Me.Text = "Firmware update version: " + versienaam
                            If MsgBox("Start programming " + versienaam + " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Firmware update") = MsgBoxResult.Yes Then
                            Else
                                ProgressBar1.Visible = False
                                txtT.Text = "Select a new firmware version..."
                                Me.Text = "Firmware update"
                                ProgBusy = False
                                Exit Sub
                            End If
                        End If
                    Else
                        ' Load failure: any detail LoadHEXfile wrote is replaced by the starting
                        ' text and the run ends without contacting the device.
                        If TaalIndex = 0 Then
                            MsgBox("Het inlezen van " + versienaam + " is niet gelukt." + Chr(13) + "Probeer het opnieuw.", MsgBoxStyle.Exclamation, "Firmware update")
                            ProgressBar1.Visible = False
                            txtT.Text = "Selecteer de nieuwe softwareversie voor het apparaat."
                            txtT.Text = txtT.Text + vbCrLf + "De huidige software wordt hierbij verwijderd."
                        ElseIf TaalIndex = 1 Then
                            MsgBox("Loading of " + versienaam + " failed." + Chr(13) + "Try again.", MsgBoxStyle.Exclamation, "Firmware update")
                            ProgressBar1.Visible = False
                            txtT.Text = "Select a new firmware version for the device."
                            txtT.Text = txtT.Text + vbCrLf + "The current firmware will be erased."
                            txtT.Text = txtT.Text + vbCrLf + vbCrLf + "Make sure that during programming the input voltage is stable."
                            txtT.Text = txtT.Text + vbCrLf + "Do not interrupt the programming proces."
                        End If
                        Me.Text = "Firmware update"
                        ProgBusy = False
                        Exit Sub
                    End If

                    If TaalIndex = 0 Then
                        txtT.Text = "Starten..."
                    ElseIf TaalIndex = 1 Then
                        txtT.Text = "Starting..."
                    End If


                    ' The run starts: the buttons are disabled so the form cannot be closed while
                    ' the device is being written.
                    IgnoreTimeOut = True
                    txtT.Enabled = True
                    cmdProg.Enabled = False
                    cmdSluiten.Enabled = False
                    chkVer.Enabled = False

                    'Programmeren alleen als het apparaat aanwezig is
                    If Connected Then
                        ' Programming is attempted only while Connected is True; without a
                        ' connection the run ends with no message and the form closes.
                        ' FlashPerformed is raised before the first byte is sent and is not
                        ' cleared again here.
                        FlashPerformed = True

                        'User-loader knop indrukken
                        SendBuf(0) = 2
                        ' Sends the single value 2 from SendBuf. If Comm reports failure, the run
                        ' ends without programming and without a message.
                        If Comm(1, 1, 100, SendBuf) Then
                            txtT.Text = txtT.Text + vbCrLf + "Status: user mode."
                            ' The form stays disabled for the whole of ProgUserMode and is enabled
                            ' again after either outcome.
                            Me.Enabled = False

                            ' ProgUserMode performs the speed handshake, the erase-program-verify
                            ' sequence and the start of the new firmware; True means all of it
                            ' succeeded.
                            If ProgUserMode() Then
                                If TaalIndex = 0 Then
                                    txtT.Text = "Programmeren van " + versienaam + " is gereed."
                                ElseIf TaalIndex = 1 Then
                                    txtT.Text = "Programming of " + versienaam + " is ready."
                                End If
                                Me.Enabled = True
                                Application.DoEvents()
                                cmdSluiten.Enabled = True
                                cmdSluiten.Focus()
                                main.Wacht(100)

                                ' ProgUserMode left the port at 230400 baud; it is set back to the
                                ' default rate on success and on failure alike, before the beep
                                ' and the one-second pause.
                                BaudRateValue = BaudRateValueDefault
                                main.SerPort.BaudRate = BaudRateValue
                                Beep()
                                main.Wacht(1000)

                            Else
                                BaudRateValue = BaudRateValueDefault
                                main.SerPort.BaudRate = BaudRateValue
                                If TaalIndex = 0 Then
                                    MsgBox("Er zijn fouten opgetreden tijdens het programmeren.", MsgBoxStyle.Exclamation, "Firmware update")
                                ElseIf TaalIndex = 1 Then
                                    MsgBox("There were errors during programming.", MsgBoxStyle.Exclamation, "Firmware update")
                                End If
                            End If
                            Me.Enabled = True
                        Else
                            'User button wordt niet ingedrukt.
                        End If
                    Else
                    End If

                End If
                ' Common exit for every user-mode outcome, including a missing connection or a
                ' refused first byte; restores the controls and closes the form.
                IgnoreTimeOut = False
                cmdProg.Enabled = True
                cmdSluiten.Enabled = True
                chkVer.Enabled = True
                Me.Text = "Firmware update"
                cmdSluiten.Focus()
                ProgBusy = False
                Me.Close()
            Else

            End If

        Catch ex As Exception
            ' Unlike the bootmode path, an exception here also enables the form again and shows
            ' the exception text to the user.
            IgnoreTimeOut = False
            Me.Enabled = True
            cmdProg.Enabled = True
            cmdSluiten.Enabled = True
            chkVer.Enabled = True
            ProgBusy = False
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Firmware update")
        End Try

    End Sub

    '************************************************************************************************
    '* Name:    ProgUserMode
    '* Inputs:    
    '* Returns:   	
    '* parameters	                                                                                    
    '* Description: Programmeer usermode geheugen
    '*              
    '************************************************************************************************
    Private Function ProgUserMode() As Boolean
        Dim ByteStatus As Byte
        Dim BytePositon As Long
        Dim ExecuteProgram As Boolean

        ' Starts True so that a failed handshake below falls through to the end and the function
        ' returns False; it is cleared only once the speed switch has been made.
        ExecuteProgram = True

        main.Wacht(100) 'Wacht 0.1 sec

        SendBuf(0) = 0
        If Comm(1, 1, 100, SendBuf) Then 'Vraag programmeersnelheid op

            ' Only a first reply byte of 0 to the query leads on to the speed request.
            If Recbuf(0) = 0 Then
                SendBuf(0) = &H55 'Programmeersnelheid 230400
                ByteStatus = Comm(1, 1, 200, SendBuf)

                ' Only &HAA in the first reply byte counts as confirmation of the speed request;
                ' any other value leaves ExecuteProgram True and the function returns False
                ' without erasing.
                If Recbuf(0) = &HAA Then 'Programmeersnelheid goed gezet
                    SendBuf(0) = 0
                    ' The zero byte is sent with 0 as Comm's second argument. After a 300 ms pause
                    ' the PC port itself is switched to 230400 baud, and all later packets go at
                    ' that rate.
                    ByteStatus = Comm(1, 0, 100, SendBuf) 'Baudrate resetten
                    'Nieuwe baudrate opzetten
                    main.Wacht(300)
                    BaudRateValue = 230400

                    main.SerPort.BaudRate = BaudRateValue
                    If TaalIndex = 0 Then
                        txtT.Text = txtT.Text + vbCrLf + "Programmeer snelheid: " + CStr(main.SerPort.BaudRate) + " baud."
                    ElseIf TaalIndex = 1 Then
                        txtT.Text = txtT.Text + vbCrLf + "Programming speed: " + CStr(main.SerPort.BaudRate) + " baud."
                    End If
                    main.Wacht(100) 'Wacht 0.1 sec

                    ' From here a normal finish returns True; only starting the code after a
                    ' verify mismatch sets it back to True.
                    ExecuteProgram = False 'Alles gereed
' Re-entry point when the user chooses to redo after a verify mismatch. The whole compile, erase
' and program sequence runs again, without the Reset_Bootmode call that ProgBootMode sends before
' its own retry.
ProgramAgain:
                    If LoadEraseProgram() Then
                        If chkVer.Checked Then
                            IgnoreReceivedBytes = True
                            ' IgnoreReceivedBytes is held True while ReadMem polls the port itself
                            ' and is cleared after a successful read.
                            If ReadMem() Then
                                IgnoreReceivedBytes = False
                                'Vergelijken
                                For BytePositon = laagsteadres To hoogsteadres + &HF
                                    ' Compares every address of the written range, including the
                                    ' 16 bytes of the last packet starting at hoogsteadres; dat
                                    ' and datMem both reach at least hoogsteadres + &HF. The first
                                    ' mismatch stops the compare and asks whether to redo
                                    ' everything, start the code anyway, or give up.
                                    If dat(BytePositon) = datMem(BytePositon) Then
                                    Else
                                        If TaalIndex = 0 Then
                                            If MsgBox("Tijdens het controleren van het geheugen op het adres " + Hex(BytePositon) + " is een fout gevonden." + Chr(13) + "Wilt u opnieuw wissen, programmeren en controleren?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Software update") = MsgBoxResult.Yes Then
                                                txtT.Text = "Controlefout op adres: " + Hex(BytePositon) + "."
                                                GoTo ProgramAgain 'We willen geen volgende fouten zien
                                            Else
                                                If MsgBox("Het nieuw geprogrammeerde programma bevat mogelijk een fout." + Chr(13) + "Wilt u het nieuwe programma toch starten?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Software update") = MsgBoxResult.Yes Then
                                                    txtT.Text = "Usermode gestart na controlefout."
                                                    ' Starting despite the mismatch: the start packets
                                                    ' are still sent, but ExecuteProgram makes the
                                                    ' function return False.
                                                    ExecuteProgram = True
                                                    GoTo StartUserProgram
                                                Else
                                                    Return False
                                                End If
                                            End If
                                        ElseIf TaalIndex = 1 Then
                                            If MsgBox("During memory check at address " + Hex(BytePositon) + " an error is found." + Chr(13) + "Do you wish to erase, program and check again?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Software update") = MsgBoxResult.Yes Then
                                                txtT.Text = "Check error at address: " + Hex(BytePositon) + "."
                                                GoTo ProgramAgain 'We willen geen volgende fouten zien
                                            Else
                                                If MsgBox("The new software possibly contains an error." + Chr(13) + "Do you still want to execute the code?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Software update") = MsgBoxResult.Yes Then
                                                    txtT.Text = "User mode started after check error."
                                                    ExecuteProgram = True
                                                    GoTo StartUserProgram
                                                Else
                                                    Return False
                                                End If
                                            End If
                                        End If
                                    End If
                                Next
                                ' Reached only when every address matched.
                                If TaalIndex = 0 Then
                                    txtT.Text = txtT.Text + vbCrLf + "Wissen, programmeren en controleren gereed."
                                ElseIf TaalIndex = 1 Then
                                    txtT.Text = txtT.Text + vbCrLf + "Erasing, programming and checking ready."
                                End If
                            Else
                                If TaalIndex = 0 Then
                                    txtT.Text = txtT.Text + vbCrLf + "Controleren fout."
                                ElseIf TaalIndex = 1 Then
                                    txtT.Text = txtT.Text + vbCrLf + "Check error."
                                End If
                                Return False
                            End If
                        Else
                            If TaalIndex = 0 Then
                                txtT.Text = txtT.Text + vbCrLf + "Wissen en programmeren gereed."
                            ElseIf TaalIndex = 1 Then
                                txtT.Text = txtT.Text + vbCrLf + "Erasing and programming ready."
                            End If
                        End If
                    Else
                        Return False 'Fout tijden wissen/programmeren.
                    End If
' Reached after a clean sequence or by GoTo after a mismatch. The fixed 11-byte start packet must
' be reported as successful by Comm (called with 6 and 500), otherwise False is returned before
' the second packet is sent.
StartUserProgram:
                    'User-program starten
                    SendBuf(0) = &HF
                    SendBuf(1) = &HF
                    SendBuf(2) = 5
                    SendBuf(3) = 5
                    SendBuf(4) = 1
                    SendBuf(5) = &HFF
                    SendBuf(6) = 0
                    SendBuf(7) = 0
                    SendBuf(8) = 0
                    SendBuf(9) = &HFB
                    SendBuf(&HA) = 4
                    If Comm(11, 6, 500, SendBuf) Then 'Verzoek kwalificatie met pakketnummer

                    Else
                        Return False
                    End If
                    main.Wacht(100) 'Wacht 0.1 sec


                    ' The same six bytes that Reset_Bootmode sends; the result of this call is
                    ' stored in ByteStatus and not tested.
                    SendBuf(0) = &HF
                    SendBuf(1) = &HF
                    SendBuf(2) = 0
                    SendBuf(3) = 0
                    SendBuf(4) = 0
                    SendBuf(5) = 4

                    ByteStatus = Comm(6, 0, 100, SendBuf) 'Baudrate resetten

                    'Nieuwe baudrate opzetten
                    main.Wacht(100) 'Wacht 0.1 sec

                Else
                    ' Each of these Else branches is a failed handshake step: nothing was erased,
                    ' ExecuteProgram is still True, and so the function returns False.
                    Application.DoEvents()
                End If
            Else
                Application.DoEvents()
            End If
        Else
            Application.DoEvents()
        End If

        'Foute start?
        ProgUserMode = True
        ' True only when the sequence ran without an unresolved mismatch and the start packet was
        ' reported as successful.
        If ExecuteProgram Then
            ProgUserMode = False
        End If
    End Function

    '************************************************************************************************
    '* Name:    ProgBootMode
    '* Inputs:    
    '* Returns:   	
    '* parameters	                                                                                    
    '* Description: programmeer bootmodegeheugen
    '*              
    '************************************************************************************************
    Public Function ProgBootMode() As Boolean
        Dim ByteStatus As Byte
        Dim BookByte As Byte
        Dim BytePositon As Long
        Dim ExecuteProgram As Boolean

        ' Boot mode always runs at 230400 baud, applied to the port before the first request.
        BaudRateValue = 230400

        'Nieuwe baudrate opzetten
        main.SerPort.BaudRate = BaudRateValue
        Application.DoEvents()

        'Bootloader-versienummer uitlezen////////////////////////////////////////
        SendBuf(0) = &HF
        SendBuf(1) = &HF
        SendBuf(2) = 0
        SendBuf(3) = 2
        SendBuf(4) = &HFE
        SendBuf(5) = 4
        ' Read-version check. An accepted reply has 0 in its third byte, and any bytes beyond it
        ' are read away so the first erase packet starts with an empty input buffer.
        If CommS(6, 4, 200, "") Then

            If Recbuf(2) = 0 Then
                BootModeErrorNoConnect = False
                RecCount = main.SerPort.BytesToRead
                For BytePositon = 1 To RecCount
                    BookByte = main.SerPort.ReadByte()
                Next
            Else

                ' The device answered, but with the wrong third byte; the user is asked to try
                ' again and the function returns False.
                BootModeErrorNoConnect = True
                If TaalIndex = 0 Then
                    MsgBox("De bootloader geeft geen correcte response (read_version)." + vbCrLf + "Probeer het nogmaals.", MsgBoxStyle.Exclamation, "Software update")
                ElseIf TaalIndex = 1 Then
                    MsgBox("The bootloader does not give the correct response (read_version)." + vbCrLf + "Try again.", MsgBoxStyle.Exclamation, "Software update")
                End If
                Return False
            End If
        Else

            ' No reply at all; the message points to power, cabling and the selected port, and the
            ' function returns False before anything is erased.
            BootModeErrorNoConnect = True
            If TaalIndex = 0 Then
                MsgBox("Het apparaat is niet aangesloten/ingeschakeld of reageert niet." + vbCrLf + "Controleer ook of de juiste communicatie poort is ingesteld.", MsgBoxStyle.Exclamation, "Software update")
            ElseIf TaalIndex = 1 Then
                MsgBox("The device is not connected/switched on." + vbCrLf + "Also check the communication port number.", MsgBoxStyle.Exclamation, "Software update")
            End If
            Return False
        End If

        txtT.Text = txtT.Text + vbCrLf + "Status: bootmode (" + CStr(main.SerPort.BaudRate) + " baud)."
        main.Wacht(100) 'Wacht 0.1 sec

        ' Stays False unless the user starts the code after a verify mismatch, which turns the
        ' result into False.
        ExecuteProgram = False
        ' Each pass compiles, erases and programs. A clean pass leaves the loop, a mismatch the
        ' user wants to redo starts another pass, and any failure, or refusing both offers after a
        ' mismatch, returns False.
        Do
            If LoadEraseProgram() Then
                If chkVer.Checked Then
                    IgnoreReceivedBytes = True
                    If ReadMem() Then
                        IgnoreReceivedBytes = False
                        'Vergelijken
                        For BytePositon = laagsteadres To hoogsteadres + &HF
                            If dat(BytePositon) = datMem(BytePositon) Then
                            Else
                                If TaalIndex = 0 Then
                                    If MsgBox("Tijdens het controleren van het geheugen op het adres " + Hex(BytePositon) + " is een fout gevonden." + Chr(13) + "Wilt u opnieuw wissen, programmeren en controleren?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Software update") = MsgBoxResult.Yes Then
                                        txtT.Text = "Controlefout op adres: " + Hex(BytePositon) + "."
                                        ' Reset_Bootmode is sent first, then Continue Do restarts
                                        ' at a fresh CompilePackets and erase; the remaining
                                        ' addresses are not compared.
                                        Reset_Bootmode()
                                        Continue Do 'We willen geen volgende fouten zien
                                    Else
                                        If MsgBox("Het nieuw geprogrammeerde programma bevat mogelijk een fout." + Chr(13) + "Wilt u het nieuwe programma toch starten?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Software update") = MsgBoxResult.Yes Then
                                            txtT.Text = "Usermode gestart na controlefout."
                                            ExecuteProgram = True
                                            GoTo StartUserProgram
                                        Else
                                            Return False
                                        End If
                                    End If
                                ElseIf TaalIndex = 1 Then
                                    If MsgBox("During the memory check at address " + Hex(BytePositon) + " an error is found." + Chr(13) + "Do you wish to erase, program and check again?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Software update") = MsgBoxResult.Yes Then
                                        txtT.Text = "Check error at address: " + Hex(BytePositon) + "."
                                        Reset_Bootmode()
                                        Continue Do 'We willen geen volgende fouten zien
                                    Else
                                        If MsgBox("The new software possibly contains an error." + Chr(13) + "Do you still want to execute the code?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Software update") = MsgBoxResult.Yes Then
                                            txtT.Text = "User mode started after check error."
                                            ExecuteProgram = True
                                            GoTo StartUserProgram
                                        Else
                                            Return False
                                        End If
                                    End If
                                End If
                            End If
                        Next
                        If TaalIndex = 0 Then
                            txtT.Text = txtT.Text + vbCrLf + "Wissen, programmeren en controleren gereed."
                        ElseIf TaalIndex = 1 Then
                            txtT.Text = txtT.Text + vbCrLf + "Erasing, programming and checking ready."
                        End If
                        Exit Do
                    Else
                        Return False
                    End If
                Else
                    If TaalIndex = 0 Then
                        txtT.Text = txtT.Text + vbCrLf + "Wissen en programmeren gereed."
                    ElseIf TaalIndex = 1 Then
                        txtT.Text = txtT.Text + vbCrLf + "Erasing and programming ready."
                    End If
                    Exit Do
                End If
            Else
                Return False
            End If
        Loop

' Reached after a clean loop or by GoTo after a mismatch the user accepted. The start packet must
' be reported as successful by Comm, otherwise False is returned before the second packet is sent.
StartUserProgram:
        'User-program starten
        SendBuf(0) = &HF
        SendBuf(1) = &HF
        SendBuf(2) = 5
        SendBuf(3) = 5
        SendBuf(4) = 1
        SendBuf(5) = &HFF
        SendBuf(6) = 0
        SendBuf(7) = 0
        SendBuf(8) = 0
        SendBuf(9) = &HFB
        SendBuf(&HA) = 4
        If Comm(11, 6, 500, SendBuf) Then 'Verzoek kwalificatie met pakketnummer
        Else
            Return False
        End If
        main.Wacht(100) 'Wacht 0.1 sec


        ' The same six bytes as Reset_Bootmode; the Comm result is stored but not used for the
        ' return value.
        SendBuf(0) = &HF
        SendBuf(1) = &HF
        SendBuf(2) = 0
        SendBuf(3) = 0
        SendBuf(4) = 0
        SendBuf(5) = 4

        ByteStatus = Comm(6, 0, 100, SendBuf) 'Baudrate resetten

        'Foute start?
        ProgBootMode = True
        If ExecuteProgram Then
            ProgBootMode = False
        End If
    End Function

    '************************************************************************************************
    '* Name:    LoadEraseProgram
    '* Inputs:    
    '* Returns:   	
    '* parameters	
    '* Description: Geheugen wissen en programmeren
    '*              
    '************************************************************************************************
    Private Function LoadEraseProgram() As Boolean

        ' Each pass rebuilds the packets from HD and then erases and programs. A failure in
        ' erasing or programming asks the user whether to retry, and a retry after an erase
        ' failure first sends Reset_Bootmode and waits 100 ms. A CompilePackets failure returns
        ' False at once without asking.
        Do
            ' Declared with an initializer inside the loop, so it is False again at the start of
            ' every pass; it marks a pass that has to be repeated.
            Dim Go As Boolean = False
            If CompilePackets() Then
                If EraseBlocks() Then
                    If ProgMem() Then
                    Else
                        Go = True
                        If TaalIndex = 0 Then
                            If MsgBox("Wilt u het wissen en programmeren opnieuw proberen?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Firmware update") = MsgBoxResult.Yes Then
                                Retry = True
                            Else
                                Return False
                            End If
                        ElseIf TaalIndex = 1 Then
                            If MsgBox("Do you want to try erasing/programming again?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Firmware update") = MsgBoxResult.Yes Then
                                Retry = True
                            Else
                                Return False
                            End If
                        End If
                    End If
                Else
                    Go = True
                    If TaalIndex = 0 Then
                        If MsgBox("Er is een fout opgetreden tijden het wissen van de huidige software." + vbCrLf + "Wilt u het opnieuw proberen?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Firmware update") = MsgBoxResult.Yes Then
                            Reset_Bootmode()
                            main.Wacht(100) 'Wacht 0.1 sec
                            Retry = True
                        Else
                            Return False
                        End If
                    ElseIf TaalIndex = 1 Then
                        If MsgBox("During erasing an error occurred." + vbCrLf + "Do you want to try again?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Firmware update") = MsgBoxResult.Yes Then
                            Reset_Bootmode()
                            main.Wacht(100) 'Wacht 0.1 sec
                            Retry = True
                        Else
                            Return False
                        End If
                    End If
                End If
            Else
                Return False
            End If
            ' Only a pass in which erase and program both succeeded leaves the loop, and the
            ' function then returns True.
            If Not Go Then Exit Do 'Succes
        Loop


        Return True

    End Function

    '************************************************************************************************
    '* Name:    ProgMem
    '* Inputs:    
    '* Returns:   	
    '* parameters	                                                                                    
    '* Description: Programmeer huidige inhoud dat is geladen in het geheugen
    '*              
    '************************************************************************************************
    Private Function ProgMem() As Boolean
        Dim pnn As Integer
        Dim bytepositie As Integer

        Try
            IgnoreTimeOut = True

            ' With no packets the loop is skipped and ProgMem still reports success.
            If AantalWriteCommando > 0 Then

                lblProcent.Visible = True
                ProgressBar1.Value = 0
                ' One progress step per packet. lblProcent shows pnn / AantalWriteCommando
                ' formatted as a percentage, so packet 25 of 100 shows 25%.
                ProgressBar1.Maximum = AantalWriteCommando

                If TaalIndex = 0 Then
                    txtT.Text = txtT.Text + vbCrLf + "Bezig met programmeren...  "
                ElseIf TaalIndex = 1 Then
                    txtT.Text = txtT.Text + vbCrLf + "Busy programming...  "
                End If

                For pnn = 1 To AantalWriteCommando

                    ProgressBar1.Value = pnn
                    lblProcent.Text = Format(pnn / AantalWriteCommando, "0%")

                    ' Column 0 of the MP row gives the packet length and column 1 the packet
                    ' characters, which are copied back into SendBuf from index 0 as byte values.
                    For bytepositie = 1 To AscW(MP(pnn, 0))
                        SendBuf(bytepositie - 1) = AscW(Mid(MP(pnn, 1), bytepositie, 1))
                    Next
                    ' A packet counts as written only if Comm reports a reply and the reply's
                    ' third byte is 2, the command byte of the write packets built in
                    ' CompilePackets. Either kind of failure asks the user: Yes skips that packet
                    ' and goes on with the next one, No returns False.
                    If Comm(AscW(MP(pnn, 0)), 5, 700, SendBuf) Then
                        If Recbuf(2) = 2 Then
                        Else 'Acknowledgement penning
                            If TaalIndex = 0 Then
                                txtT.Text = txtT.Text + vbCrLf + "Fout acknowledge karakter tijdens programmeren van pakketnummer " + Format(pnn, "") + "."
                                If MsgBox("Tijdens programmeren van programmaregel " + Format(pnn, "") + " is een fout opgetreden." + Chr(13) + "De bootloader geeft een onverwachte response." + Chr(13) + "Wilt u de fout negeren en doorgaan?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Firmware update") = MsgBoxResult.Yes Then
                                Else
                                    Return False
                                End If
                            ElseIf TaalIndex = 1 Then
                                txtT.Text = txtT.Text + vbCrLf + "Wrong acknowledge character during programming of packet number " + Format(pnn, "") + "."
                                If MsgBox("During programming of line number " + Format(pnn, "") + " an error occurred." + Chr(13) + "The bootloader gives an unexpected response." + Chr(13) + "Do you want to ignore the error and continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Software update") = MsgBoxResult.Yes Then
                                Else
                                    Return False
                                End If
                            End If
                        End If
                    Else 'Geen geldige response op time-out


                        If TaalIndex = 0 Then
                            txtT.Text = txtT.Text + vbCrLf + "Fout tijdens programmeren van pakketnummer " + Format(pnn, "") + "."
                            If MsgBox("Tijdens programmeren van programmaregel " + Format(pnn, "") + " is een fout opgetreden." + Chr(13) + "De bootloader geeft geen response (waarschijnlijk een foute checksum)." + Chr(13) + "Wilt u de fout negeren en doorgaan?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Firmware update") = MsgBoxResult.Yes Then
                            Else
                                Return False
                            End If
                        ElseIf TaalIndex = 1 Then
                            txtT.Text = txtT.Text + vbCrLf + "Error during programming of packet number " + Format(pnn, "") + "."
                            If MsgBox("During programming of line number " + Format(pnn, "") + " an error occurred." + Chr(13) + "The bootloader does not give a response (probably a wrong checksum)." + Chr(13) + "Do you want to ignore the error and continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Firmware update") = MsgBoxResult.Yes Then
                            Else
                                Return False
                            End If
                        End If

                    End If
                Next
            End If

            ' Appended to the 'busy programming' line written before the loop, so the text reads
            ' as one line.
            If TaalIndex = 0 Then
                txtT.Text = txtT.Text + "Gereed."
            ElseIf TaalIndex = 1 Then
                txtT.Text = txtT.Text + "Ready."
            End If

            ProgressBar1.Visible = False
            lblProcent.Visible = False
            IgnoreTimeOut = False
            ProgMem = True
        Catch
            ' Any exception in the loop hides the progress display, lowers IgnoreTimeOut and makes
            ' ProgMem return False, which leads LoadEraseProgram to offer a retry.
            ProgressBar1.Visible = False
            lblProcent.Visible = False
            IgnoreTimeOut = False
            ProgMem = False
            If TaalIndex = 0 Then
                txtT.Text = txtT.Text + "Fout in ProgMem, programma niet afgebroken."
            ElseIf TaalIndex = 1 Then
                txtT.Text = txtT.Text + "Error in ProgMem, program not aborted."
            End If
        End Try
    End Function

    '************************************************************************************************
    '* Name:    EraseBlocks
    '* Inputs:    
    '* Returns:   	
    '* parameters	                                                                                    
    '* Description: Wis de huidige inhoud van het geheugen
    '*              
    '************************************************************************************************
    Private Function EraseBlocks() As Boolean
        Dim pnn As Object
        Dim bytepositie As Byte
        Dim NumberWritten As Byte
        Dim ChecksumRead As Integer
        Dim SendString As String
        Dim SendStringBegin As String
        Dim SendString1 As String
        Dim SendString2 As String
        Dim ECS As String
        Dim ECS1 As String
        Dim ECS2 As String

        Dim AantalVolle128Blocks As Byte
        Dim RestAantalBytesLaatsteBlock As Byte
        Dim MaxblockNummer As Byte
        Dim AantalBytesData() As Byte
        Dim dat2() As Byte
        Dim dat3() As Byte

        Try
            ' Splits NumEraseBlocks into commands of 128 units plus one remainder command. Each
            ' full command covers 128 * 64 = 8192 bytes, so command n starts at laagsteadres + n *
            ' &H2000. For example, 300 units give two full commands and a remainder of 44, sent as
            ' counts 128, 128 and 44 at offsets 0, &H2000 and &H4000.
            AantalVolle128Blocks = NumEraseBlocks \ 128
            RestAantalBytesLaatsteBlock = NumEraseBlocks - AantalVolle128Blocks * 128
            ' An exact multiple of 128 still gets a final command, with a count of 1: 256 units
            ' give counts 128, 128 and 1.
            If RestAantalBytesLaatsteBlock = 0 Then RestAantalBytesLaatsteBlock = 1
            ' Number of erase commands, which is also the progress maximum; the arrays get one
            ' entry more than the commands use.
            MaxblockNummer = AantalVolle128Blocks + 1
            ReDim AantalBytesData(MaxblockNummer)
            ReDim dat2(MaxblockNummer)
            ReDim dat3(MaxblockNummer)
            For pnn = 0 To AantalVolle128Blocks - 1
                AantalBytesData(pnn) = &H80
                ' Each start address is split into a high byte dat2 and a low byte dat3. For
                ' laagsteadres &H0210 the first command gets dat2 &H02 and dat3 &H10.
                dat2(pnn) = (laagsteadres + (pnn * 128 * 64)) \ 256
                dat3(pnn) = laagsteadres + (pnn * 128 * 64) - (dat2(pnn) * 256)
            Next
            AantalBytesData(AantalVolle128Blocks) = RestAantalBytesLaatsteBlock
            dat2(AantalVolle128Blocks) = (laagsteadres + (AantalVolle128Blocks * 128 * 64)) \ 256
            ' After the For loop pnn equals AantalVolle128Blocks, so dat2(pnn) is the high byte
            ' just stored for the remainder command.
            dat3(AantalVolle128Blocks) = laagsteadres + (AantalVolle128Blocks * 128 * 64) - (dat2(pnn) * 256)

            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = MaxblockNummer
            ' Every erase packet is laid out as two &HF bytes, command byte 3, the unit count, the
            ' address low byte, the address high byte, a 0, the checksum and a closing 4. The
            ' first three bytes are never prefixed.
            SendStringBegin = ChrW(&HF) + ChrW(&HF) + ChrW(3)
            SendString1 = Chr(4)
            SendString2 = Chr(5)
            If TaalIndex = 0 Then
                txtT.Text = txtT.Text + vbCrLf + "Bezig met wissen...  "
            ElseIf TaalIndex = 1 Then
                txtT.Text = txtT.Text + vbCrLf + "Erasing in progress...  "
            End If

            For pnn = 0 To AantalVolle128Blocks


                SendString = SendStringBegin
                ChecksumRead = 3
                NumberWritten = 3 '3

                'Bepaal aantal bytes
                If AantalBytesData(pnn) = 4 Then
                    ' The values 4, 5 and 15 are sent as a 5 followed by the value, so they add
                    ' two bytes to NumberWritten instead of one. The same rule covers the address
                    ' bytes and the checksum, and ReadMem undoes it by skipping a 5 and taking the
                    ' byte after it.
                    ECS = Chr(5) + ChrW(AantalBytesData(pnn))
                    NumberWritten = NumberWritten + 2
                ElseIf AantalBytesData(pnn) = 5 Then
                    ECS = Chr(5) + ChrW(AantalBytesData(pnn))
                    NumberWritten = NumberWritten + 2
                ElseIf AantalBytesData(pnn) = 15 Then
                    ECS = Chr(5) + ChrW(AantalBytesData(pnn))
                    NumberWritten = NumberWritten + 2
                Else
                    ECS = ChrW(AantalBytesData(pnn))
                    NumberWritten = NumberWritten + 1
                End If
                ChecksumRead = ChecksumRead + AantalBytesData(pnn)
                SendString = SendString + ECS
                If dat3(pnn) = 4 Then
                    ECS1 = Chr(5) + ChrW(dat3(pnn))
                    NumberWritten = NumberWritten + 2
                ElseIf dat3(pnn) = 5 Then
                    ECS1 = Chr(5) + ChrW(dat3(pnn))
                    NumberWritten = NumberWritten + 2
                ElseIf dat3(pnn) = 15 Then
                    ECS1 = Chr(5) + ChrW(dat3(pnn))
                    NumberWritten = NumberWritten + 2
                Else
                    ECS1 = ChrW(dat3(pnn))
                    NumberWritten = NumberWritten + 1
                End If
                ChecksumRead = ChecksumRead + dat3(pnn)
                SendString = SendString + ECS1

                If dat2(pnn) = 4 Then
                    ECS2 = Chr(5) + ChrW(dat2(pnn))
                    NumberWritten = NumberWritten + 2
                ElseIf dat2(pnn) = 5 Then
                    ECS2 = Chr(5) + ChrW(dat2(pnn))
                    NumberWritten = NumberWritten + 2
                ElseIf dat2(pnn) = 15 Then
                    ECS2 = Chr(5) + ChrW(dat2(pnn))
                    NumberWritten = NumberWritten + 2
                Else
                    ECS2 = ChrW(dat2(pnn))
                    NumberWritten = NumberWritten + 1
                End If
                ChecksumRead = ChecksumRead + dat2(pnn)
                SendString = SendString + ECS2

                'Toon de data na 3 bytes
                SendString = SendString + Chr(0)
                NumberWritten = NumberWritten + 1
                ' The checksum covers the command byte, the count and both address bytes, taken as
                ' the two's complement of the low byte of their sum. For a count of 128 at &H0210:
                ' 3 + 128 + &H10 + &H02 = &H95, and -&H95 And &HFF = &H6B.
                ChecksumRead = 3 + AantalBytesData(pnn) + dat3(pnn) + dat2(pnn)
                ChecksumRead = ChecksumRead And &HFF
                ChecksumRead = -(ChecksumRead) And &HFF
                If ChecksumRead = 4 Then
                    SendString = SendString + Chr(5) + ChrW(ChecksumRead)
                    NumberWritten = NumberWritten + 2
                ElseIf ChecksumRead = 5 Then
                    SendString = SendString + Chr(5) + ChrW(ChecksumRead)
                    NumberWritten = NumberWritten + 2
                ElseIf ChecksumRead = 15 Then
                    SendString = SendString + Chr(5) + ChrW(ChecksumRead)
                    NumberWritten = NumberWritten + 2
                Else
                    SendString = SendString + ChrW(ChecksumRead)
                    NumberWritten = NumberWritten + 1
                End If

                SendString = SendString + Chr(4)
                NumberWritten = NumberWritten + 1

                'Controleer aantal bytes!
                For bytepositie = 1 To NumberWritten 'Pakketlengte
                    ' Copies the finished packet into SendBuf, using NumberWritten, the length
                    ' after prefixing, as the count.
                    SendBuf(bytepositie - 1) = AscW(Mid(SendString, bytepositie, 1))
                Next bytepositie

                ' Erasing is given a much longer wait argument (6000) than a write packet (700).
                ' The reply is accepted only if its third byte is 3, the erase command byte, and
                ' unlike ProgMem the first failing block ends the whole erase with False.
                If Comm(NumberWritten, 5, 6000, SendBuf) Then 'Verzoek kwalificatie met pakketnummer
                    If Recbuf(2) = 3 Then
                        Application.DoEvents()
                    Else 'Acknowledgement penning
                        If TaalIndex = 0 Then
                            txtT.Text = txtT.Text + "Fout tijdens wissen van block nummer " + Format(pnn, "") + " (foutieve response)"
                        ElseIf TaalIndex = 1 Then
                            txtT.Text = txtT.Text + "Error during erasing block number " + Format(pnn, "") + " (faulty response)"
                        End If
                        EraseBlocks = False
                        Exit Function
                    End If

                Else 'Geen geldige response op time-out
                    If TaalIndex = 0 Then
                        txtT.Text = txtT.Text + "Fout tijdens wissen van block nummer " + Format(pnn, "") + " (time-out)"
                    ElseIf TaalIndex = 1 Then
                        txtT.Text = txtT.Text + "Error during erasing block number " + Format(pnn, "") + " (time out)"
                    End If
                    EraseBlocks = False
                    Exit Function
                End If
                ' Advances one step per finished command, up to MaxblockNummer.
                ProgressBar1.Value = pnn + 1
            Next

            If TaalIndex = 0 Then
                txtT.Text = txtT.Text + "Gereed."
            ElseIf TaalIndex = 1 Then
                txtT.Text = txtT.Text + "Ready."
            End If

            EraseBlocks = True

        Catch
            ' An exception, for example from an address that does not fit the Byte fields, makes
            ' EraseBlocks return False, and LoadEraseProgram then offers a retry.
            EraseBlocks = False

            If TaalIndex = 0 Then
                txtT.Text = txtT.Text + "Fout in EraseBlocks, programma niet afgebroken."
            ElseIf TaalIndex = 1 Then
                txtT.Text = txtT.Text + "Error in EraseBlocks, program not aborted."
            End If

        End Try
    End Function

    '************************************************************************************************
    '* Name:    CompilePackets
    '* Inputs:    
    '* Returns:   	
    '* parameters	                                                                                    
    '* Description: Geladen hex-bestand converteren naar bytes en organiseren in pakketten van 16 bytes
    '*              
    '************************************************************************************************
    Private Function CompilePackets() As Boolean
        Dim pnn As Long
        Dim bytepositie As Byte
        Dim NumberWritten As Byte
        Dim AantalbytesData As Byte
        Dim ECS As String
        Dim ECS1 As String
        Dim ECS2 As String
        Dim AantalVolle16Blocks As Long
        Dim lowbyte As Byte
        Dim HB1 As Byte
        Dim HB2 As Byte
        Dim mlb As Long
        Dim mhb As Long
        Dim mlen As Long
        Dim Checksum As Long
        Dim BytePositonHelp As Long

        Try
            If TaalIndex = 0 Then
                txtT.Text = txtT.Text + vbCrLf + "Programmadata voorbereiden voor programmeren..."
            ElseIf TaalIndex = 1 Then
                txtT.Text = txtT.Text + vbCrLf + "Preparing data for programming..."
            End If

            ProgressBar1.Value = 0
            ProgressBar1.Maximum = AantalRecords

            ' Room for 4096 packets of 16 bytes. The starting bounds are set so that the first
            ' qualifying record replaces both of them.
            ReDim MP(4096, 2)
            AantalWriteCommando = 0
            hoogsteadres = 0
            laagsteadres = &H10000 'Ver buiten het bereik om laagste adres te bepalen.
            'Bereken hoogste en laagste adres
            For pnn = 1 To AantalRecords
                ' Only records of type 0 carry data. All other types, such as end-of-file or
                ' extended-address records, are skipped in both passes, so only the 16-bit record
                ' addresses are used.
                If Not HD(pnn, 3) = 0 Then
                    Application.DoEvents()
                    Continue For 'Alleen programma data, niets anders
                End If
                mhb = HD(pnn, 1) 'Hoge byte
                mhb = mhb * 256
                mlb = HD(pnn, 2) 'Lage byte
                mlen = mhb + mlb
                ' Records that start below &H200 are left out both when finding the bounds and
                ' when copying data, so that area is never part of the image, the erase or the
                ' compare.
                If mlen >= &H200 Then 'Niet in de wis/schrijf-vrije bootloader
                    If mlen < laagsteadres Then
                        laagsteadres = mlen
                    End If
                    If mlen > hoogsteadres Then
                        hoogsteadres = mlen
                    End If
                End If
            Next
            'Pas laagste en hoogste adres aan zodat aan pakketgrenzen wordt voldaan 0 of 16
            If (laagsteadres And &HF) = 0 Then
            Else
                ' The lowest address is rounded down to a multiple of 16: &H0213 becomes &H0210.
                laagsteadres = (laagsteadres And &HFFF0)
            End If
            ' The highest record start is rounded up to the next multiple of 16, so &H1F38 becomes
            ' &H1F40. In the top 16 bytes below &H10000, rounding up would leave the 16-bit range,
            ' so it is rounded down instead.
            If (hoogsteadres And &HF) = 0 Then
            Else
                If (hoogsteadres And &HFFF0) = &HFFF0 Then
                    hoogsteadres = (hoogsteadres And &HFFF0)
                Else
                    hoogsteadres = (hoogsteadres + &H10) And &HFFF0
                End If
            End If
            mlen = hoogsteadres - laagsteadres

            ' The image is sized to hoogsteadres + &H20 and filled with &HFF. That keeps the last
            ' record, which can run up to 16 bytes past its start, and the 16-byte last packet
            ' inside the array.
            ReDim dat(laagsteadres + mlen + &H20)
            For pnn = 0 To laagsteadres + mlen + &H20
                dat(pnn) = &HFF
            Next
            'Nu de data
            For pnn = 1 To AantalRecords
                If Not HD(pnn, 3) = 0 Then
                    Application.DoEvents()
                    Continue For 'Alleen programma data, niets anders
                End If
                AantalbytesData = HD(pnn, 0)
                mhb = HD(pnn, 1) 'Hoge byte
                mhb = mhb * 256
                mlb = HD(pnn, 2) 'Lage byte
                mlen = mhb + mlb
                If mlen >= &H200 Then 'Niet in de wis/schrijf-vrije bootloader
                    For bytepositie = 0 To AantalbytesData - 1
                        ' Data bytes go to their absolute address; when two records cover the same
                        ' address, the later record in the file wins.
                        dat(bytepositie + mlen) = HD(pnn, 4 + bytepositie)
                    Next
                End If
            Next

            ' Packets are counted inclusively. With laagsteadres &H0210 and hoogsteadres &H0240,
            ' &H30 / 16 + 1 = 4 packets start at &H0210, &H0220, &H0230 and &H0240.
            AantalVolle16Blocks = (hoogsteadres - laagsteadres) / 16 + 1
            ProgressBar1.Maximum = AantalVolle16Blocks
            For pnn = 1 To AantalVolle16Blocks

                ProgressBar1.Value = pnn
                ' Each write packet is laid out as two &HF bytes, 2 and 2, then the address low
                ' byte, the high byte, a 0, the 16 image bytes, the checksum and a closing 4.
                MP(pnn, 1) = ChrW(&HF) + ChrW(&HF) + ChrW(2) + ChrW(2) 'string met schrijfcommando en data

                ' The checksum is seeded with 4, the sum of the two 2 bytes after the &HF pair.
                ' This matches EraseBlocks and ReadMem, which also include every byte after that
                ' pair.
                Checksum = 4
                NumberWritten = 4
                mlen = laagsteadres + (pnn - 1) * 16
                'Toon het adres
                HB1 = mlen \ &H100
                mhb = HB1 * &H100
                ' lowbyte is the address modulo 256: for &H0230, HB1 is 2 and lowbyte is &H30.
                lowbyte = mlen - mhb
                If lowbyte = 4 Then
                    ECS = Chr(5) + ChrW(lowbyte)
                    NumberWritten = NumberWritten + 2
                ElseIf lowbyte = 5 Then
                    ECS = Chr(5) + ChrW(lowbyte)
                    NumberWritten = NumberWritten + 2
                ElseIf lowbyte = 15 Then
                    ECS = Chr(5) + ChrW(lowbyte)
                    NumberWritten = NumberWritten + 2
                Else
                    ECS = ChrW(lowbyte)
                    NumberWritten = NumberWritten + 1
                End If
                Checksum = Checksum + lowbyte
                MP(pnn, 1) = MP(pnn, 1) + ECS
                If HB1 = 4 Then
                    ECS1 = Chr(5) + ChrW(HB1)
                    NumberWritten = NumberWritten + 2
                ElseIf HB1 = 5 Then
                    ECS1 = Chr(5) + ChrW(HB1)
                    NumberWritten = NumberWritten + 2
                ElseIf HB1 = 15 Then
                    ECS1 = Chr(5) + ChrW(HB1)
                    NumberWritten = NumberWritten + 2
                Else
                    ECS1 = ChrW(HB1)
                    NumberWritten = NumberWritten + 1
                End If
                Checksum = Checksum + HB1
                MP(pnn, 1) = MP(pnn, 1) + ECS1

                'Toon de data na 3 bytes
                MP(pnn, 1) = MP(pnn, 1) + Chr(0)
                NumberWritten = NumberWritten + 1
                ' Always exactly 16 image bytes per packet, &HFF wherever the file had no data.
                For BytePositonHelp = 0 To 15


                    HB2 = dat(mlen + BytePositonHelp)
                    If HB2 = 4 Then
                        ECS2 = Chr(5) + ChrW(HB2)
                        NumberWritten = NumberWritten + 2
                    ElseIf HB2 = 5 Then
                        ECS2 = Chr(5) + ChrW(HB2)
                        NumberWritten = NumberWritten + 2
                    ElseIf HB2 = 15 Then
                        ECS2 = Chr(5) + ChrW(HB2)
                        NumberWritten = NumberWritten + 2
                    Else
                        ECS2 = ChrW(HB2)
                        NumberWritten = NumberWritten + 1
                    End If
                    Checksum = Checksum + HB2
                    MP(pnn, 1) = MP(pnn, 1) + ECS2
                Next BytePositonHelp

                ' For a sum of &H0734, the low byte &H34 gives the checksum -&H34 And &HFF = &HCC.
                Checksum = Checksum And &HFF
                Checksum = -(Checksum) And &HFF
                If Checksum = 4 Then
                    MP(pnn, 1) = MP(pnn, 1) + Chr(5) + ChrW(Checksum)
                    NumberWritten = NumberWritten + 2
                ElseIf Checksum = 5 Then
                    MP(pnn, 1) = MP(pnn, 1) + Chr(5) + ChrW(Checksum)
                    NumberWritten = NumberWritten + 2
                ElseIf Checksum = 15 Then
                    MP(pnn, 1) = MP(pnn, 1) + Chr(5) + ChrW(Checksum)
                    NumberWritten = NumberWritten + 2
                Else
                    MP(pnn, 1) = MP(pnn, 1) + ChrW(Checksum)
                    NumberWritten = NumberWritten + 1
                End If

                MP(pnn, 1) = MP(pnn, 1) + Chr(4)
                NumberWritten = NumberWritten + 1

                ' Stores the length after prefixing. The longest possible packet, with every
                ' prefixable byte prefixed, is 4 + 2 + 2 + 1 + 32 + 2 + 1 = 44 bytes, well within
                ' the Byte counter.
                MP(pnn, 0) = ChrW(NumberWritten)
            Next
            ' Set only after every packet has been built, so ProgMem sees a complete MP.
            AantalWriteCommando = AantalVolle16Blocks

            mlen = hoogsteadres - laagsteadres
            ' The range in 64-byte units, rounded by the Integer conversion of the division, plus
            ' one unless the limit for the device is reached. A range of &H400 bytes gives 16 + 1
            ' = 17 units. The limit is 1024 units for TS1600 and 512 for every other type.
            NumEraseBlocks = mlen / 64
            If ConverterType = "TS1600" Then
                If NumEraseBlocks < 1024 Then NumEraseBlocks += 1
            Else
                If NumEraseBlocks < 512 Then NumEraseBlocks += 1
            End If
            CompilePackets = True

        Catch
            ' Any exception, for example more than 4096 packets or an address beyond the image,
            ' returns False, which LoadEraseProgram turns into an immediate failure.
            CompilePackets = False

            If TaalIndex = 0 Then
                txtT.Text = txtT.Text + "Fout in CompilePackets, programma niet afgebroken."
            ElseIf TaalIndex = 1 Then
                txtT.Text = txtT.Text + "Error in CompilePackets, program not aborted."
            End If

        End Try
    End Function

    '************************************************************************************************
    '* Name:    LoadHEXfile
    '* Inputs:    
    '* Returns:   	
    '* parameters	                                                                                    
    '* Description: Laad het hex-bestand
    '*              
    '************************************************************************************************
    Public Function LoadHEXfile(ByVal filepathname As String) As Boolean
        Dim AantalHexChars, pnn As Double
        Dim Regelteller, chterug As Integer
        Dim pbn, AantalRecordData, checksum As Byte
        Dim SendString As String
        Dim bestandsnaam As String
        Dim Antwoord As Object

        Try
            LoadHEXfile = False
            bestandsnaam = NamefromPath(filepathname, False)
            If TaalIndex = 0 Then
                txtT.Text = txtT.Text + vbCrLf + "Flashdata uit " + bestandsnaam + " lezen..."
            ElseIf TaalIndex = 1 Then
                txtT.Text = txtT.Text + vbCrLf + "Reading flashdata from " + bestandsnaam + "..."
            End If

            ProgressBar1.Value = 1
            ProgressBar1.Visible = True

            ' The file is read with the VB file functions on file number 1; all of its lines are
            ' joined without separators.
            FileOpen(1, filepathname, OpenMode.Input)
            Application.DoEvents()

            SendString = ""
            While Not EOF(1)
                SendString = SendString + LineInput(1)
            End While
            ' Upper-casing lets H2ToD convert hex letters a-f as well as A-F.
            HEXstring = UCase(SendString)

            FileClose(1)

            AantalHexChars = Len(HEXstring)
            Regelteller = 0

            ' The first pass only counts ':' characters to size HD. A file without any leaves the
            ' function with its starting value False.
            For pnn = 1 To AantalHexChars
                If Mid(HEXstring, pnn, 1) = ":" Then
                    Regelteller = Regelteller + 1
                End If
            Next

            If Regelteller = 0 Then
                Exit Function
            End If

            ' One row per record plus a spare, used from row 1; Regelteller is then reset so it
            ' can number the records in the second pass.
            ReDim HD(Regelteller + 1, 19)
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = Regelteller + 1
            Regelteller = 0
            Application.DoEvents()

            For pnn = 1 To AantalHexChars
                If Mid(HEXstring, pnn, 1) = ":" Then
                    Regelteller = Regelteller + 1
                    ' Intel HEX layout after the ':': two characters of byte count, four of
                    ' address, two of record type, then the data and two checksum characters. A
                    ' record beginning ':10021000' gives a count of &H10, an address of &H0210 and
                    ' type 0.
                    HD(Regelteller, 0) = H2ToD(Mid(HEXstring, pnn + 1, 2)) 'aantal data
                    AantalRecordData = HD(Regelteller, 0)
                    HD(Regelteller, 1) = H2ToD(Mid(HEXstring, pnn + 3, 2)) 'hb geheugen
                    HD(Regelteller, 2) = H2ToD(Mid(HEXstring, pnn + 5, 2)) 'lb geheugen
                    chterug = AantalRecordData
                    chterug = chterug + HD(Regelteller, 1)
                    chterug = chterug + HD(Regelteller, 2)

                    ' pbn 0 reads the record type into column 3, and pbn 1 to the byte count reads
                    ' the data into columns 4 onwards. All of them are added to the checksum
                    ' together with the count and address bytes.
                    For pbn = 0 To AantalRecordData
                        HD(Regelteller, pbn + 3) = H2ToD(Mid(HEXstring, pnn + 7 + pbn * 2, 2))
                        chterug = chterug + HD(Regelteller, pbn + 3)
                    Next

                    ' A record is valid when the two's complement of the low byte of that sum
                    ' equals the stored checksum, which follows the data at offset 9 + 2 * count
                    ' from the ':'. Loading stops at the first bad record and reports its record
                    ' number along with both values in hex.
                    chterug = -(chterug And &HFF) And &HFF
                    checksum = H2ToD(Mid(HEXstring, pnn + 9 + AantalRecordData * 2, 2))
                    If chterug = checksum Then
                    Else 'Checksum fout
                        If TaalIndex = 0 Then
                            txtT.Text = "De berekende checksum is " + Hex(chterug)
                            txtT.Text = txtT.Text + vbCrLf + "De ingelezen checksum is " + Hex(checksum)
                            txtT.Text = txtT.Text + vbCrLf + "Flash programmeren gestopt!"
                            Antwoord = MsgBox("Bij het lezen van flashdata uit " + bestandsnaam + " is een fout opgetreden." + Chr(13) + "De checksum in regelnummer " + Format(Regelteller, "") + " is niet juist.", MsgBoxStyle.Exclamation, "Firmware update")
                            LoadHEXfile = False
                            txtT.Text = txtT.Text + "Fout in LoadHEXfile, programma niet afgebroken."
                        ElseIf TaalIndex = 1 Then
                            txtT.Text = "The calculated checksum is " + Hex(chterug)
                            txtT.Text = txtT.Text + vbCrLf + "The loaded checksum is " + Hex(checksum)
                            txtT.Text = txtT.Text + vbCrLf + "Flash programming stopped!"
                            Antwoord = MsgBox("While reading flashdata from " + bestandsnaam + " an error occurred." + Chr(13) + "The checksum of line number " + Format(Regelteller, "") + " is not correct.", MsgBoxStyle.Exclamation, "Firmware update")
                            LoadHEXfile = False
                            txtT.Text = txtT.Text + "Error in LoadHEXfile, program not aborted."
                        End If
                        Exit Function
                    End If

                    ProgressBar1.Value = Regelteller
                End If

            Next

            ' Both counters get the number of records parsed; CompilePackets walks HD using
            ' AantalRecords.
            Numdataregels = Regelteller
            AantalRecords = Regelteller

            If TaalIndex = 0 Then
                txtT.Text = txtT.Text + vbCrLf + "Gereed om te wissen/programmeren."
            ElseIf TaalIndex = 1 Then
                txtT.Text = txtT.Text + vbCrLf + "Ready to erase/program."
            End If

            LoadHEXfile = True

        Catch
            LoadHEXfile = False

            If TaalIndex = 0 Then
                txtT.Text = txtT.Text + "Fout in LoadHEXfile, programma niet afgebroken."
            ElseIf TaalIndex = 1 Then
                txtT.Text = txtT.Text + "Error in LoadHEXfile, program not aborted."
            End If
        End Try
    End Function
    ''' <summary>
    ''' Converts two upper-case hex characters to a byte: a character below &amp;H3A loses &amp;H30
    ''' and a letter loses &amp;H37, so 'A' (&amp;H41) becomes 10 and '3F' gives 3 * 16 + 15 = 63.
    ''' It expects upper case, which LoadHEXfile provides by upper-casing the whole file first.
    ''' </summary>
    Private Function H2ToD(ByVal s As String) As Byte
        Dim C0, C1 As Byte

        C0 = AscW(Mid(s, 1, 1))
        C1 = AscW(Mid(s, 2, 1))
        If C0 < &H3A Then
            C0 = 16 * (C0 - &H30)
        Else
            C0 = 16 * (C0 - &H37)
        End If
        If C1 < &H3A Then
            C1 = C1 - &H30
        Else
            C1 = C1 - &H37
        End If
        H2ToD = C0 + C1
    End Function
    '************************************************************************************************
    '* Name:    ReadMem
    '* Inputs:    
    '* Returns:   	
    '* parameters	                                                                                    
    '* Description: Het geheugen oproepen voor controle.
    '*              
    '************************************************************************************************
    Private Function ReadMem() As Boolean
        Dim bytenum As Byte
        Dim bytepositie As Integer
        Dim RegelByte As Byte
        Dim AantalBytes As Byte
        Dim NumberWritten As Byte
        Dim BytesLast As Integer
        Dim BytesNow As Object
        Dim pnn As Object
        Dim BytePositon As Object
        Dim SendString As String

        Dim HB1 As Byte
        Dim HB2 As Byte
        Dim HB3 As Byte
        Dim data0 As Byte
        Dim RecData As Long
        Dim mloc As Long

        Dim ECS As String
        Dim ECS1 As String
        ReDim membuf(255)

        pnn = 0
        If TaalIndex = 0 Then
            txtT.Text = txtT.Text + vbCrLf + "Geprogrammeerde geheugen uitlezen en controleren..."
        ElseIf TaalIndex = 1 Then
            txtT.Text = txtT.Text + vbCrLf + "Reading and verifying programmed memory..."
        End If
        ProgressBar1.Visible = True
        lblProcent.Visible = True
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0

        ' One progress step per 128-byte read. Reads start at laagsteadres and step by 128 while
        ' the address is at most hoogsteadres, so &H0200 to &H0300 gives reads at &H0200, &H0280
        ' and &H0300.
        ProgressBar1.Maximum = (hoogsteadres - laagsteadres) / 128
        ' The last read can start at hoogsteadres and returns 128 bytes, hence the size
        ' hoogsteadres + 128.
        ReDim datMem(hoogsteadres + 128)
        For mloc = laagsteadres To hoogsteadres Step 128
            ProgressBar1.Value = pnn
            lblProcent.Text = Format(pnn / ProgressBar1.Maximum, "0%")
            AantalBytes = 128
            HB1 = mloc \ &H100
            ' HB1 is the address high byte and HB2 the low byte; the request sends the low byte
            ' first, like the other packets.
            HB2 = mloc - HB1 * &H100

            ' Read request layout: two &HF bytes, 1, the count 128, address low, address high, a
            ' 0, the checksum and a closing 4. The checksum is seeded with 1 + 128, the bytes that
            ' follow the &HF pair.
            SendString = ChrW(&HF) + ChrW(&HF) + ChrW(1) + ChrW(AantalBytes) 'aantal data (0 + 1 voor prog.data)
            NumberWritten = 4 '4
            RecData = 1 + AantalBytes

            If HB2 = 4 Then
                ECS = Chr(5) + ChrW(HB2)
                NumberWritten = NumberWritten + 2
            ElseIf HB2 = 5 Then
                ECS = Chr(5) + ChrW(HB2)
                NumberWritten = NumberWritten + 2
            ElseIf HB2 = 15 Then
                ECS = Chr(5) + ChrW(HB2)
                NumberWritten = NumberWritten + 2
            Else
                ECS = ChrW(HB2)
                NumberWritten = NumberWritten + 1
            End If
            RecData = RecData + HB2
            SendString = SendString + ECS

            If HB1 = 4 Then
                ECS1 = Chr(5) + ChrW(HB1)
                NumberWritten = NumberWritten + 2
            ElseIf HB1 = 5 Then
                ECS1 = Chr(5) + ChrW(HB1)
                NumberWritten = NumberWritten + 2
            ElseIf HB1 = 15 Then
                ECS1 = Chr(5) + ChrW(HB1)
                NumberWritten = NumberWritten + 2
            Else
                ECS1 = ChrW(HB1)
                NumberWritten = NumberWritten + 1
            End If
            RecData = RecData + HB1
            SendString = SendString + ECS1

            SendString = SendString + Chr(0)
            NumberWritten = NumberWritten + 1
            RecData = RecData And &HFF
            RecData = -(RecData) And &HFF
            If RecData = 4 Then
                SendString = SendString + Chr(5) + ChrW(RecData)
                NumberWritten = NumberWritten + 2
            ElseIf RecData = 5 Then
                SendString = SendString + Chr(5) + ChrW(RecData)
                NumberWritten = NumberWritten + 2
            ElseIf RecData = 15 Then
                SendString = SendString + Chr(5) + ChrW(RecData)
                NumberWritten = NumberWritten + 2
            Else
                SendString = SendString + ChrW(RecData)
                NumberWritten = NumberWritten + 1
            End If

            SendString = SendString + Chr(4)
            NumberWritten = NumberWritten + 1

            For bytepositie = 1 To NumberWritten 'Pakketlengte
                SendBuf(bytepositie - 1) = AscW(Mid(SendString, bytepositie, 1))
            Next bytepositie

            Try
                ' With ReceivedBytesThreshold at 255, DataReceived fires only once 255 bytes are
                ' waiting; this method collects the reply itself by polling BytesToRead.
                main.SerPort.ReceivedBytesThreshold = 255
            Catch               'Mono's SerialPort does not implement it (and raises no DataReceived)
            End Try
            ' Comm is given 0 as its second argument here, and the reply is collected by the
            ' polling loop below. If Comm reports failure the user may continue, which still waits
            ' for this same block's reply.
            If Comm(NumberWritten, 0, 500, SendBuf) Then 'Verzoek kwalificatie met pakketnummer
            Else
                If TaalIndex = 0 Then
                    If MsgBox("Tijdens het controleren van het geheugen op het adres vanaf " + Hex(HB1 * &H100 + HB2) + " is de communicatie verbroken." + Chr(13) + "Wilt u de fout negeren en doorgaan?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Firmware update") = MsgBoxResult.Yes Then
                    Else
                        ProgressBar1.Visible = False
                        Return False
                    End If
                ElseIf TaalIndex = 1 Then
                    If MsgBox("During checking the memory, from address " + Hex(HB1 * &H100 + HB2) + " the communication was lost." + Chr(13) + "Do you wish to ignore this error and continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Firmware update") = MsgBoxResult.Yes Then
                    Else
                        ProgressBar1.Visible = False
                        Return False
                    End If
                End If
            End If
            ' Quiet-period wait: TimComm_Tick counts ticks, any growth of BytesToRead resets the
            ' count, and the loop ends once more than 2 ticks pass without new bytes.
            timCommTeller = 0
            TimComm.Enabled = True
            TimComm.Start()
            'Response wachten
            BytesLast = 0
            Do
                Application.DoEvents()
                BytesNow = main.SerPort.BytesToRead
                If BytesNow > BytesLast Then
                    BytesLast = BytesNow
                    timCommTeller = 0
                End If
                If timCommTeller > 2 Then Exit Do 'Geen data meer
            Loop
            ' Nothing arrived for this block: Yes continues, No hides the progress bar and returns
            ' False.
            If BytesNow = 0 Then 'Geen data ontvangen
                If TaalIndex = 0 Then
                    If MsgBox("Tijdens het controleren van het geheugen op het adres vanaf " + Hex(HB1 * &H100 + HB2) + " is geen data ontvangen." + Chr(13) + "Wilt u de fout negeren en doorgaan?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Firmware update") = MsgBoxResult.Yes Then
                    Else
                        ProgressBar1.Visible = False
                        Return False
                    End If
                ElseIf TaalIndex = 1 Then
                    If MsgBox("During checking the memory from address " + Hex(HB1 * &H100 + HB2) + " no data is received." + Chr(13) + "Do you wish to ignore this error and continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Firmware update") = MsgBoxResult.Yes Then
                    Else
                        ProgressBar1.Visible = False
                        Return False
                    End If
                End If

            Else
                main.LabelRx.BackColor = Color.Green
                main.TimerRx.Interval = 100
                main.TimerRx.Enabled = True
                main.TimerRx.Start()
            End If
            TimComm.Stop()
            TimComm.Enabled = False

            pnn = pnn + 1
            Application.DoEvents()

            ' Ontvangen data ophalen
            RecCount = main.SerPort.BytesToRead
            ' Everything waiting on the port is copied into membuf from index 0.
            For bytepositie = 1 To RecCount
                membuf(bytepositie - 1) = main.SerPort.ReadByte()
            Next

            ' Reply layout as parsed here: the address low byte is at index 4, the high byte at 5
            ' and the data starts at 7. A 5 at index 5 means the high byte is prefixed and sits at
            ' 6, which moves the data start to 8. The checksum is seeded with the fixed values 1 +
            ' 0 + 128 plus both address bytes.
            bytenum = 7
            RecData = 0

            If membuf(5) = 5 Then
                bytenum = bytenum + 1
                RecData = 1 + 0 + 128 + membuf(4) + membuf(6)
                HB3 = membuf(6) 'hoogste byte
            Else
                RecData = 1 + 0 + 128 + membuf(4) + membuf(5)
                HB3 = membuf(5) 'hoogste byte
            End If

            RegelByte = 0
            BytePositon = bytenum
            ' Walks the data. A 5 is skipped and the byte after it taken; the first 128 values go
            ' into datMem at the reported address plus their offset and are added to the checksum,
            ' and the value after them is kept in data0 as the received checksum. The walk also
            ' stops at the last received byte.
            Do Until BytePositon = BytesNow - 1
                If membuf(BytePositon) = 5 Then
                    BytePositon = BytePositon + 1
                Else
                End If
                If RegelByte < 128 Then
                    ' The address in the reply decides where the bytes land, not mloc: a reply for
                    ' &H0280 fills datMem(&H0280) to datMem(&H02FF).
                    datMem(HB3 * &H100 + membuf(4) + RegelByte) = membuf(BytePositon)
                    RegelByte = RegelByte + 1
                    RecData = RecData + membuf(BytePositon)
                Else
                    data0 = membuf(BytePositon)
                    Exit Do
                End If
                BytePositon = BytePositon + 1
            Loop
            RecData = RecData And &HFF
            RecData = -(RecData) And &HFF
            ' On a checksum mismatch the user may ignore it; Yes keeps the stored bytes and moves
            ' on to the next 128-byte block.
            If RecData = data0 Then 'Checksum ok
            Else
                If TaalIndex = 0 Then
                    If MsgBox("Tijdens het controleren van het geheugen op het adres vanaf " + Hex(HB3 * &H100 + membuf(4)) + " is een fout opgetreden." + Chr(13) + "Wilt u de fout negeren en doorgaan?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Firmware update") = MsgBoxResult.Yes Then
                    Else
                        ProgressBar1.Visible = False
                        Return False
                    End If
                ElseIf TaalIndex = 1 Then
                    If MsgBox("During checking the memory from address " + Hex(HB3 * &H100 + membuf(4)) + " an error occurred." + Chr(13) + "Do you wish to ignore this error and continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Firmware update") = MsgBoxResult.Yes Then
                    Else
                        ProgressBar1.Visible = False
                        Return False
                    End If
                End If
            End If
        Next
        lblProcent.Visible = False
        ProgressBar1.Visible = False
        Return True
    End Function

    ''' <summary>
    ''' Runs the user-mode speed handshake of ProgUserMode (a query answered with 0, then &amp;H55
    ''' answered with &amp;HAA, then a zero byte). It then waits 500 ms and sends the read-version
    ''' packet, ignoring the result and leaving the PC port's baud rate unchanged.
    ''' </summary>
    Private Sub cmdReadVersion_Click()
        Dim ByteStatus As Byte

        SendBuf(0) = 0
        If Comm(1, 1, 100, SendBuf) Then
            If Recbuf(0) = 0 Then
                SendBuf(0) = &H55 'Programmeersnelheid 230400
                ByteStatus = Comm(1, 1, 100, SendBuf)

                If Recbuf(0) = &HAA Then
                    SendBuf(0) = 0
                    ByteStatus = Comm(1, 0, 100, SendBuf) 'Baudrate resetten
                    main.Wacht(500)
                    SendBuf(0) = &HF
                    SendBuf(1) = &HF
                    SendBuf(2) = 0
                    SendBuf(3) = 2
                    SendBuf(4) = &HFE
                    SendBuf(5) = 4
                    If Comm(6, 4, 200, SendBuf) Then
                    Else
                    End If
                    main.Wacht(300)
                End If
            End If
        End If
    End Sub

    '************************************************************************************************
    '* Name:    Reset_Bootmode 
    '* Inputs:    
    '* Returns:   	
    '* parameters	                                                                                    
    '* Description: Stuur reset bootmode commando's
    '*              
    '************************************************************************************************
    Private Sub Reset_Bootmode()
        Dim ByteStatus As Byte
        'User-program starten
        SendBuf(0) = &HF
        ' Fixed six-byte packet, also sent at the end of both start sequences; its result is not
        ' checked, and 100 ms are allowed before the next packet.
        SendBuf(1) = &HF
        SendBuf(2) = 0
        SendBuf(3) = 0
        SendBuf(4) = 0
        SendBuf(5) = 4
        ByteStatus = Comm(6, 0, 100, SendBuf) 'Baudrate resetten
        main.Wacht(100) 'Wacht 0.1 sec
    End Sub

    Private Sub cmdSluiten_Click()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sends the same 11-byte packet as the start sequences in ProgUserMode and ProgBootMode, with
    ''' 1 instead of 6 as Comm's second argument, between two 300 ms pauses; the result is ignored.
    ''' </summary>
    Private Sub cmdWriteEE_Click()
        main.Wacht(300) 'Wacht 0.3 sec

        SendBuf(0) = &HF
        SendBuf(1) = &HF
        SendBuf(2) = 5
        SendBuf(3) = 5
        SendBuf(4) = 1
        SendBuf(5) = &HFF
        SendBuf(6) = 0
        SendBuf(7) = 0
        SendBuf(8) = 0
        SendBuf(9) = &HFB
        SendBuf(&HA) = 4
        If Comm(11, 1, 500, SendBuf) Then 'Verzoek kwalificatie met pakketnummer
        End If

        main.Wacht(300) 'Wacht 0.3 sec 
    End Sub

    Private Sub Form_Terminate()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub Form_Unload(ByVal Cancel As Integer)
        If ProgBusy Then
            System.Windows.Forms.Application.DoEvents()
            Cancel = -1
        Else
            'Geen actie nodig
        End If
    End Sub

    ''' <summary>
    ''' Adds one per tick to timCommTeller. ReadMem runs the timer only during its reply wait and
    ''' treats more than 2 ticks without new bytes as the end of the reply.
    ''' </summary>
    Private Sub TimComm_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimComm.Tick
        timCommTeller = timCommTeller + 1
    End Sub
End Class
End Namespace
