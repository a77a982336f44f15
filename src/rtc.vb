Namespace RenteRa
Public Class rtc

    ''' <summary>
    ''' Reads the clock data afresh (LoadClockData) and shows its bytes as they came.
    ''' </summary>
    Private Sub rtc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        main.LoadClockData()
        Dim s As String = ""
        For i As Integer = 0 To 24
            s = s & Format(i) & ": " & Format(Clockbuf(i)) & vbCrLf
        Next
        TextBoxClock.Text = s
    End Sub

End Class
End Namespace
