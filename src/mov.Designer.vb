Namespace RenteRa
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class mov
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.CheckBoxMOV = New System.Windows.Forms.CheckBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.CheckBoxMOV.Location = New System.Drawing.Point(12, 12)
        Me.CheckBoxMOV.Name = "CheckBoxMOV"
        Me.CheckBoxMOV.Size = New System.Drawing.Size(250, 20)
        Me.CheckBoxMOV.Text = "Multiple output voltages"
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Location = New System.Drawing.Point(187, 45)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.Text = "OK"
        Me.AcceptButton = Me.ButtonOK
        Me.ClientSize = New System.Drawing.Size(274, 80)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.CheckBoxMOV, Me.ButtonOK})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "mov"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Multiple output voltages"
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents CheckBoxMOV As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
End Class
End Namespace
