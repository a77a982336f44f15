Namespace RenteRa
Public Class timeclock

End Class
End Namespace
