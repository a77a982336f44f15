Namespace RenteRa
Partial Class main
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelIndex72Text As Label
    Friend WithEvents LabelIndex71Text As Label
    Friend WithEvents TextBoxPin2Uitschakelvertraging As TextBox
    Friend WithEvents TextBoxPin2Inschakelvertraging As TextBox
    Friend WithEvents TextBoxPin2Hys As TextBox
    Friend WithEvents TextBoxPin2Inschakeldrempel As TextBox
    Friend WithEvents CheckBoxPin2 As CheckBox
    Friend WithEvents LabelIndex60 As Label
    Friend WithEvents LabelIndex55 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents LabelIndex61Text As Label
    Friend WithEvents TextBoxPin1Uitschakelvertraging As TextBox
    Friend WithEvents CheckBoxPin1 As CheckBox
    Friend WithEvents LabelIndex54 As Label
    Friend WithEvents LabelIndex53 As Label
    Friend WithEvents LabelIndex52 As Label
    Friend WithEvents LabelIndex51 As Label
    Friend WithEvents LabelIndex50 As Label
    Friend WithEvents LabelTrileenheid4 As Label
    Friend WithEvents LabelIndex55Text As Label
    Friend WithEvents TextBoxTrilBlokkeertijd As TextBox
    Friend WithEvents LabelTrileenheid3 As Label
    Friend WithEvents LabelTrileenheid2 As Label
    Friend WithEvents LabelTrileenheid1 As Label
    Friend WithEvents TextBoxTrilUitschakelvertraging As TextBox
    Friend WithEvents LabelIndex54Text As Label
    Friend WithEvents LabelIndex53Text As Label
    Friend WithEvents TextBoxTrilInschakelvertraging As TextBox
    Friend WithEvents LabelIndex51Text As Label
    Friend WithEvents TextBoxTrilSens As TextBox
    Friend WithEvents RadioButtonAANUITTril As RadioButton
    Friend WithEvents RadioButtonAANUITInput As RadioButton
    Friend WithEvents TextBoxCurrentthr As TextBox
    Friend WithEvents LabelIndex28Text As Label
    Friend WithEvents LabelCurrentthrEenheid As Label
    Friend WithEvents CheckBoxBraratiaBMS As CheckBox
    Friend WithEvents LabelIndex26 As Label
    Friend WithEvents LabelIndex29 As Label
    Friend WithEvents LabelIndex27 As Label
    Friend WithEvents LabelIndex25 As Label
    Friend WithEvents LabelIndex24 As Label
    Friend WithEvents LabelIndex23 As Label
End Class
End Namespace
