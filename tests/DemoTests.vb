''' <summary>
''' Starts the program in demo mode for TS16002, with no converter, and checks its status label and
''' default output voltage.
''' </summary>
Public Class DemoTests

    <Fact>
    Public Sub DemoModeShowsTheDefaultsOfTheChosenType()
        Using p As New Program()
            p.StartDemo("TS16002")
            Assert.Equal("14.4", p.Ask(Function() p.Main.TextBoxVoutSet.Text))
            Assert.Equal("Demo mode TS16002", p.Ask(Function() p.Main.ToolStripStatusConverterType.Text))
        End Using
    End Sub

End Class
