Namespace RenteRa
Public Class openselection

End Class
End Namespace
