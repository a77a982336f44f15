Namespace RenteRa
Partial Class main
    Inherits System.Windows.Forms.Form

    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabelCOMpoort As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusConnect As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusConverterType As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusSoftwareversie As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusSerienummer As ToolStripStatusLabel
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents OpenToolStripButton As ToolStripButton
    Friend WithEvents SaveToolStripButton As ToolStripButton
    Friend WithEvents OptionsToolStripButton As ToolStripButton
    Friend WithEvents GroupBoxHelp As GroupBox
    Friend WithEvents TextBoxHelp As TextBox
    Friend WithEvents GroupBoxSettings As GroupBox
    Friend WithEvents CheckBoxIndicatorFlash As CheckBox
    Friend WithEvents LabelTempTS1600max As Label
    Friend WithEvents LabelTempTS1600eenheid As Label
    Friend WithEvents CheckBoxTempControl As CheckBox
    Friend WithEvents LabelCurrentReduction As Label
    Friend WithEvents CheckBoxVProtect As CheckBox
    Friend WithEvents PanelVProtect As Panel
    Friend WithEvents LabelIndex31Text2 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents TextBoxVProtectCurrent As TextBox
    Friend WithEvents LabelIndex31Text1 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents TextBoxVProtectVoltage As TextBox
    Friend WithEvents LabelIndex31 As Label
    Friend WithEvents PanelTProtect As Panel
    Friend WithEvents LabelIndex80Text4 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents TextBoxTProtectTemp2 As TextBox
    Friend WithEvents LabelIndex80Text2 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents TextBoxTProtectTemp1 As TextBox
    Friend WithEvents LabelIndex80Text1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents TextBoxTProtectCurrent As TextBox
    Friend WithEvents LabelWarningVout As Label
    Friend WithEvents LabelIndex58 As Label
    Friend WithEvents LabelOnOffInputeenheid2 As Label
    Friend WithEvents LabelIndex58Text As Label
    Friend WithEvents TextBoxOnOffInputHys As TextBox
    Friend WithEvents LabelIndex57 As Label
    Friend WithEvents LabelOnOffInputeenheid1 As Label
    Friend WithEvents LabelIndex57Text As Label
    Friend WithEvents TextBoxOnOffInputVoltage As TextBox
    Friend WithEvents CheckBoxOnOffInputVoltage As CheckBox
End Class
End Namespace
