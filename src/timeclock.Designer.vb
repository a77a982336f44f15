Namespace RenteRa
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class timeclock
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TextBoxClock = New System.Windows.Forms.TextBox()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.TextBoxClock.Location = New System.Drawing.Point(12, 12)
        Me.TextBoxClock.Multiline = True
        Me.TextBoxClock.Name = "TextBoxClock"
        Me.TextBoxClock.ReadOnly = True
        Me.TextBoxClock.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxClock.Size = New System.Drawing.Size(300, 200)
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.Location = New System.Drawing.Point(237, 220)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.Text = "Close"
        Me.CancelButton = Me.ButtonClose
        Me.ClientSize = New System.Drawing.Size(324, 255)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TextBoxClock, Me.ButtonClose})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "timeclock"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Clock settings"
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents TextBoxClock As System.Windows.Forms.TextBox
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
End Class
End Namespace
