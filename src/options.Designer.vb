Namespace RenteRa
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class options
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.CheckBoxHelp = New System.Windows.Forms.CheckBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.CheckBoxHelp.Location = New System.Drawing.Point(12, 12)
        Me.CheckBoxHelp.Name = "CheckBoxHelp"
        Me.CheckBoxHelp.Size = New System.Drawing.Size(200, 20)
        Me.CheckBoxHelp.Text = "Show help"
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Location = New System.Drawing.Point(137, 45)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.Text = "OK"
        Me.AcceptButton = Me.ButtonOK
        Me.ClientSize = New System.Drawing.Size(224, 80)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.CheckBoxHelp, Me.ButtonOK})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "options"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents CheckBoxHelp As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
End Class
End Namespace
