''' <summary>
''' Tests the main form in demo mode. Each test starts a Program, picks a converter type in the
''' connect dialog, then works the toolbar and its dialogs. Covered are applying a default set,
''' cancelling an open, saving and reopening a settings file, leaving demo mode, showing the mode
''' panel, and reading clock data. Where a result arrives only after a click, the test waits for the
''' expected form state instead of asserting at once.
''' </summary>
Public Class SettingsTests

    ''' <summary>Confirms path in the program's file dialog (Mono shows it as a form of its own).</summary>
    ''' <summary>Opens the selection dialog from the Open button and runs action on it.</summary>
    Private Shared Sub OpenSelection(p As Program, action As Action(Of RenteRa.openselection))
        p.Act(Sub() p.Main.OpenToolStripButton.PerformClick())
        p.OnDialog(action)
    End Sub

    ''' <summary>
    ''' Each row pairs a radio button number with the VoutSet and undervoltage the chosen set should
    ''' give; choice 2, for example, expects 28.8 and 22.6.
    ''' </summary>
    <Theory>
    <InlineData(1, "14.4", "12.2")>
    <InlineData(2, "28.8", "22.6")>
    <InlineData(4, "28.8", "12.2")>
    <InlineData(5, "14.4", "22.6")>
    Public Sub OpenSelectionAppliesTheChosenDefaultSet(choice As Integer, vout As String, undervoltage As String)
        Using p As New Program()
            p.StartDemo("TS16002")
            p.Act(Sub()
                      ' No row expects these values, so the wait below passes only once a set has
                      ' been applied.
                      p.Main.TextBoxVoutSet.Text = "20"
                      p.Main.TextBoxOnderspanning.Text = "11"
                  End Sub)
            OpenSelection(p, Sub(f)
                                 ' The radio button is looked up by name, so choice 1 selects
                                 ' RadioButton1.
                                 CType(f.Controls("RadioButton" & choice), RadioButton).Checked = True
                                 f.ButtonOK.PerformClick()
                             End Sub)
            p.WaitFor(Function() p.Main.TextBoxVoutSet.Text = vout AndAlso p.Main.TextBoxOnderspanning.Text = undervoltage)
        End Using
    End Sub

    <Fact>
    Public Sub CancelledOpenChangesNothing()
        Using p As New Program()
            p.StartDemo("TS16002")
            p.Act(Sub() p.Main.TextBoxVoutSet.Text = "20")
            OpenSelection(p, Sub(f)
                                 f.RadioButton4.Checked = True
                                 f.ButtonCancel.PerformClick()
                             End Sub)
            ' The dialog must be closed before the checks, so a late change from it cannot slip in
            ' after them.
            p.WaitFor(Function() p.FindForm(Of RenteRa.openselection)() Is Nothing)
            Assert.Equal("20", p.Ask(Function() p.Main.TextBoxVoutSet.Text))
            ' OpenSelect must stay 0 after the cancel, even though RadioButton4 was checked first.
            Assert.Equal(0, p.Ask(Function() RenteRa.OpenSelect))
        End Using
    End Sub

    <Fact>
    Public Sub SavedSettingsFileOpensToTheSameValues()
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "tsconfig-" & Guid.NewGuid().ToString("N") & ".txt")
        Using p As New Program()
            p.StartDemo("TS16002")
            p.Act(Sub()
                      p.Main.TextBoxVoutSet.Text = "13.9"
                      p.Main.TextBoxVoutFloat.Text = "13.1"
                      p.Main.CheckBoxNoise.Checked = True
                      p.Main.SaveToolStripButton.PerformClick()
                  End Sub)
            ' ChooseFile fills in the file dialog that the Save click opened.
            p.ChooseFile(file)
            p.WaitFor(Function() IO.File.Exists(file) AndAlso p.Main.SaveToolStripButton.Enabled)
            p.Act(Sub()
                      p.Main.TextBoxVoutSet.Text = "20"
                      p.Main.TextBoxVoutFloat.Text = "12"
                      p.Main.CheckBoxNoise.Checked = False
                  End Sub)
            OpenSelection(p, Sub(f)
                                 ' Choice 3 leads to a second file dialog, in which the saved file
                                 ' is chosen.
                                 f.RadioButton3.Checked = True
                                 f.ButtonOK.PerformClick()
                             End Sub)
            p.ChooseFile(file)
            p.WaitFor(Function() p.Main.TextBoxVoutSet.Text = "13.9" AndAlso p.Main.TextBoxVoutFloat.Text = "13.1" AndAlso p.Main.CheckBoxNoise.Checked)
        End Using
        ' This runs after Using ends, so the program has been closed before the file is removed.
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub ExitDemoModeShowsTheConnectDialogAgain()
        Using p As New Program()
            p.StartDemo("TS16002")
            p.Act(Sub() p.Main.ButtonExitDemoMode.PerformClick())
            ' The action is empty: the test passes once the connect dialog is visible again.
            p.OnDialog(Of RenteRa.connect)(Sub(c) Return)                 'monitor() starts again
        End Using
    End Sub

    <Fact>
    Public Sub ConverterTypeShowsTheModePanel()
        Using p As New Program()
            p.StartDemo("TS16002")
            p.Act(Sub() p.Main.ToolStripStatusConverterType.PerformClick())
            Assert.True(p.Ask(Function() p.Main.PanelMode.Visible))
        End Using
    End Sub

    <Fact>
    Public Sub ClockSettingsShowTheClockDataReadAsItOpens()
        Using p As New Program()
            p.StartDemo("TSEV1000")
            p.Act(Sub()
                      ' Clearing Clockbuf first means the lines counted below come from data read
                      ' as the dialog opens, not from an earlier buffer.
                      RenteRa.Clockbuf = Nothing
                      p.Main.ButtonTimeClock.PerformClick()
                  End Sub)
            p.OnDialog(Of RenteRa.timeclock)(Sub(f) Return)
            ' Only non-empty lines are counted, and there must be exactly 25.
            p.WaitFor(Function() p.FindForm(Of RenteRa.timeclock)().TextBoxClock.Lines.Count(Function(l) l <> "") = 25)
        End Using
    End Sub

End Class
