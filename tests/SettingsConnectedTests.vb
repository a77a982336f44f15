Public Class SettingsConnectedTests

    ''' <summary>Connects to the stand-in s and waits until LoadConfig is done.</summary>
    Private Shared Function Connect(s As StandIn) As Program
        Dim p As New Program()
        p.Connect(s.Port)
        ' The program has finished loading the converter's settings once Reset is enabled, and
        ' every test reads values only after that.
        p.WaitFor(Function() p.Main.ButtonReset.Enabled)
        Return p
    End Function

    Private Shared Function Values(p As Program) As String()
        ' The order matches SetValues, so the two helpers' arrays line up index by index.
        Return p.Ask(Function() {p.Main.TextBoxVoutSet.Text, p.Main.TextBoxMaxStroom.Text, p.Main.TextBoxBatteryFullyChargedVoltage.Text,
                                 p.Main.TextBoxVoutFloat.Text, p.Main.TextBoxIoutFloat.Text, p.Main.TextBoxDelayFloat.Text})
    End Function

    Private Shared Sub SetValues(p As Program, v As String())
        p.Act(Sub()
                  p.Main.TextBoxVoutSet.Text = v(0)
                  p.Main.TextBoxMaxStroom.Text = v(1)
                  p.Main.TextBoxBatteryFullyChargedVoltage.Text = v(2)
                  p.Main.TextBoxVoutFloat.Text = v(3)
                  p.Main.TextBoxIoutFloat.Text = v(4)
                  p.Main.TextBoxDelayFloat.Text = v(5)
              End Sub)
    End Sub

    ''' <summary>Clicks Send settings and waits until monitor() has sent them and reloaded.</summary>
    Private Shared Sub Send(p As Program)
        ' The test fails here if the button is disabled, rather than clicking nothing and timing
        ' out in the wait below.
        Assert.True(p.Ask(Function() p.Main.ButtonSendSettings.Enabled))
        p.Act(Sub() p.Main.ButtonSendSettings.PerformClick())
        ' The cycle is finished only when all three hold: the send request is cleared, BlockClose
        ' is dropped and Reset is enabled again. The 60 seconds leaves room for writes that must
        ' be retried.
        p.WaitFor(Function() Not p.Main.RequestSendSettings AndAlso Not RenteRa.BlockClose AndAlso p.Main.ButtonReset.Enabled, 60)
    End Sub

    ''' <summary>Clicks c as the user does (a Label has no PerformClick); a dialog it opens may stay open.</summary>
    Private Shared Sub ClickOn(p As Program, c As Control)
        ' BeginInvoke queues the click so that Act returns at once. If the click ran inside Act, a
        ' modal dialog it opened would hold Invoke, and so the test, until the dialog closed.
        p.Act(Sub() c.BeginInvoke(Sub() Program.Raise(c, "OnClick")))
    End Sub

    <Theory>
    <InlineData("TS16002")>
    <InlineData("TS800C")>
    Public Sub SendThenRefreshGivesBackTheSentSettings(converterType As String)
        Dim sent = {"13.8", "30", "13.90", "13.20", "7", "45"}
        Using s As New StandIn(converterType), p = Connect(s)
            SetValues(p, sent)
            s.Send("fail 2 2")                                     'the first try loses its first two writes
            Send(p)
            ' Overwriting the form with different values means only a real reload from the
            ' converter can bring 13.8 back.
            SetValues(p, {"12", "20", "12", "12", "2", "10"})
            p.Act(Sub() p.Main.ButtonRefresh.PerformClick())
            ' The test waits on VoutSet alone, and the other fields are compared once it shows the
            ' sent value.
            p.WaitFor(Function() p.Main.TextBoxVoutSet.Text = "13.8")
            Dim n = If(converterType = "TS800C", 2, 6)             'TS800C has no float settings
            ' For TS800C, n = 2 compares only VoutSet and MaxStroom ("13.8", "30"); for TS16002
            ' all six are compared.
            Assert.Equal(sent.Take(n), Values(p).Take(n))
        End Using
    End Sub

    <Fact>
    Public Sub ResetReloadsTheSettingsOfTheConverter()
        Using s As New StandIn("TS16002"), p = Connect(s)
            p.Act(Sub()
                      p.Main.TextBoxVoutSet.Text = "12"
                      p.Main.ButtonReset.PerformClick()
                  End Sub)
            ' The wait also requires BlockClose to be dropped, so the reset has finished before
            ' Dispose closes the program.
            p.WaitFor(Function() p.Main.TextBoxVoutSet.Text = "14.4" AndAlso Not RenteRa.BlockClose)
        End Using
    End Sub

    <Fact>
    Public Sub MultipleOutputVoltagesChoiceIsSent()
        Using s As New StandIn("TS16002"), p = Connect(s)
            ' m keeps the dialog after OK closes it, so its checkbox can still be read at the end.
            Dim m As RenteRa.mov = Nothing
            ClickOn(p, p.Main.LabelIndex20Text)
            p.OnDialog(Of RenteRa.mov)(Sub(f)
                                           m = f
                                           f.CheckBoxMOV.Checked = True
                                           f.ButtonOK.PerformClick()
                                       End Sub)
            ' Both conditions show that the multiple-voltage choice took effect before anything is
            ' sent: the mode box appears and float voltage is disabled.
            p.WaitFor(Function() p.Main.ComboBoxMode.Visible AndAlso Not p.Main.TextBoxVoutFloat.Enabled)
            Send(p)
            ' After the send and reload, both the dialog's checkbox and the visible mode box must
            ' still show the choice.
            Assert.True(p.Ask(Function() m.CheckBoxMOV.Checked AndAlso p.Main.ComboBoxMode.Visible))
        End Using
    End Sub

    <Fact>
    Public Sub ClickingTheOutputCurrentTurnsTheStageCurrentsOnAndOff()
        Using s As New StandIn("TS16002"), p = Connect(s)
            ClickOn(p, p.Main.LabelIuit)
            p.WaitFor(Function() p.Main.LabelIuitHover.Visible)
            ' A second click on the same label must hide the hover label that the first click
            ' showed.
            ClickOn(p, p.Main.LabelIuit)
            p.WaitFor(Function() Not p.Main.LabelIuitHover.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub HelpOptionShowsOrHidesTheHelpAndIsKept()
        Using s As New StandIn("TS16002"), p = Connect(s)
            p.Act(Sub() p.Main.OptionsToolStripButton.PerformClick())
            ' The dialog is left open with no OK. Unchecking alone must hide the help and store
            ' "0" under TSConfig/options/help, as the next line checks.
            p.OnDialog(Of RenteRa.options)(Sub(f) f.CheckBoxHelp.Checked = False)
            Assert.Equal({"False", "0"}, p.Ask(Function() {p.Main.TextBoxHelp.Visible.ToString(), GetSetting("TSConfig", "options", "help")}))
            ' OnDialog finds the same options dialog that is still open from the first step.
            p.OnDialog(Of RenteRa.options)(Sub(f)
                                               f.CheckBoxHelp.Checked = True
                                               f.ButtonOK.PerformClick()
                                           End Sub)
            Assert.Equal({"True", "1"}, p.Ask(Function() {p.Main.TextBoxHelp.Visible.ToString(), GetSetting("TSConfig", "options", "help")}))
        End Using
    End Sub

End Class
