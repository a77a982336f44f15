Namespace RenteRa
Partial Public Class main
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripStatusSoftwareversie_Click(sender As Object, e As EventArgs) Handles ToolStripStatusSoftwareversie.Click
        RequestFirmwareUpdate = True
    End Sub

End Class
End Namespace
