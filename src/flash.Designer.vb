Namespace RenteRa
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class flash
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(flash))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.lblProcent = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtT = New System.Windows.Forms.TextBox()
        Me.cmdSluiten = New System.Windows.Forms.Button()
        Me.chkVer = New System.Windows.Forms.CheckBox()
        Me.cmdProg = New System.Windows.Forms.Button()
        Me.TimComm = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.LabelWarning1 = New System.Windows.Forms.Label()
        Me.LabelWarning2 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgressBar1, Me.lblProcent})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 232)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(431, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 14
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.AutoSize = False
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(220, 16)
        Me.ProgressBar1.Visible = False
        '
        'lblProcent
        '
        Me.lblProcent.AutoSize = False
        Me.lblProcent.Name = "lblProcent"
        Me.lblProcent.Size = New System.Drawing.Size(60, 17)
        Me.lblProcent.Visible = False
        '
        'txtT
        '
        Me.txtT.BackColor = System.Drawing.SystemColors.Window
        Me.txtT.Location = New System.Drawing.Point(16, 12)
        Me.txtT.Multiline = True
        Me.txtT.Name = "txtT"
        Me.txtT.ReadOnly = True
        Me.txtT.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtT.Size = New System.Drawing.Size(395, 112)
        Me.txtT.TabIndex = 13
        '
        'cmdSluiten
        '
        Me.cmdSluiten.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSluiten.Location = New System.Drawing.Point(339, 200)
        Me.cmdSluiten.Name = "cmdSluiten"
        Me.cmdSluiten.Size = New System.Drawing.Size(72, 24)
        Me.cmdSluiten.TabIndex = 12
        Me.cmdSluiten.Text = "&Close"
        Me.cmdSluiten.UseVisualStyleBackColor = True
        '
        'chkVer
        '
        Me.chkVer.AutoSize = True
        Me.chkVer.Location = New System.Drawing.Point(16, 177)
        Me.chkVer.Name = "chkVer"
        Me.chkVer.Size = New System.Drawing.Size(137, 17)
        Me.chkVer.TabIndex = 11
        Me.chkVer.Text = "Verify programmed data"
        Me.chkVer.UseVisualStyleBackColor = True
        '
        'cmdProg
        '
        Me.cmdProg.Location = New System.Drawing.Point(16, 200)
        Me.cmdProg.Name = "cmdProg"
        Me.cmdProg.Size = New System.Drawing.Size(141, 24)
        Me.cmdProg.TabIndex = 10
        Me.cmdProg.Text = "&Select firmware version..."
        Me.cmdProg.UseVisualStyleBackColor = True
        '
        'TimComm
        '
        Me.TimComm.Interval = 1
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'LabelWarning1
        '
        Me.LabelWarning1.AutoSize = True
        Me.LabelWarning1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelWarning1.ForeColor = System.Drawing.Color.Red
        Me.LabelWarning1.Location = New System.Drawing.Point(13, 132)
        Me.LabelWarning1.Name = "LabelWarning1"
        Me.LabelWarning1.Size = New System.Drawing.Size(402, 13)
        Me.LabelWarning1.TabIndex = 15
        Me.LabelWarning1.Text = "Please make sure that during programming the input voltage is stable."
        Me.LabelWarning1.Visible = False
        '
        'LabelWarning2
        '
        Me.LabelWarning2.AutoSize = True
        Me.LabelWarning2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelWarning2.ForeColor = System.Drawing.Color.Red
        Me.LabelWarning2.Location = New System.Drawing.Point(13, 149)
        Me.LabelWarning2.Name = "LabelWarning2"
        Me.LabelWarning2.Size = New System.Drawing.Size(263, 13)
        Me.LabelWarning2.TabIndex = 16
        Me.LabelWarning2.Text = "And do not interrupt the programming proces."
        Me.LabelWarning2.Visible = False
        '
        'flash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSluiten
        Me.ClientSize = New System.Drawing.Size(431, 254)
        Me.Controls.Add(Me.LabelWarning2)
        Me.Controls.Add(Me.LabelWarning1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.txtT)
        Me.Controls.Add(Me.cmdSluiten)
        Me.Controls.Add(Me.chkVer)
        Me.Controls.Add(Me.cmdProg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "flash"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Firmware update"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents lblProcent As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtT As System.Windows.Forms.TextBox
    Friend WithEvents cmdSluiten As System.Windows.Forms.Button
    Friend WithEvents chkVer As System.Windows.Forms.CheckBox
    Friend WithEvents cmdProg As System.Windows.Forms.Button
    Friend WithEvents TimComm As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents LabelWarning1 As Label
    Friend WithEvents LabelWarning2 As Label
End Class
End Namespace
