Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Threading

Namespace RenteRa
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class main
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is declared WithEvents, so any method in this class that names it in a
    ''' Handles clause is attached to the control's events whenever the field is assigned. It is
    ''' detached from the previous control when the field is reassigned or set to Nothing. Friend
    ''' access lets other code in the same assembly reach these controls directly.
    ''' </summary>
    Friend WithEvents CheckBoxNoise As System.Windows.Forms.CheckBox
    Friend WithEvents LabelIndex30 As System.Windows.Forms.Label
    Friend WithEvents LabelIndex56 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxPIN1Powerdown As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonExitDemoMode As System.Windows.Forms.Button
    Friend WithEvents ButtonMaxOutCurrentSet As System.Windows.Forms.Button
    Friend WithEvents LabelIndex75 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxPin2Invert As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonRefresh As System.Windows.Forms.Button
    Friend WithEvents ButtonReset As System.Windows.Forms.Button
    Friend WithEvents PanelMode As System.Windows.Forms.Panel
    Friend WithEvents LabelIndex44 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxVoltageFollower As System.Windows.Forms.CheckBox
    Friend WithEvents LabelIndex43 As System.Windows.Forms.Label
    Friend WithEvents LabelIndex42 As System.Windows.Forms.Label
    Friend WithEvents LabelIndex41 As System.Windows.Forms.Label
    Friend WithEvents LabelIndex40 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxCurrentSource As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Radio buttons clear one another only when they share the same parent container. If one of
    ''' these three is moved to a different panel, or onto the form itself, two of them can be
    ''' checked at once.
    ''' </summary>
    Friend WithEvents RadioButtonConverterDualModeSlave As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonConverterDualModeMaster As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonConverterNormalMode As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonSendSettings As System.Windows.Forms.Button
    Friend WithEvents LabelIndex80 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxTProtect As System.Windows.Forms.CheckBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents LabelIndex28 As System.Windows.Forms.Label
    Friend WithEvents LabelIndex74 As System.Windows.Forms.Label
    Friend WithEvents LabelIndex52Text As System.Windows.Forms.Label
    Friend WithEvents LabelSensorFilterReductionEenheid As System.Windows.Forms.Label
    Friend WithEvents TextBoxSensorFilterReduction As System.Windows.Forms.TextBox
    Friend WithEvents LabelIndex27Text3 As System.Windows.Forms.Label
    Friend WithEvents LabelIndex27Text2 As System.Windows.Forms.Label
    Friend WithEvents LabelIndex27Text1 As System.Windows.Forms.Label
    Friend WithEvents LabelIndex73 As System.Windows.Forms.Label
    Friend WithEvents LabelIndex72 As System.Windows.Forms.Label
    Friend WithEvents LabelIndex71 As System.Windows.Forms.Label
    Friend WithEvents LabelIndex70 As System.Windows.Forms.Label
    Friend WithEvents LabelIndex61 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents LabelSetting18Eenheid As System.Windows.Forms.Label
    Friend WithEvents LabelIndex74Text As System.Windows.Forms.Label
    Friend WithEvents LabelIndex73Text As System.Windows.Forms.Label
    Friend WithEvents CheckBoxDynamicCurrentMaximum As System.Windows.Forms.CheckBox
    Friend WithEvents LabelIndex32 As System.Windows.Forms.Label
    Friend WithEvents LabelDCM As System.Windows.Forms.Label
    Friend WithEvents LabelDCMunit As System.Windows.Forms.Label
    Friend WithEvents PanelDCM As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelDCMA As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LabelIndex90 As System.Windows.Forms.Label
    Friend WithEvents LabelIndex93 As System.Windows.Forms.Label
    Friend WithEvents LabelIndex92 As System.Windows.Forms.Label
    Friend WithEvents LabelIndex93Text As System.Windows.Forms.Label
    Friend WithEvents LabelEenheid93 As System.Windows.Forms.Label
    Friend WithEvents TextBoxDelayFloat As System.Windows.Forms.TextBox
    Friend WithEvents LabelIndex92Text As System.Windows.Forms.Label
    Friend WithEvents LabelEenheid92 As System.Windows.Forms.Label
    Friend WithEvents TextBoxIoutFloat As System.Windows.Forms.TextBox
    Friend WithEvents LabelIndex91 As System.Windows.Forms.Label
    Friend WithEvents LabelIndex91Text As System.Windows.Forms.Label
    Friend WithEvents LabelEenheid90 As System.Windows.Forms.Label
    Friend WithEvents TextBoxVoutFloat As System.Windows.Forms.TextBox
    Friend WithEvents LabelEenheid91 As System.Windows.Forms.Label
    Friend WithEvents LabelIndex90Text As System.Windows.Forms.Label
    Friend WithEvents TextBoxBatteryFullyChargedVoltage As System.Windows.Forms.TextBox
    Friend WithEvents LabelFloatMelding As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PanelSetting74Unit As System.Windows.Forms.Panel
    ''' <summary>
    ''' The same container rule applies to this pair: checking one unchecks the other only while
    ''' both have the same parent.
    ''' </summary>
    Friend WithEvents RadioButton74Min As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton74Sec As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBoxAlternatorProtection As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents LabelSetting74Unit As System.Windows.Forms.Label

    ''' <summary>
    ''' The public fields below have no property wrapper, so any code holding a reference to the
    ''' form can read or overwrite them without raising an event or running any validation. Numeric
    ''' fields start at zero until something assigns them, and String and array fields start as
    ''' Nothing.
    ''' </summary>
    Public spanningVoutsetbackup As Double
    Public spanningverschil As Double
    Public TextBoxBatteryFullyChargedVoltageBackup As Double
    Public TextBoxVoutFloatBackup As Double
    Public TextBoxIoutFloatBackup As Double
    Public TextBoxDelayFloatBackup As Double
    ''' <summary>
    ''' A String field that is still Nothing throws NullReferenceException if an instance member
    ''' such as Length or Trim is called on it before it has been assigned.
    ''' </summary>
    Public MovVout1 As String
    Public MovVout2 As String
    Public MovVout3 As String
    Public MovIout1 As String
    Public MovIout2 As String
    Public MovIout3 As String
    ''' <summary>
    ''' Byte fields hold only 0 to 255. With Visual Basic's default overflow checking, assigning an
    ''' Integer such as 256 raises OverflowException instead of wrapping to 0. Converting a Double
    ''' first rounds to the nearest even integer, so CByte(2.5) gives 2 and CByte(3.5) gives 4.
    ''' </summary>
    Public MaxStroomSetInTS As Byte
    Public stroomfactor_byte1 As Byte
    Public stroomfactor_byte2 As Byte
    Public stroomfactor_byte3 As Byte
    Public ISMONcorr1 As Byte
    Public ISMONcorr2 As Byte
    Public ISMONcorr3 As Byte
    Public ISMONcorr4 As Byte
    Public ISMONcorr5 As Byte
    ''' <summary>
    ''' Integer fields such as this one and ComCount top out at 2,147,483,647. With default
    ''' checking, incrementing past that raises OverflowException rather than wrapping to a negative
    ''' value.
    ''' </summary>
    Public LabelWarningFlashNum As Integer
    Public NumModelVar As Byte
    Public LastFileName As String
    Public SaveConfText As String
    Public NulcorrectieIN1 As Byte
    Public NulcorrectieIN2 As Byte
    Public NulcorrectieUIT1 As Byte
    Public NulcorrectieUIT2 As Byte
    Public VinCorrectie As Double
    Public VoutCorrectie As Double
    Public IinCorrectie As Double
    Public IoutCorrectie As Double
    Public ComCount As Integer
    Public SoftwareversieNummer As Integer
    Public softwareversie As String
    Public softwareversiedatum As String
    ''' <summary>
    ''' HelpText is declared without bounds, so it stays Nothing until an array is assigned. Reading
    ''' HelpText(0) or HelpText.Length before then throws NullReferenceException. ReDim HelpText(9)
    ''' creates 10 elements, indexed 0 through 9.
    ''' </summary>
    Public HelpText() As String

End Class
End Namespace
