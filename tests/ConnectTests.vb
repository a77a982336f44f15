Public Class ConnectTests

    <Theory>
    <InlineData("TS16002", "ts162v13 (24-01-15)")>
    <InlineData("TS800C", "tsc08v15")>
    Public Sub ConnectReadsTheTypeAndTheSettingsOfTheConverter(converterType As String, firmware As String)
        Using s As New StandIn(converterType), p As New Program()
            p.Connect(s.Port)
            p.WaitFor(Function() p.Main.ButtonReset.Enabled)        'LoadConfig is done
            Assert.Equal({s.Port, converterType, firmware, "device serial number: 12345"},
                         p.Ask(Function() {p.Main.ToolStripStatusLabelCOMpoort.Text, p.Main.ToolStripStatusConverterType.Text,
                                           p.Main.ToolStripStatusSoftwareversie.Text, p.Main.ToolStripStatusSerienummer.Text}))
            ' The 14.4 comes from the factory word 2640: 28.8 − (2640 − 336) × 0.00625 = 14.4.
            Assert.Equal({"14.4", "40", "12.0", "13.2"},
                         p.Ask(Function() {p.Main.TextBoxVoutSet.Text, p.Main.TextBoxMaxStroom.Text, p.Main.TextBoxOnderspanning.Text, p.Main.TextBoxLEDGroen.Text}))
        End Using
    End Sub

    <Fact>
    Public Sub MonitorShowsWhatTheConverterMeasures()
        Using s As New StandIn("TS16002"), p As New Program()
            p.Connect(s.Port)
            p.WaitFor(Function() p.Main.LabelSpanningUIT.Text = "14.40" And p.Main.LabelSpanningIN.Text = "12.8")
            s.Send("vin 11.5")                                      'below the 12.0 V undervoltage: output off
            ' Measure reports output voltage 0 while Vin is below the undervoltage setting.
            p.WaitFor(Function() p.Main.LabelSpanningUIT.Text = "0.00" And p.Main.LabelSpanningIN.Text = "11.5")
        End Using
    End Sub

    <Fact>
    Public Sub APortWithoutConverterLeavesTheDialogOpen()
        Using p As New Program()
            p.Connect("/dev/ptmx")                                  'a new pseudo-terminal: no one answers
            p.Answer("OK")
            ' ButtonConnect_Click sets Connected True only when a firmware prefix matches, so here
            ' it stays False.
            Assert.False(p.Ask(Function() RenteRa.Connected))
            ' Without a match no DialogResult is set, so the form stays shown.
            Assert.True(p.Ask(Function() p.FindForm(Of RenteRa.connect)().Visible))
        End Using
    End Sub

End Class
