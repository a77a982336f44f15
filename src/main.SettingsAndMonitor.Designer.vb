Namespace RenteRa
Partial Class main
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelIndex22 As Label
    Friend WithEvents LabelIndex21 As Label
    Friend WithEvents LabelIndex20 As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents LabelIndex26Text As Label
    Friend WithEvents TextBoxPowerSaveTime As TextBox
    Friend WithEvents LabelIndex21Text As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents TextBoxMaxInStroom As TextBox
    Friend WithEvents LabelRood As Label
    Friend WithEvents LabelGroen As Label
    Friend WithEvents LabelGeel As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents TextBoxLEDGeel As TextBox
    Friend WithEvents TextBoxLEDGroen As TextBox
    Friend WithEvents LabelIndex25Text As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents TextBoxHyst As TextBox
    Friend WithEvents LabelIndex24Text As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents TextBoxOnderspanning As TextBox
    Friend WithEvents LabelIndex22Text As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents TextBoxMaxStroom As TextBox
    Friend WithEvents LabelIndex23Text As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents TextBoxMaxTemp As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents LabelIndex20Text As Label
    Friend WithEvents TextBoxVoutSet As TextBox
    Friend WithEvents GroupBoxMonitor As GroupBox
    Friend WithEvents LabelIndex5Text4 As Label
    Friend WithEvents LabelCelcius4 As Label
    Friend WithEvents LabelTemperatuur4 As Label
    Friend WithEvents LabelIuitHover As Label
    Friend WithEvents LabelIndex7 As Label
    Friend WithEvents LabelIndex7Text As Label
    Friend WithEvents LabelIndex5Text3 As Label
    Friend WithEvents LabelIndex5Text2 As Label
    Friend WithEvents LabelCelcius2 As Label
    Friend WithEvents LabelCelcius1 As Label
    Friend WithEvents LabelTemperatuur3 As Label
    Friend WithEvents LabelTemperatuur2 As Label
    Friend WithEvents LabelPin2BlockActive As Label
    Friend WithEvents LabelIndex4 As Label
    Friend WithEvents LabelIndex2 As Label
    Friend WithEvents LabelIndex9 As Label
End Class
End Namespace
