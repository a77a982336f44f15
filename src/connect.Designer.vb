Namespace RenteRa
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class connect
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.LabelPort = New System.Windows.Forms.Label()
        Me.ComboBoxPort = New System.Windows.Forms.ComboBox()
        Me.RadioButtonCOMauto = New System.Windows.Forms.RadioButton()
        Me.RadioButtonCOMmanual = New System.Windows.Forms.RadioButton()
        Me.ButtonConnect = New System.Windows.Forms.Button()
        Me.LabelType = New System.Windows.Forms.Label()
        Me.ComboBoxType = New System.Windows.Forms.ComboBox()
        Me.ButtonDemo = New System.Windows.Forms.Button()
        Me.ButtonBootMode = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.LabelPort.Location = New System.Drawing.Point(12, 15)
        Me.LabelPort.Size = New System.Drawing.Size(80, 20)
        Me.LabelPort.Text = "Serial port:"
        Me.ComboBoxPort.Location = New System.Drawing.Point(100, 12)
        Me.ComboBoxPort.Name = "ComboBoxPort"
        Me.ComboBoxPort.Size = New System.Drawing.Size(180, 21)
        Me.RadioButtonCOMauto.Checked = True
        Me.RadioButtonCOMauto.Location = New System.Drawing.Point(100, 40)
        Me.RadioButtonCOMauto.Name = "RadioButtonCOMauto"
        Me.RadioButtonCOMauto.Size = New System.Drawing.Size(90, 20)
        Me.RadioButtonCOMauto.Text = "Automatic"
        Me.RadioButtonCOMmanual.Location = New System.Drawing.Point(190, 40)
        Me.RadioButtonCOMmanual.Name = "RadioButtonCOMmanual"
        Me.RadioButtonCOMmanual.Size = New System.Drawing.Size(90, 20)
        Me.RadioButtonCOMmanual.Text = "Manual"
        Me.ButtonConnect.Location = New System.Drawing.Point(290, 11)
        Me.ButtonConnect.Name = "ButtonConnect"
        Me.ButtonConnect.Size = New System.Drawing.Size(110, 23)
        Me.ButtonConnect.Text = "Connect"
        Me.LabelType.Location = New System.Drawing.Point(12, 80)
        Me.LabelType.Size = New System.Drawing.Size(88, 20)
        Me.LabelType.Text = "Converter type:"
        Me.ComboBoxType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxType.Items.AddRange(New Object() {"TS1600", "TS16002", "TS800C", "TS800C2", "TS800C3", "TSEV1000", "TS400", "TS4002"})
        Me.ComboBoxType.Location = New System.Drawing.Point(100, 77)
        Me.ComboBoxType.Name = "ComboBoxType"
        Me.ComboBoxType.Size = New System.Drawing.Size(180, 21)
        Me.ButtonDemo.Location = New System.Drawing.Point(290, 76)
        Me.ButtonDemo.Name = "ButtonDemo"
        Me.ButtonDemo.Size = New System.Drawing.Size(110, 23)
        Me.ButtonDemo.Text = "Demo mode"
        Me.ButtonBootMode.Location = New System.Drawing.Point(290, 105)
        Me.ButtonBootMode.Name = "ButtonBootMode"
        Me.ButtonBootMode.Size = New System.Drawing.Size(110, 23)
        Me.ButtonBootMode.Text = "Boot mode update"
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(290, 140)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(110, 23)
        Me.ButtonCancel.Text = "Close"
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(412, 175)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LabelPort, Me.ComboBoxPort, Me.RadioButtonCOMauto, Me.RadioButtonCOMmanual, Me.ButtonConnect, Me.LabelType, Me.ComboBoxType, Me.ButtonDemo, Me.ButtonBootMode, Me.ButtonCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "connect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Connect"
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents LabelPort As System.Windows.Forms.Label
    Friend WithEvents ComboBoxPort As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButtonCOMauto As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonCOMmanual As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonConnect As System.Windows.Forms.Button
    Friend WithEvents LabelType As System.Windows.Forms.Label
    Friend WithEvents ComboBoxType As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonDemo As System.Windows.Forms.Button
    Friend WithEvents ButtonBootMode As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
End Namespace
