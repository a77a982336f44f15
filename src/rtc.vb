Namespace RenteRa
Public Class rtc

End Class
End Namespace
