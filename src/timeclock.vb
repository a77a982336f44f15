Namespace RenteRa
''' <summary>
''' Clock settings (TSEV1000): the clock data, read afresh as it opens, as rtc shows it.
''' </summary>
Public Class timeclock
    Inherits rtc

    Public Sub New()
        Me.Name = "timeclock"
        Me.Text = "Clock settings"
    End Sub

End Class
End Namespace
