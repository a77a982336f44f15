Namespace RenteRa
    Partial Class main
        Inherits System.Windows.Forms.Form

        Friend WithEvents LabelIndex8 As Label
        Friend WithEvents LabelIndex6 As Label
        Friend WithEvents LabelIndex5 As Label
        Friend WithEvents LabelIndex3 As Label
        Friend WithEvents LabelIndex1 As Label
        Friend WithEvents Label30 As Label
        Friend WithEvents Label29 As Label
        Friend WithEvents Label28 As Label
        Friend WithEvents LabelIndex6Text As Label
        Friend WithEvents LabelIndex8Text As Label
        Friend WithEvents LabelUitschakelvertraging As Label
        Friend WithEvents LabelInschakelvertraging As Label
        Friend WithEvents LabelIndex9Text As Label
        Friend WithEvents LabelBlokkeer As Label
        Friend WithEvents Label11 As Label
        Friend WithEvents LabelIndex5Text1 As Label
        Friend WithEvents LabelTemperatuur As Label
        Friend WithEvents LabelIUitEenheid As Label
        Friend WithEvents LabelIuit As Label
        Friend WithEvents LabelIndex4Text As Label
        Friend WithEvents LabelIndex2Text As Label
        Friend WithEvents Label6 As Label
        Friend WithEvents LabelIin As Label
        Friend WithEvents Label4 As Label
        Friend WithEvents LabelIndex3Text As Label
        Friend WithEvents LabelSpanningUIT As Label
        Friend WithEvents Label2 As Label
        Friend WithEvents LabelIndex1Text As Label
        Friend WithEvents LabelSpanningIN As Label
        Friend WithEvents TimerTx As Timer
        Friend WithEvents TimerRx As Timer
        Friend WithEvents SerialPort1 As IO.Ports.SerialPort
        Friend WithEvents TimerWarning As Timer
        Friend WithEvents TimerAppStart As Timer
        Friend WithEvents TimDelay As Timer
        Friend WithEvents TimerStatus As Timer
        Friend WithEvents TimerImax As Timer
        Friend WithEvents ToolTip1 As ToolTip
        Friend WithEvents TimRecTimeout As Timer
        Friend WithEvents OpenFileDialog1 As OpenFileDialog
        Friend WithEvents SaveFileDialog1 As SaveFileDialog
        Friend WithEvents LabelRx As Label
        Friend WithEvents LabelTx As Label
        Friend WithEvents ComboBoxMode As ComboBox
        Friend WithEvents LabelMovMode As Label
        Friend WithEvents LabelFloatMode As Label
        Friend WithEvents LabelRead As Label
        Friend WithEvents ButtonRead As Button
        Friend WithEvents TextBoxADR As TextBox
        Friend WithEvents ButtonWrite As Button
        Friend WithEvents TextBoxWrite As TextBox
        Friend WithEvents ButtonRTC As Button
        Friend WithEvents ButtonTimeClock As Button
    End Class
End Namespace
