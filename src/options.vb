Namespace RenteRa
Public Class options

End Class
End Namespace
