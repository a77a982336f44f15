Namespace RenteRa
Partial Public Class main
    Inherits System.Windows.Forms.Form

    ' Help on hover: each handler shows the HelpText of its LabelIndexNN row, as ButtonReset_MouseHover
    ' does. The float group uses 110-113, settings 32/33 use 114/115.

    Private Sub LabelIndex1_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex1.MouseHover, LabelIndex1Text.MouseHover, LabelSpanningIN.MouseHover
        ' The sender argument is ignored, so every control in the Handles list shows the same
        ' entry, and assigning Text replaces whatever an earlier hover left in TextBoxHelp.
        ' Nothing in this file clears the box on MouseLeave, so the last entry stays visible after
        ' the pointer moves away.
        TextBoxHelp.Text = HelpText(1)
    End Sub

    ''' <summary>
    ''' Each row binds its index label, its caption label and the matching input or unit control in
    ''' one Handles clause. Hovering any part of the row therefore gives the same help, here entry
    ''' 3.
    ''' </summary>
    Private Sub LabelIndex3_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex3.MouseHover, LabelIndex3Text.MouseHover, LabelSpanningUIT.MouseHover
        TextBoxHelp.Text = HelpText(3)
    End Sub

    Private Sub LabelIndex4_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex4.MouseHover, LabelIndex4Text.MouseHover, LabelIuit.MouseHover
        TextBoxHelp.Text = HelpText(4)
    End Sub

    ''' <summary>
    ''' All three temperature caption and unit label pairs share entry 5. This handler has the
    ''' widest Handles list in the upper block, so a new temperature label must be added here to
    ''' show the same help.
    ''' </summary>
    Private Sub LabelIndex5_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex5.MouseHover, LabelIndex5Text1.MouseHover, LabelIndex5Text2.MouseHover, LabelIndex5Text3.MouseHover, LabelTemperatuur.MouseHover, LabelTemperatuur2.MouseHover, LabelTemperatuur3.MouseHover
        TextBoxHelp.Text = HelpText(5)
    End Sub

    Private Sub LabelIndex6_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex6.MouseHover, LabelIndex6Text.MouseHover, LabelInschakelvertraging.MouseHover
        TextBoxHelp.Text = HelpText(6)
    End Sub

    Private Sub LabelIndex7_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex7.MouseHover, LabelIndex7Text.MouseHover, LabelPin2BlockActive.MouseHover
        TextBoxHelp.Text = HelpText(7)
    End Sub

    Private Sub LabelIndex8_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex8.MouseHover, LabelIndex8Text.MouseHover, LabelUitschakelvertraging.MouseHover
        TextBoxHelp.Text = HelpText(8)
    End Sub

    Private Sub LabelIndex9_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex9.MouseHover, LabelBlokkeer.MouseHover, LabelIndex9Text.MouseHover
        TextBoxHelp.Text = HelpText(9)
    End Sub

    ''' <summary>
    ''' This handler is wired to the editable TextBoxVoutSet as well as its labels. Because a
    ''' Handles clause needs each named control to be a WithEvents field, renaming or deleting any
    ''' listed control stops the form from compiling until the clause is updated.
    ''' </summary>
    Private Sub LabelIndex20_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex20.MouseHover, LabelIndex20Text.MouseHover, TextBoxVoutSet.MouseHover
        TextBoxHelp.Text = HelpText(20)
    End Sub

    Private Sub LabelIndex21_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex21.MouseHover, LabelIndex21Text.MouseHover, TextBoxMaxInStroom.MouseHover
        TextBoxHelp.Text = HelpText(21)
    End Sub

    ''' <summary>
    ''' CheckBoxTempControl shares entry 22 with TextBoxMaxStroom rather than with the temperature
    ''' row at entry 23. To give the checkbox its own text, it would have to move to another
    ''' handler's Handles list.
    ''' </summary>
    Private Sub LabelIndex22_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex22.MouseHover, CheckBoxTempControl.MouseHover, LabelIndex22Text.MouseHover, TextBoxMaxStroom.MouseHover
        TextBoxHelp.Text = HelpText(22)
    End Sub

    Private Sub LabelIndex23_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex23.MouseHover, LabelIndex23Text.MouseHover, TextBoxMaxTemp.MouseHover
        TextBoxHelp.Text = HelpText(23)
    End Sub

    Private Sub LabelIndex24_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex24.MouseHover, LabelIndex24Text.MouseHover, TextBoxOnderspanning.MouseHover
        TextBoxHelp.Text = HelpText(24)
    End Sub

    Private Sub LabelIndex25_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex25.MouseHover, LabelIndex25Text.MouseHover, TextBoxHyst.MouseHover
        TextBoxHelp.Text = HelpText(25)
    End Sub

    Private Sub LabelIndex26_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex26.MouseHover, LabelIndex26Text.MouseHover, TextBoxPowerSaveTime.MouseHover
        TextBoxHelp.Text = HelpText(26)
    End Sub

    ''' <summary>
    ''' The whole LED group of colour labels, two LED text boxes, the flash checkbox and three
    ''' caption labels resolves to entry 27. Any control added to that group must be listed here to
    ''' show the same help.
    ''' </summary>
    Private Sub LabelIndex27_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex27.MouseHover, CheckBoxIndicatorFlash.MouseHover, LabelGeel.MouseHover, LabelGroen.MouseHover, LabelIndex27Text1.MouseHover, LabelIndex27Text2.MouseHover, LabelIndex27Text3.MouseHover, LabelRood.MouseHover, TextBoxLEDGeel.MouseHover, TextBoxLEDGroen.MouseHover
        TextBoxHelp.Text = HelpText(27)
    End Sub

    Private Sub LabelIndex28_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex28.MouseHover, LabelIndex28Text.MouseHover, TextBoxCurrentthr.MouseHover
        TextBoxHelp.Text = HelpText(28)
    End Sub

    ''' <summary>
    ''' Only the index label itself raises this handler; no caption or input control is bound to
    ''' entry 29.
    ''' </summary>
    Private Sub LabelIndex29_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex29.MouseHover
        TextBoxHelp.Text = HelpText(29)
    End Sub

    ''' <summary>
    ''' From here on, settings shown as a single checkbox or radio button pair that control with its
    ''' index label and no caption label.
    ''' </summary>
    Private Sub LabelIndex30_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex30.MouseHover, CheckBoxNoise.MouseHover
        TextBoxHelp.Text = HelpText(30)
    End Sub

    ''' <summary>
    ''' Both protection text boxes and their captions are grouped under entry 31 together with
    ''' CheckBoxVProtect.
    ''' </summary>
    Private Sub LabelIndex31_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex31.MouseHover, CheckBoxVProtect.MouseHover, LabelIndex31Text1.MouseHover, LabelIndex31Text2.MouseHover, TextBoxVProtectCurrent.MouseHover, TextBoxVProtectVoltage.MouseHover
        TextBoxHelp.Text = HelpText(31)
    End Sub

    ''' <summary>
    ''' The three converter-mode radio buttons each get their own entry, 40, 41 and 42, so hovering
    ''' one button explains only that mode.
    ''' </summary>
    Private Sub LabelIndex40_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex40.MouseHover, RadioButtonConverterNormalMode.MouseHover
        TextBoxHelp.Text = HelpText(40)
    End Sub

    Private Sub LabelIndex41_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex41.MouseHover, RadioButtonConverterDualModeMaster.MouseHover
        TextBoxHelp.Text = HelpText(41)
    End Sub

    Private Sub LabelIndex42_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex42.MouseHover, RadioButtonConverterDualModeSlave.MouseHover
        TextBoxHelp.Text = HelpText(42)
    End Sub

    ''' <summary>
    ''' Entry 43 is reachable only through LabelIndex43; no radio button or checkbox is attached.
    ''' </summary>
    Private Sub LabelIndex43_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex43.MouseHover
        TextBoxHelp.Text = HelpText(43)
    End Sub

    Private Sub LabelIndex44_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex44.MouseHover, CheckBoxVoltageFollower.MouseHover
        TextBoxHelp.Text = HelpText(44)
    End Sub

    ''' <summary>
    ''' The checkbox and both radio buttons that choose the on/off source all map to one entry. The
    ''' separate threshold and hysteresis inputs for that source use 57 and 58 further down.
    ''' </summary>
    Private Sub LabelIndex50_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex50.MouseHover, CheckBoxOnOffInputVoltage.MouseHover, RadioButtonAANUITInput.MouseHover, RadioButtonAANUITTril.MouseHover
        TextBoxHelp.Text = HelpText(50)
    End Sub

    Private Sub LabelIndex51_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex51.MouseHover, LabelIndex51Text.MouseHover, TextBoxTrilSens.MouseHover
        TextBoxHelp.Text = HelpText(51)
    End Sub

    Private Sub LabelIndex52_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex52.MouseHover, LabelIndex52Text.MouseHover, TextBoxSensorFilterReduction.MouseHover
        TextBoxHelp.Text = HelpText(52)
    End Sub

    Private Sub LabelIndex53_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex53.MouseHover, LabelIndex53Text.MouseHover, TextBoxTrilInschakelvertraging.MouseHover
        TextBoxHelp.Text = HelpText(53)
    End Sub

    Private Sub LabelIndex54_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex54.MouseHover, LabelIndex54Text.MouseHover, TextBoxTrilUitschakelvertraging.MouseHover
        TextBoxHelp.Text = HelpText(54)
    End Sub

    Private Sub LabelIndex55_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex55.MouseHover, LabelIndex55Text.MouseHover, TextBoxTrilBlokkeertijd.MouseHover
        TextBoxHelp.Text = HelpText(55)
    End Sub

    Private Sub LabelIndex56_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex56.MouseHover, CheckBoxPIN1Powerdown.MouseHover
        TextBoxHelp.Text = HelpText(56)
    End Sub

    ''' <summary>
    ''' The unit labels LabelOnOffInputeenheid1 and 2 are split between entries 57 and 58, following
    ''' the text box each one sits beside.
    ''' </summary>
    Private Sub LabelIndex57_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex57.MouseHover, LabelIndex57Text.MouseHover, LabelOnOffInputeenheid1.MouseHover, TextBoxOnOffInputVoltage.MouseHover
        TextBoxHelp.Text = HelpText(57)
    End Sub

    Private Sub LabelIndex58_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex58.MouseHover, LabelIndex58Text.MouseHover, LabelOnOffInputeenheid2.MouseHover, TextBoxOnOffInputHys.MouseHover
        TextBoxHelp.Text = HelpText(58)
    End Sub

    Private Sub LabelIndex60_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex60.MouseHover, CheckBoxPin1.MouseHover
        TextBoxHelp.Text = HelpText(60)
    End Sub

    Private Sub LabelIndex61_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex61.MouseHover, LabelIndex61Text.MouseHover, TextBoxPin1Uitschakelvertraging.MouseHover
        TextBoxHelp.Text = HelpText(61)
    End Sub

    Private Sub LabelIndex70_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex70.MouseHover, CheckBoxPin2.MouseHover
        TextBoxHelp.Text = HelpText(70)
    End Sub

    Private Sub LabelIndex71_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex71.MouseHover, LabelIndex71Text.MouseHover, TextBoxPin2Inschakeldrempel.MouseHover
        TextBoxHelp.Text = HelpText(71)
    End Sub

    Private Sub LabelIndex72_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex72.MouseHover, LabelIndex72Text.MouseHover, TextBoxPin2Hys.MouseHover
        TextBoxHelp.Text = HelpText(72)
    End Sub

    Private Sub LabelIndex73_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex73.MouseHover, LabelIndex73Text.MouseHover, TextBoxPin2Inschakelvertraging.MouseHover
        TextBoxHelp.Text = HelpText(73)
    End Sub

    Private Sub LabelIndex74_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex74.MouseHover, LabelIndex74Text.MouseHover, TextBoxPin2Uitschakelvertraging.MouseHover
        TextBoxHelp.Text = HelpText(74)
    End Sub

    Private Sub LabelIndex75_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex75.MouseHover, CheckBoxPin2Invert.MouseHover
        TextBoxHelp.Text = HelpText(75)
    End Sub

    ''' <summary>
    ''' The temperature-protection row binds eight controls, including two temperature text boxes
    ''' and a current text box, to entry 80.
    ''' </summary>
    Private Sub LabelIndex80_MouseHover(sender As Object, e As EventArgs) Handles LabelIndex80.MouseHover, CheckBoxTProtect.MouseHover, LabelIndex80Text1.MouseHover, LabelIndex80Text2.MouseHover, LabelIndex80Text4.MouseHover, TextBoxTProtectCurrent.MouseHover, TextBoxTProtectTemp1.MouseHover, TextBoxTProtectTemp2.MouseHover
        TextBoxHelp.Text = HelpText(80)
    End Sub

    ''' <summary>
    ''' ToolStrip status items raise MouseHover like form controls, so the status bar fields can
    ''' also drive TextBoxHelp. They read entries 90 and 91.
    ''' </summary>
    Private Sub ToolStripStatusSoftwareversie_MouseHover(sender As Object, e As EventArgs) Handles ToolStripStatusSoftwareversie.MouseHover
        TextBoxHelp.Text = HelpText(90)
    End Sub

    Private Sub ToolStripStatusConverterType_MouseHover(sender As Object, e As EventArgs) Handles ToolStripStatusConverterType.MouseHover
        TextBoxHelp.Text = HelpText(91)
    End Sub

    ''' <summary>
    ''' The warning label next to the output voltage has its own entry, 99, separate from the Vout
    ''' setting at entry 20.
    ''' </summary>
    Private Sub LabelWarningVout_MouseHover(sender As Object, e As EventArgs) Handles LabelWarningVout.MouseHover
        TextBoxHelp.Text = HelpText(99)
    End Sub

    ''' <summary>
    ''' The mode combo box and the two mode labels use entries 100 to 102, which start the block of
    ''' help numbers above 99.
    ''' </summary>
    Private Sub ComboBoxMode_MouseHover(sender As Object, e As EventArgs) Handles ComboBoxMode.MouseHover
        TextBoxHelp.Text = HelpText(100)
    End Sub

    Private Sub LabelMovMode_MouseHover(sender As Object, e As EventArgs) Handles LabelMovMode.MouseHover
        TextBoxHelp.Text = HelpText(101)
    End Sub

    Private Sub LabelFloatMode_MouseHover(sender As Object, e As EventArgs) Handles LabelFloatMode.MouseHover
        TextBoxHelp.Text = HelpText(102)
    End Sub

    ''' <summary>
    ''' LabelIndex90 to LabelIndex93 do not read entries 90 to 93; they show 110 to 113. Entries 90
    ''' and 91 belong to the status-strip handlers above. Here LabelIndex90 and LabelIndex91Text are
    ''' bound to entry 110 with TextBoxVoutFloat.
    ''' </summary>
    Private Sub TextBoxVoutFloat_MouseHover(sender As Object, e As EventArgs) Handles TextBoxVoutFloat.MouseHover, LabelIndex90.MouseHover, LabelIndex91Text.MouseHover
        TextBoxHelp.Text = HelpText(110)
    End Sub

    ''' <summary>
    ''' LabelIndex90Text and LabelIndex91 are bound to entry 111 with the fully-charged voltage box,
    ''' so the two 90/91 label pairs are split across 110 and 111.
    ''' </summary>
    Private Sub TextBoxBatteryFullyChargedVoltage_MouseHover(sender As Object, e As EventArgs) Handles TextBoxBatteryFullyChargedVoltage.MouseHover, LabelIndex90Text.MouseHover, LabelIndex91.MouseHover
        TextBoxHelp.Text = HelpText(111)
    End Sub

    ''' <summary>
    ''' From this point each float setting's number and caption label follow the same suffix, 92 and
    ''' 93, and map to 112 and 113 respectively.
    ''' </summary>
    Private Sub TextBoxIoutFloat_MouseHover(sender As Object, e As EventArgs) Handles TextBoxIoutFloat.MouseHover, LabelIndex92.MouseHover, LabelIndex92Text.MouseHover
        TextBoxHelp.Text = HelpText(112)
    End Sub

    Private Sub TextBoxDelayFloat_MouseHover(sender As Object, e As EventArgs) Handles TextBoxDelayFloat.MouseHover, LabelIndex93.MouseHover, LabelIndex93Text.MouseHover
        TextBoxHelp.Text = HelpText(113)
    End Sub

    ''' <summary>
    ''' Listing PanelDCM lets the panel's own background raise this handler. In Windows Forms,
    ''' hovering a child control placed on the panel raises the child's event instead, so such
    ''' children show entry 114 only if they are named in this clause too.
    ''' </summary>
    Private Sub CheckBoxDynamicCurrentMaximum_MouseHover(sender As Object, e As EventArgs) Handles CheckBoxDynamicCurrentMaximum.MouseHover, PanelDCM.MouseHover
        TextBoxHelp.Text = HelpText(114)
    End Sub

    ''' <summary>
    ''' Only the checkbox itself is bound to entry 115; unlike the dynamic-current setting, no panel
    ''' or label shares it.
    ''' </summary>
    Private Sub CheckBoxAlternatorProtection_MouseHover(sender As Object, e As EventArgs) Handles CheckBoxAlternatorProtection.MouseHover
        TextBoxHelp.Text = HelpText(115)
    End Sub

End Class
End Namespace
