Namespace RenteRa
Partial Public Class main
    Inherits System.Windows.Forms.Form

    Sub LoadClockData()
        Dim i As Byte

        ' Holds 26 bytes (indices 0 to 25); only 0 to 24 get filled.
        Clockbuf = New Byte(25) {}
        ' This waits 200 ms for 25 bytes. On a failed or short reply, Clockbuf keeps the zeros of
        ' the fresh array and the earlier clock data is lost.
        If CommS(5, 25, 200, Chr(ModelAddress) & Chr(19) & Chr(0) & Chr(&H20) & Chr(&H19)) Then
            For i = 0 To 24
                Clockbuf(i) = Recbuf(i)
            Next
        Else

        End If


    End Sub


End Class
End Namespace
