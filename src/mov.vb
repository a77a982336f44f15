Namespace RenteRa
''' <summary>
''' Declares no members or handlers of its own in this file.
''' </summary>
Public Class mov

End Class
End Namespace
