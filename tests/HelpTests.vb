Public Class HelpTests

    ''' <summary>Raises an event (MouseHover, Click) of the control of main named name.</summary>
    Private Shared Sub Raise(p As Program, name As String, onEvent As String)
        ' The controls of main are looked up by reflection as non-public instance properties; a
        ' name that matches none yields Nothing, and GetValue then throws.
        Program.Raise(p.Main.GetType().GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(p.Main), onEvent)
    End Sub

    <Fact>
    Public Sub HoverShowsTheHelpOfItsRow()
        Using p As New Program()
            p.StartDemo("TS16002")
            ' One control of each kind of row: the index its LabelIndexNN has, and the exceptions.
            For Each hover In {"LabelIndex5Text3:5", "TextBoxVoutSet:20", "LabelIndex90Text:111", "LabelIndex91Text:110",
                               "CheckBoxAlternatorProtection:115", "ToolStripStatusConverterType:91", "LabelWarningVout:99"}
                ' Each entry is "control:index", where LabelIndex90Text expects 111 rather than
                ' 90, so the index cannot be read from the name.
                Dim name = hover.Split(":"c)(0), n = CInt(hover.Split(":"c)(1))
                ' The control's name is the assertion's message, so a failure tells which row
                ' showed the wrong help.
                Assert.True(p.Ask(Function()
                                      Raise(p, name, "OnMouseHover")
                                      Return p.Main.TextBoxHelp.Text = p.Main.HelpText(n)
                                  End Function), name)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub EditsKeepTheirValuesButDoNotEnableSendInDemoMode()
        Using p As New Program()
            p.StartDemo("TS16002")
            p.Act(Sub()
                      ' 13,8 is typed with a comma, and the backup check below expects 13.8, so
                      ' the comma is read as a decimal point.
                      p.Main.TextBoxVoutFloat.Text = "13,8"
                      p.Main.TextBoxDelayFloat.Text = "7"
                      p.Main.ComboBoxMode.SelectedIndex = 2
                      p.Main.TextBoxVoutSet.Text = "13.2"
                      p.Main.TextBoxHyst.Text = "0.5"
                  End Sub)
            Assert.Equal(13.8, p.Ask(Function() p.Main.TextBoxVoutFloatBackup))
            Assert.Equal(7.0, p.Ask(Function() p.Main.TextBoxDelayFloatBackup))
            Assert.Equal("13.2", p.Ask(Function() p.Main.MovVout3))
            Assert.False(p.Ask(Function() p.Main.ButtonSendSettings.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub AnEditEnablesSendButLoadingTheSettingsDoesNot()
        Using s As New StandIn("TS16002"), p As New Program()
            p.Connect(s.Port)
            p.WaitFor(Function() p.Main.ButtonReset.Enabled)        'LoadConfig filled the boxes while IgnoreChange
            Assert.False(p.Ask(Function() p.Main.ButtonSendSettings.Enabled))
            p.Act(Sub() p.Main.TextBoxHyst.Text = "0.7")
            Assert.True(p.Ask(Function() p.Main.ButtonSendSettings.Enabled AndAlso p.Main.ButtonRefresh.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub OutputVoltageChangeStartsTheBlinkingWarningAndAClickEndsIt()
        Using p As New Program()
            p.StartDemo("TS16002")
            p.Act(Sub() Raise(p, "LabelWarningVout", "OnClick"))      ' the demo defaults set Vout too
            p.WaitFor(Function() Not p.Main.LabelWarningVout.Visible AndAlso Not p.Main.TimerWarning.Enabled)
            p.Act(Sub() p.Main.TextBoxVoutSet.Text = "14.2")
            ' A visible label in another colour first and then red: seeing both states shows the
            ' warning blinks rather than staying on.
            p.WaitFor(Function() p.Main.LabelWarningVout.Visible AndAlso p.Main.LabelWarningVout.ForeColor <> Drawing.Color.Red)
            p.WaitFor(Function() p.Main.LabelWarningVout.ForeColor = Drawing.Color.Red)
            p.Act(Sub() Raise(p, "LabelWarningVout", "OnClick"))
            p.WaitFor(Function() Not p.Main.LabelWarningVout.Visible AndAlso Not p.Main.TimerWarning.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub MaxCurrentOverTheAdvisedLimitBlinksUntilItIsLowered()
        Using p As New Program()
            p.StartDemo("TS800C2")
            p.Act(Sub()
                      p.Main.TextBoxVoutSet.Text = "24"
                      p.Main.TextBoxOnderspanning.Text = "22"
                      ' Queued with BeginInvoke so the warning box it opens is left to the Answer
                      ' that follows.
                      p.Main.BeginInvoke(Sub() p.Main.TextBoxMaxStroom.Text = "30")   ' limit 28: a warning MsgBox
                  End Sub)
            p.Answer("OK")
            ' Not red and then red shows the box blinks while 30 stays above the limit.
            p.WaitFor(Function() p.Main.TextBoxMaxStroom.BackColor <> Drawing.Color.Red)
            p.WaitFor(Function() p.Main.TextBoxMaxStroom.BackColor = Drawing.Color.Red)
            p.Act(Sub() p.Main.TextBoxMaxStroom.Text = "20")
            p.WaitFor(Function() Not p.Main.TimerImax.Enabled)
            ' Once the value is lowered, the blink timer stops and the box takes the same colour
            ' as TextBoxMaxInStroom, the reference for the normal look.
            Assert.Equal(p.Ask(Function() p.Main.TextBoxMaxInStroom.BackColor), p.Ask(Function() p.Main.TextBoxMaxStroom.BackColor))
        End Using
    End Sub

End Class
