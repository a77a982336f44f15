Public Class FlashTests
    Implements IDisposable

    ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "tsconfig-flash-" & Guid.NewGuid().ToString("N"))
    ReadOnly MemoryFile As String = IO.Path.Combine(Folder, "memory")

    Public Sub New()
        IO.Directory.CreateDirectory(Folder)
        SaveSetting("TSConfig", "Path", "Software_Last", Folder)    'the file dialog opens where the last firmware file was
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.Directory.Delete(Folder, True)
    End Sub

    <Fact>
    Public Sub UserModeRefusesAFileOfAnotherTypeThenProgramsAndVerifies()
        Using s As New StandIn("TS16002", "--memory=" & MemoryFile), p As New Program()
            p.Connect(s.Port)
            p.WaitFor(Function() p.Main.ButtonReset.Enabled)        'LoadConfig is done
            p.Act(Sub() p.Main.ToolStripStatusSoftwareversie.PerformClick())
            p.OnDialog(Of RenteRa.flash)(Sub(f) f.chkVer.Checked = True)
            Dim flash = p.FindForm(Of RenteRa.flash)()
            p.Act(Sub() flash.BeginInvoke(Sub() flash.cmdProg.PerformClick()))
            p.ChooseFile(HexFile("tsc83v12"))
            p.Answer("OK")                                         'tsc83v12 is not compatible with TS16002
            p.WaitFor(Function() flash.txtT.Text = "Select a new firmware version...")
            p.Act(Sub() flash.BeginInvoke(Sub() flash.cmdProg.PerformClick()))
            p.ChooseFile(HexFile("ts162v15", ":10020000000102030405060708090A0B0C0D0E0F77"))
            p.Answer("OK")                                         'the checksum of line 1 is not correct
            p.Answer("OK")                                         'Loading of ts162v15 failed
            p.WaitFor(Function() flash.txtT.Text.StartsWith("Select a new firmware version"))
            Assert.Equal(Enumerable.Repeat(CByte(&HFF), 16), Memory(&H200, 16))
            p.Act(Sub() flash.BeginInvoke(Sub() flash.cmdProg.PerformClick()))
            p.ChooseFile(HexFile("ts162v14"))
            p.Act(Sub() p.Main.ButtonReset.Enabled = False)         'LoadConfig enables it when it read the converter again
            s.Send("fail 2")                                       'the first write is stored wrongly
            p.Answer("Yes")                                        'Start programming ts162v14 ?
            p.Answer("Yes")                                        'Check error: erase, program and check again?
            p.WaitFor(Function() Not flash.Visible AndAlso p.Main.ButtonReset.Enabled, 60)
            Assert.Equal(Program16, Memory(&H1F0, 48))
            p.Act(Sub() p.Main.ToolStripStatusSoftwareversie.PerformClick())
            p.OnDialog(Of RenteRa.flash)(Sub(f) f.chkVer.Checked = True)
            flash = p.FindForm(Of RenteRa.flash)()                 'a new one
            p.Act(Sub() flash.BeginInvoke(Sub() flash.cmdProg.PerformClick()))
            p.ChooseFile(HexFile("ts162v14"))
            s.Send("fail 1")                                       'the read-back gets no answer
            p.Answer("Yes")                                        'Start programming ts162v14 ?
            p.Answer("No")                                         'No data received: ignore and continue?
            p.Answer("OK")                                         'There were errors during programming.
            p.Answer("OK")                                         'Error during configuration load (the converter waits in its bootloader)
        End Using
    End Sub

    <Fact>
    Public Sub BootModeProgramsTheFileForTheTypeChosenByHand()
        Using s As New StandIn("TS16002", "--boot --memory=" & MemoryFile), p As New Program()
            s.Send("fail 0 2")                                     'the bootloader answers two version requests wrongly
            BootMode(p, s, HexFile("ts162v14"))
            p.Answer("OK")                                         'Bootloader doesn't respond (read version).
            s.Send("fail 1 2")                                     'two read-backs get no answer
            Dim flash = BootMode(p, s, HexFile("ts162v14"))
            p.Answer("No")                                         'No data received: ignore and continue?
            p.WaitFor(Function() flash.txtT.Text = "Errors during programming.")
            s.Send("fail 1 0")
            flash = BootMode(p, s, HexFile("ts162v13", ":10010000000102030405060708090A0B0C0D0E0F77"))  'nothing above the bootloader
            p.WaitFor(Function() flash.txtT.Text = "Errors during programming.")
            s.Send("fail 2")                                       'the first write is stored wrongly
            BootMode(p, s, HexFile("ts162v14"))
            p.Answer("Yes")                                        'Check error: erase, program and check again?
            p.WaitFor(Function() p.FindForm(Of RenteRa.flash)() Is Nothing AndAlso p.FindForm(Of RenteRa.connect)() IsNot Nothing AndAlso p.FindForm(Of RenteRa.connect)().Visible, 60)
            Assert.Equal(Program16, Memory(&H1F0, 48))
            Assert.Equal("", p.Ask(Function() p.Main.ConnectMode))     'the next choice is not boot mode again
        End Using
    End Sub

    ''' <summary>Boot mode for TS16002 from the connect dialog: programs file with verify once asked.</summary>
    Function BootMode(p As Program, s As StandIn, file As String) As RenteRa.flash
        p.OnDialog(Of RenteRa.connect)(Sub(c)
                                           c.ComboBoxPort.Text = s.Port
                                           c.ComboBoxType.Text = "TS16002"
                                           c.ButtonBootMode.PerformClick()
                                       End Sub)
        p.WaitFor(Function() p.FindForm(Of RenteRa.flash)() IsNot Nothing)
        Dim flash = p.FindForm(Of RenteRa.flash)()
        p.Act(Sub() flash.chkVer.Checked = True)
        p.ChooseFile(file)
        p.Answer("Yes")                                            'Start programming ...?
        Return flash
    End Function

    'What the memory holds at 01F0..021F after the file of HexFile is programmed: its 16 bytes at 0200
    ReadOnly Program16 As Byte() = Enumerable.Repeat(CByte(&HFF), 16).Concat(Enumerable.Range(0, 16).Select(Function(i) CByte(i))).Concat(Enumerable.Repeat(CByte(&HFF), 16)).ToArray()

    ''' <summary>A minimal HEX file (00..0F at 0200), or one of record, as Folder/name.hex.</summary>
    Function HexFile(name As String, Optional record As String = ":10020000000102030405060708090A0B0C0D0E0F76") As String
        Dim file = IO.Path.Combine(Folder, name & ".hex")
        IO.File.WriteAllText(file, record & vbCrLf & ":00000001FF" & vbCrLf)
        Return file
    End Function

    ''' <summary>The stand-in's program memory from address a, n bytes.</summary>
    Function Memory(a As Integer, n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Using f As New IO.FileStream(MemoryFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
            f.Seek(a, IO.SeekOrigin.Begin)
            f.Read(b, 0, n)
        End Using
        Return b
    End Function

End Class
