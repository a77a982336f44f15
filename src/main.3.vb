Namespace RenteRa
Partial Public Class main
    Inherits System.Windows.Forms.Form

End Class
End Namespace
