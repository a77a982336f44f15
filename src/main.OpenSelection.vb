Imports System.IO.Ports
Imports System.IO
Imports System.Math
Namespace RenteRa
Partial Public Class main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the settings controls from the pending choice in OpenSelect. Choices 1 and 2 load
    ''' defaults that depend on the converter-mode radio buttons, 3 reads a settings file, and 4 and
    ''' 5 load fixed default sets. A value of 0, or any value not listed, changes nothing.
    ''' OpenSelect is cleared at the end in every case, so each choice is applied once.
    ''' </summary>
    Private Sub OpenSelectProcess()
        ' Every call starts from "(1..5)". Only the TS16002 and TS800C3 demo blocks change it to
        ' "(1..10)".
        LabelTrileenheid1.Text = "(1..5)"
        ' Select Case reads OpenSelect once. If a new value is stored into it while one of the
        ' DoEvents calls inside a case is running, the routine does not switch cases. The clear
        ' after End Select then overwrites that new value as well.
        Select Case OpenSelect
            ' Case 0 writes no control here. The call still resets LabelTrileenheid1 beforehand,
            ' and it still runs the clear and the DoEvents after End Select.
            Case 0
                'geen actie
            Case 1
                ' Each default set first selects the first mode entry and clears mov.CheckBoxMOV,
                ' alternator protection and dynamic current maximum. None of those carries over
                ' from the previous settings.
                ComboBoxMode.SelectedIndex = 0  'normal mode
                ' The CheckBoxMOV on mov is cleared at the start of every default set (cases 1, 2,
                ' 4 and 5) and before a file is applied in case 3. Within this routine, only a
                ' CheckBoxMOV line with value "1" in a settings file checks it again.
                mov.CheckBoxMOV.Checked = False
                ' These two are cleared for every mode in case 1, even when no mode radio button
                ' is checked. PanelDCM.Enabled is not touched here, unlike the file path, where
                ' each of these keys also sets the panel.
                CheckBoxAlternatorProtection.Checked = False
                CheckBoxDynamicCurrentMaximum.Checked = False
                ' Normal mode is tested first. The Else covers master and slave, which are checked
                ' separately further down.
                If RadioButtonConverterNormalMode.Checked = True Then
                    ' The demo branch also enables, disables or hides controls per type and writes
                    ' the status text. The non-demo branch below writes values and a few Enabled
                    ' flags, and never hides or shows a control.
                    If DemoMode = True Then
                        ' Normal mode pairs Onderspanning 12.2 with output 14.4. Both are written
                        ' before any type block in every default set.
                        TextBoxOnderspanning.Text = "12.2"
                        ' Many other 14.4 levels are set relative to this output. The float output
                        ' 13.8 is 0.6 below it, the fully charged level 14.3 is 0.1 below it, and
                        ' the on/off input level 13.3 is 1.1 below it.
                        TextBoxVoutSet.Text = "14.4"
                        ' DoEvents lets the form process pending window messages, such as
                        ' repaints, before the type blocks run. Any event handler that runs during
                        ' this call still sees OpenSelect holding the current choice, because it
                        ' is cleared only at the end of the routine.
                        Application.DoEvents()
                        ' The type checks are separate exact string comparisons, not an Else
                        ' chain. In demo mode only TS1600, TS16002, TS800C, TS800C2, TS800C3,
                        ' TSEV1000, TS400 and TS4002 have a block. Any other type keeps whatever
                        ' the current and temperature controls already held.
                        If ConverterType = "TS1600" Then
                            ' Every branch writes "-" as max input current for TS1600, TS16002,
                            ' TS800C2, TS800C3, TSEV1000 and TS4002. TS800 and TS800C get 75,
                            ' TS400 gets 45 and TS200 gets 30.
                            TextBoxMaxInStroom.Text = "-"
                            ' No branch in this routine sets TextBoxMaxInStroom.Enabled back to
                            ' True. The non-demo branches only write its text, so after a demo
                            ' default set the box stays disabled for as long as this routine is
                            ' the only one touching it.
                            TextBoxMaxInStroom.Enabled = False
                            ' Max output current for TS1600 is 100 in the 14.4 normal, master and
                            ' case 5 sets. It is 50 in the slave path, in the 28.8 set of case 2,
                            ' and in case 4.
                            TextBoxMaxStroom.Text = "100"
                            ' In demo mode only TS800C and TS400 get the temperature box checked
                            ' and enabled. Every other type with a demo block gets it unchecked
                            ' and disabled. The shared demo block that follows the type blocks
                            ' does not touch it again.
                            CheckBoxTempControl.Checked = False
                            CheckBoxTempControl.Enabled = False
                            ' Every demo type block checks and enables IndicatorFlash. The
                            ' non-demo branches check it only for the listed types and never
                            ' change its Enabled state.
                            CheckBoxIndicatorFlash.Checked = True
                            CheckBoxIndicatorFlash.Enabled = True
                            ' TS1600, TS16002, TS800C, TS800C2 and TS800C3 leave the TProtect box
                            ' enabled in demo mode. The user can therefore check it after the
                            ' defaults are loaded, even though it starts unchecked.
                            CheckBoxTProtect.Enabled = True
                            ' Only the demo blocks write the status strip text. The non-demo
                            ' default sets, the file path and case 0 leave whatever text was shown
                            ' before.
                            ToolStripStatusConverterType.Text = "Demo mode TS1600"
                            ToolStripStatusConverterType.Enabled = True
                        End If
                        ' Besides the TS1600 values, TS16002 fills the float settings and hides
                        ' the whole max input current row: both index labels, the box and Label21.
                        ' This routine never makes those controls visible again.
                        If ConverterType = "TS16002" Then
                            LabelTrileenheid1.Text = "(1..10)"
                            TextBoxMaxInStroom.Text = "-"
                            TextBoxMaxInStroom.Enabled = False
                            ' TS16002 uses the same max current 100 and the same check box states
                            ' as TS1600. Its extra lines are the float values and the hidden input
                            ' current row.
                            TextBoxMaxStroom.Text = "100"
                            CheckBoxTempControl.Checked = False
                            CheckBoxTempControl.Enabled = False
                            CheckBoxIndicatorFlash.Checked = True
                            CheckBoxIndicatorFlash.Enabled = True
                            CheckBoxTProtect.Enabled = True

                            mov.CheckBoxMOV.Checked = False


                            ' The four float values are the same in every 14.4 set: fully charged
                            ' 14.3, float output 13.8, float current 5 and float delay 30. The
                            ' 28.8 sets change only the two voltages, to 28.7 and 27.6, and keep
                            ' current 5 and delay 30.
                            TextBoxBatteryFullyChargedVoltage.Text = "14.3"
                            TextBoxVoutFloat.Text = "13.8"
                            TextBoxIoutFloat.Text = "5"
                            TextBoxDelayFloat.Text = "30"
                            ' Label21 and both LabelIndex21 labels are hidden together with
                            ' TextBoxMaxInStroom. The box still receives the text "-" written a
                            ' few lines earlier, and a settings file can write into it while it is
                            ' hidden.
                            LabelIndex21Text.Visible = False
                            LabelIndex21.Visible = False
                            TextBoxMaxInStroom.Visible = False
                            Label21.Visible = False
                            ToolStripStatusConverterType.Text = "Demo mode TS16002"
                            ToolStripStatusConverterType.Enabled = True
                        End If
                        ' TS800C and TS400 are the only demo types that keep a numeric max input
                        ' current, 75 here and 45 for TS400. They are also the only ones that keep
                        ' temperature control checked.
                        If ConverterType = "TS800C" Then
                            TextBoxMaxInStroom.Text = "75"
                            TextBoxMaxInStroom.Enabled = False
                            TextBoxMaxStroom.Text = "50"
                            ' Only TS800C and TS400 enable CheckBoxNoise in demo mode. TS800C2,
                            ' TS800C3, TSEV1000 and TS4002 disable it, while TS1600 and TS16002
                            ' leave it as it was. Its Checked state is written only from a
                            ' settings file.
                            CheckBoxNoise.Enabled = True
                            CheckBoxTempControl.Checked = True
                            CheckBoxTempControl.Enabled = True
                            CheckBoxIndicatorFlash.Checked = True
                            CheckBoxIndicatorFlash.Enabled = True
                            CheckBoxTProtect.Enabled = True
                            ToolStripStatusConverterType.Text = "Demo mode TS800C"
                            ToolStripStatusConverterType.Enabled = True
                        End If
                        ' TS800C2 differs from TS800C in four ways: max input current "-", a
                        ' disabled noise box, and a temperature box that is both unchecked and
                        ' disabled. Both types get max current 50.
                        If ConverterType = "TS800C2" Then
                            TextBoxMaxInStroom.Text = "-"
                            TextBoxMaxInStroom.Enabled = False
                            ' TS800C2, TS800C3 and TSEV1000 get max current 50, half of the 100
                            ' given to TS1600 and TS16002 in the same set.
                            TextBoxMaxStroom.Text = "50"
                            CheckBoxNoise.Enabled = False
                            CheckBoxTempControl.Checked = False
                            CheckBoxTempControl.Enabled = False
                            CheckBoxIndicatorFlash.Checked = True
                            CheckBoxIndicatorFlash.Enabled = True
                            CheckBoxTProtect.Enabled = True

                            mov.CheckBoxMOV.Checked = False

                            ToolStripStatusConverterType.Text = "Demo mode TS800C2"
                            ToolStripStatusConverterType.Enabled = True
                        End If
                        If ConverterType = "TS800C3" Then
                            ' TS800C3 gets RadioButton74Sec checked in every branch. Loading a
                            ' file checks it for every type.
                            RadioButton74Sec.Checked = True
                            LabelTrileenheid1.Text = "(1..10)"
                            TextBoxMaxInStroom.Text = "-"
                            TextBoxMaxInStroom.Enabled = False
                            TextBoxMaxStroom.Text = "50"
                            CheckBoxNoise.Enabled = False
                            CheckBoxTempControl.Checked = False
                            CheckBoxTempControl.Enabled = False
                            CheckBoxIndicatorFlash.Checked = True
                            CheckBoxIndicatorFlash.Enabled = True
                            CheckBoxTProtect.Enabled = True

                            mov.CheckBoxMOV.Checked = False


                            TextBoxBatteryFullyChargedVoltage.Text = "14.3"
                            TextBoxVoutFloat.Text = "13.8"
                            TextBoxIoutFloat.Text = "5"
                            TextBoxDelayFloat.Text = "30"
                            LabelIndex21Text.Visible = False
                            LabelIndex21.Visible = False
                            TextBoxMaxInStroom.Visible = False
                            Label21.Visible = False
                            ' Only TS800C3 and TSEV1000 call FloatSettingsEnabled in demo mode.
                            ' TS16002 fills the same float values without this call.
                            FloatSettingsEnabled()
                            ToolStripStatusConverterType.Text = "Demo mode TS800C3"
                            ToolStripStatusConverterType.Enabled = True
                        End If
                        ' TSEV1000 shows the clock button, relabels RadioButtonAANUITTril and
                        ' disables the Tril sensitivity and sensor filter inputs. This routine
                        ' does not undo any of these changes for other types.
                        If ConverterType = "TSEV1000" Then

                            ButtonTimeClock.Visible = True

                            RadioButtonAANUITTril.Text = "Converter wakeup by clock"
                            LabelIndex51Text.Enabled = False
                            LabelIndex52Text.Enabled = False
                            LabelTrileenheid1.Enabled = False
                            ' Disabling LabelTrileenheid1 does not change its text. TSEV1000 is
                            ' not one of the two types that write "(1..10)", so the label keeps
                            ' the "(1..5)" written at the start of the routine, now greyed out.
                            LabelSensorFilterReductionEenheid.Enabled = False

                            ' These two boxes are disabled, but the shared demo block still writes
                            ' "1" and "0" into them afterwards. A disabled text box accepts text
                            ' from code; it only blocks editing by the user.
                            TextBoxTrilSens.Enabled = False
                            TextBoxSensorFilterReduction.Enabled = False
                            ' This check does not last. The shared block further down unchecks
                            ' CheckBoxOnOffInputVoltage for every demo type, so TSEV1000 ends
                            ' unchecked in demo mode. The non-demo normal branch, by contrast,
                            ' leaves it checked for TSEV1000.
                            CheckBoxOnOffInputVoltage.Checked = True
                            TextBoxMaxInStroom.Text = "-"
                            TextBoxMaxInStroom.Enabled = False
                            ' TSEV1000 max current is 50 in the 14.4 normal and master sets. It is
                            ' 25 in the slave path and in the 28.8 set of case 2, and 20 in case
                            ' 4.
                            TextBoxMaxStroom.Text = "50"
                            CheckBoxNoise.Enabled = False
                            CheckBoxTempControl.Checked = False
                            CheckBoxTempControl.Enabled = False
                            CheckBoxIndicatorFlash.Checked = True
                            CheckBoxIndicatorFlash.Enabled = True
                            ' TProtect is disabled for TSEV1000, TS400 and TS4002. The shared
                            ' block below unchecks it for every demo type.
                            CheckBoxTProtect.Enabled = False

                            mov.CheckBoxMOV.Checked = False


                            TextBoxBatteryFullyChargedVoltage.Text = "14.3"
                            TextBoxVoutFloat.Text = "13.8"
                            TextBoxIoutFloat.Text = "5"
                            TextBoxDelayFloat.Text = "30"
                            LabelIndex21Text.Visible = False
                            LabelIndex21.Visible = False
                            TextBoxMaxInStroom.Visible = False
                            Label21.Visible = False
                            FloatSettingsEnabled()
                            ToolStripStatusConverterType.Text = "Demo mode TSEV1000"
                            ToolStripStatusConverterType.Enabled = True
                        End If

                        ' TS400 is the only demo type that keeps temperature control checked while
                        ' having TProtect disabled. TS800C keeps temperature control checked but
                        ' leaves TProtect enabled.
                        If ConverterType = "TS400" Then
                            TextBoxMaxInStroom.Text = "45"
                            TextBoxMaxInStroom.Enabled = False
                            ' TS400 and TS4002 share max current 25 in normal mode, a quarter of
                            ' the 100 given to TS1600.
                            TextBoxMaxStroom.Text = "25"
                            CheckBoxNoise.Enabled = True
                            CheckBoxTempControl.Checked = True
                            CheckBoxTempControl.Enabled = True
                            CheckBoxIndicatorFlash.Checked = True
                            CheckBoxIndicatorFlash.Enabled = True
                            CheckBoxTProtect.Enabled = False
                            ToolStripStatusConverterType.Text = "Demo mode TS400"
                            ToolStripStatusConverterType.Enabled = True
                        End If
                        ' TS4002 differs from TS400 by max input current "-" and by noise and
                        ' temperature boxes that are disabled, with temperature control unchecked.
                        ' Both get max current 25 and a disabled TProtect box.
                        If ConverterType = "TS4002" Then
                            TextBoxMaxInStroom.Text = "-"
                            TextBoxMaxInStroom.Enabled = False
                            TextBoxMaxStroom.Text = "25"
                            CheckBoxNoise.Enabled = False
                            CheckBoxTempControl.Checked = False
                            CheckBoxTempControl.Enabled = False
                            CheckBoxIndicatorFlash.Checked = True
                            CheckBoxIndicatorFlash.Enabled = True
                            CheckBoxTProtect.Enabled = False
                            ToolStripStatusConverterType.Text = "Demo mode TS4002"
                            ToolStripStatusConverterType.Enabled = True
                        End If
                        ' These shared demo values are applied after the type blocks and for every
                        ' type, so they override any of these fields set above.
                        CheckBoxVProtect.Checked = True
                        ' VProtect 10 with current 8, TProtect current 8 with temperatures 0 and
                        ' -5, max temperature 60 and hysteresis 0.2 are the same in every 14.4
                        ' default set, demo or not. Only the 28.8 output sets raise VProtect to 20
                        ' and lower max temperature to 58.
                        TextBoxVProtectVoltage.Text = "10"
                        TextBoxVProtectCurrent.Text = "8"
                        CheckBoxTProtect.Checked = False
                        TextBoxTProtectCurrent.Text = "8"
                        TextBoxTProtectTemp2.Text = "-5"
                        TextBoxTProtectTemp1.Text = "0"
                        TextBoxMaxTemp.Text = "60"
                        TextBoxHyst.Text = "0.2"
                        ' Power save time is written as 0 in every default set in this routine.
                        ' Only a settings file gives it another value.
                        TextBoxPowerSaveTime.Text = "0"
                        ' Green 12.5 above yellow 11.5 leaves a gap of 1.0 in the 14.4 sets. The
                        ' 28.8 sets use 25.0 and 23.0, a gap of 2.0, and the slave path uses 14.4
                        ' and 12.5, a gap of 1.9.
                        TextBoxLEDGroen.Text = "12.5"
                        TextBoxLEDGeel.Text = "11.5"
                        ' This selects Tril as the on/off source and unchecks the input-voltage
                        ' source. The on/off voltage and hysteresis boxes stay disabled until
                        ' CheckBoxOnOffInputVoltage is checked.
                        RadioButtonAANUITTril.Checked = True
                        CheckBoxOnOffInputVoltage.Enabled = True
                        CheckBoxOnOffInputVoltage.Checked = False
                        TextBoxOnOffInputVoltage.Enabled = False
                        TextBoxOnOffInputHys.Enabled = False
                        TextBoxOnOffInputVoltage.Text = "13.3"
                        TextBoxOnOffInputHys.Text = "0.2"
                        CheckBoxOnOffInputVoltage.Enabled = True
                        ' RadioButtonAANUITInput is unchecked explicitly after
                        ' RadioButtonAANUITTril is checked. This leaves Tril as the only selected
                        ' on/off source without relying on the two buttons sharing a container.
                        RadioButtonAANUITInput.Checked = False
                        TextBoxTrilSens.Text = "1"
                        ' The Tril values 1, 15, 1 and 1 are shared by the normal branches, the
                        ' 28.8 set of case 2, and cases 4 and 5. They do not scale with the output
                        ' voltage.
                        TextBoxTrilInschakelvertraging.Text = "15"
                        TextBoxTrilUitschakelvertraging.Text = "1"
                        TextBoxTrilBlokkeertijd.Text = "1"
                        CheckBoxPin1.Checked = True
                        TextBoxPin1Uitschakelvertraging.Text = "3"
                        ' Sensor filter reduction is reset to 0 only here, in the non-demo normal
                        ' branch and in case 5. The master path, the slave path, the 28.8 set of
                        ' case 2 and case 4 leave it unchanged.
                        TextBoxSensorFilterReduction.Text = "0"
                        CheckBoxPin2.Checked = True
                        CheckBoxPin2Invert.Checked = False
                        TextBoxPin2Inschakeldrempel.Text = "10.8"
                        TextBoxPin2Hys.Text = "0.3"
                        ' Pin2 on delay 5 and off delay 240 are the same in every default set
                        ' except the two master paths, which keep on delay 5 but use off delay
                        ' 100.
                        TextBoxPin2Inschakelvertraging.Text = "5"
                        TextBoxPin2Uitschakelvertraging.Text = "240"
                        ' BMS is enabled and unchecked here and in the other normal-style sets.
                        ' The master and slave paths write only its Checked state. The case 2
                        ' master path is the only default set that checks it.
                        CheckBoxBraratiaBMS.Enabled = True
                        CheckBoxBraratiaBMS.Checked = False
                    Else
                        TextBoxOnderspanning.Text = "12.2"
                        TextBoxVoutSet.Text = "14.4"
                        Application.DoEvents()
                        ' Each type block here writes only current texts and, for the
                        ' float-capable types, the float values. An unknown ConverterType matches
                        ' no block and keeps its previous currents. It then falls to the Else of
                        ' the list check and gets temperature control checked.
                        If ConverterType = "TS1600" Then
                            TextBoxMaxInStroom.Text = "-"
                            TextBoxMaxStroom.Text = "100"
                        End If
                        If ConverterType = "TS16002" Then
                            TextBoxMaxInStroom.Text = "-"
                            TextBoxMaxStroom.Text = "100"
                            TextBoxBatteryFullyChargedVoltage.Text = "14.3"
                            TextBoxVoutFloat.Text = "13.8"
                            TextBoxIoutFloat.Text = "5"
                            TextBoxDelayFloat.Text = "30"
                        End If
                        ' TS800, TS800C and TS400 enable CheckBoxTempControl before the list check
                        ' checks it. TS200 has no such line, so its box is checked in whatever
                        ' Enabled state it already had.
                        If ConverterType = "TS800" Then
                            CheckBoxTempControl.Enabled = True
                            TextBoxMaxInStroom.Text = "75"
                            TextBoxMaxStroom.Text = "50"
                        End If
                        If ConverterType = "TS800C" Then
                            CheckBoxTempControl.Enabled = True
                            TextBoxMaxInStroom.Text = "75"
                            TextBoxMaxStroom.Text = "50"
                        End If
                        If ConverterType = "TS800C2" Then
                            TextBoxMaxInStroom.Text = "-"
                            TextBoxMaxStroom.Text = "50"
                        End If
                        If ConverterType = "TS800C3" Then

                            RadioButton74Sec.Checked = True
                            TextBoxMaxInStroom.Text = "-"
                            TextBoxMaxStroom.Text = "50"
                            TextBoxBatteryFullyChargedVoltage.Text = "14.3"
                            TextBoxVoutFloat.Text = "13.8"
                            TextBoxIoutFloat.Text = "5"
                            TextBoxDelayFloat.Text = "30"
                        End If
                        If ConverterType = "TSEV1000" Then
                            TextBoxMaxInStroom.Text = "-"
                            ' Outside demo mode, TSEV1000 gets only its currents and float values.
                            ' The clock button, the relabelled radio button and the disabled Tril
                            ' inputs of its demo block are not applied on this path.
                            TextBoxMaxStroom.Text = "50"
                            TextBoxBatteryFullyChargedVoltage.Text = "14.3"
                            TextBoxVoutFloat.Text = "13.8"
                            TextBoxIoutFloat.Text = "5"
                            TextBoxDelayFloat.Text = "30"
                        End If
                        If ConverterType = "TS4002" Then
                            TextBoxMaxInStroom.Text = "-"
                            TextBoxMaxStroom.Text = "25"
                        End If
                        If ConverterType = "TS400" Then
                            CheckBoxTempControl.Enabled = True
                            TextBoxMaxInStroom.Text = "45"
                            TextBoxMaxStroom.Text = "25"
                        End If
                        ' TS200 has the smallest currents: input 30 and output 16 in the normal,
                        ' master, slave and case 5 sets. Its output current drops to 6 in the 28.8
                        ' set of case 2 and to 5 in case 4.
                        If ConverterType = "TS200" Then
                            TextBoxMaxInStroom.Text = "30"
                            TextBoxMaxStroom.Text = "16"
                        End If
                        ' This list matches the types given "-" as max input current above. They
                        ' get temperature control off and indicator flash on; all other types get
                        ' temperature control on. The same list recurs in the master, slave and
                        ' case 2 branches and in cases 4 and 5, so a new type must be added to
                        ' each copy.
                        If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Then
                            ' This branch only unchecks the temperature box for the listed types
                            ' and never disables it. The case 1 master and slave paths also
                            ' disable it for the same list.
                            CheckBoxTempControl.Checked = False
                            CheckBoxIndicatorFlash.Checked = True
                        Else : CheckBoxTempControl.Checked = True
                        End If
                        CheckBoxVProtect.Checked = True
                        TextBoxVProtectVoltage.Text = "10"
                        TextBoxVProtectCurrent.Text = "8"
                        CheckBoxTProtect.Checked = False
                        TextBoxTProtectCurrent.Text = "8"
                        TextBoxTProtectTemp2.Text = "-5"
                        TextBoxTProtectTemp1.Text = "0"
                        TextBoxMaxTemp.Text = "60"
                        TextBoxHyst.Text = "0.2"
                        TextBoxPowerSaveTime.Text = "0"
                        TextBoxLEDGroen.Text = "12.5"
                        TextBoxLEDGeel.Text = "11.5"
                        RadioButtonAANUITTril.Checked = True
                        CheckBoxOnOffInputVoltage.Enabled = True
                        ' Only TSEV1000 starts with the input-voltage on/off check set and its
                        ' voltage and hysteresis boxes enabled. The texts 13.3 and 0.2 are written
                        ' for all types.
                        If ConverterType = "TSEV1000" Then
                            CheckBoxOnOffInputVoltage.Checked = True
                            TextBoxOnOffInputVoltage.Enabled = True
                            TextBoxOnOffInputHys.Enabled = True
                        Else
                            CheckBoxOnOffInputVoltage.Checked = False
                            TextBoxOnOffInputVoltage.Enabled = False
                            TextBoxOnOffInputHys.Enabled = False
                        End If
                        TextBoxOnOffInputVoltage.Text = "13.3"
                        TextBoxOnOffInputHys.Text = "0.2"
                        ' Whatever its checked state, CheckBoxOnOffInputVoltage ends this branch
                        ' enabled for every type.
                        CheckBoxOnOffInputVoltage.Enabled = True
                        RadioButtonAANUITInput.Checked = False
                        TextBoxTrilSens.Text = "1"
                        TextBoxTrilInschakelvertraging.Text = "15"
                        TextBoxTrilUitschakelvertraging.Text = "1"
                        TextBoxTrilBlokkeertijd.Text = "1"
                        CheckBoxPin1.Checked = True
                        TextBoxPin1Uitschakelvertraging.Text = "3"
                        TextBoxSensorFilterReduction.Text = "0"
                        CheckBoxPin2.Checked = True
                        CheckBoxPin2Invert.Checked = False
                        TextBoxPin2Inschakeldrempel.Text = "10.8"
                        TextBoxPin2Hys.Text = "0.3"
                        TextBoxPin2Inschakelvertraging.Text = "5"
                        TextBoxPin2Uitschakelvertraging.Text = "240"
                        CheckBoxBraratiaBMS.Enabled = True
                        CheckBoxBraratiaBMS.Checked = False
                    End If
                Else
                    ' Master and slave are two separate checks. If neither radio button is
                    ' checked, only the four lines at the top of case 1 take effect.
                    If RadioButtonConverterDualModeMaster.Checked = True Then
                        ' Unlike the normal branch, the master path writes neither
                        ' TextBoxSensorFilterReduction nor CheckBoxBraratiaBMS.Enabled, so both
                        ' keep their earlier state. BMS is unchecked before anything else in this
                        ' path.
                        CheckBoxBraratiaBMS.Checked = False
                        ' Master defaults differ from normal mode in four places. Onderspanning is
                        ' 12.0, the Tril delays are 10 and 10 instead of 15 and 1, the Pin1 off
                        ' delay is 1, and Pin2 uses threshold 12 with off delay 100.
                        TextBoxOnderspanning.Text = "12.0"
                        TextBoxVoutSet.Text = "14.4"
                        Application.DoEvents()
                        ' This flag is raised only in the dual master paths, here and in case 2.
                        ' It is always set after the output voltage text.
                        RequestVoutSet = True
                        ' The master type blocks use the same currents as normal mode: 100 for
                        ' TS1600 and TS16002, 75/50 for TS800 and TS800C, "-"/50 for TS800C2,
                        ' TS800C3 and TSEV1000, 45/25 for TS400, "-"/25 for TS4002, and 30/16 for
                        ' TS200.
                        If ConverterType = "TS1600" Then
                            TextBoxMaxInStroom.Text = "-"
                            TextBoxMaxStroom.Text = "100"
                        End If
                        If ConverterType = "TS16002" Then
                            TextBoxMaxInStroom.Text = "-"
                            TextBoxMaxStroom.Text = "100"
                            TextBoxBatteryFullyChargedVoltage.Text = "14.3"
                            TextBoxVoutFloat.Text = "13.8"
                            TextBoxIoutFloat.Text = "5"
                            TextBoxDelayFloat.Text = "30"
                            CheckBoxAlternatorProtection.Checked = False
                            CheckBoxDynamicCurrentMaximum.Checked = False
                        End If
                        If ConverterType = "TS800" Then
                            CheckBoxTempControl.Enabled = True
                            TextBoxMaxInStroom.Text = "75"
                            TextBoxMaxStroom.Text = "50"
                        End If
                        If ConverterType = "TS800C" Then
                            CheckBoxTempControl.Enabled = True
                            TextBoxMaxInStroom.Text = "75"
                            TextBoxMaxStroom.Text = "50"
                        End If
                        If ConverterType = "TS800C2" Then
                            ' TS800C2 enables the temperature box here, but the list check further
                            ' down unchecks and disables it again. The same happens to TS800C3,
                            ' TSEV1000 and TS4002. Only TS800, TS800C and TS400 end with the box
                            ' enabled; TS200 keeps its earlier Enabled state.
                            CheckBoxTempControl.Enabled = True
                            TextBoxMaxInStroom.Text = "-"
                            TextBoxMaxStroom.Text = "50"
                        End If
                        If ConverterType = "TS800C3" Then
                            RadioButton74Sec.Checked = True
                            CheckBoxTempControl.Enabled = True
                            TextBoxMaxInStroom.Text = "-"
                            TextBoxMaxStroom.Text = "50"
                            TextBoxBatteryFullyChargedVoltage.Text = "14.3"
                            TextBoxVoutFloat.Text = "13.8"
                            TextBoxIoutFloat.Text = "5"
                            TextBoxDelayFloat.Text = "30"
                        End If
                        If ConverterType = "TSEV1000" Then
                            CheckBoxTempControl.Enabled = True
                            TextBoxMaxInStroom.Text = "-"
                            TextBoxMaxStroom.Text = "50"
                            TextBoxBatteryFullyChargedVoltage.Text = "14.3"
                            TextBoxVoutFloat.Text = "13.8"
                            TextBoxIoutFloat.Text = "5"
                            TextBoxDelayFloat.Text = "30"
                        End If
                        If ConverterType = "TS4002" Then
                            CheckBoxTempControl.Enabled = True
                            TextBoxMaxInStroom.Text = "-"
                            TextBoxMaxStroom.Text = "25"
                        End If
                        If ConverterType = "TS400" Then
                            CheckBoxTempControl.Enabled = True

                            TextBoxMaxInStroom.Text = "45"
                            TextBoxMaxStroom.Text = "25"

                        End If
                        If ConverterType = "TS200" Then

                            TextBoxMaxInStroom.Text = "30"
                            TextBoxMaxStroom.Text = "16"
                        End If
                        If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Then
                            CheckBoxTempControl.Checked = False
                            CheckBoxTempControl.Enabled = False
                            CheckBoxIndicatorFlash.Checked = True
                        Else : CheckBoxTempControl.Checked = True
                        End If
                        CheckBoxVProtect.Checked = True
                        TextBoxVProtectVoltage.Text = "10"
                        TextBoxVProtectCurrent.Text = "8"
                        CheckBoxTProtect.Checked = False
                        TextBoxTProtectCurrent.Text = "8"
                        ' The two TProtect temperatures are written in the opposite order from the
                        ' normal branch. The resulting values 0 and -5 are the same.
                        TextBoxTProtectTemp1.Text = "0"
                        TextBoxTProtectTemp2.Text = "-5"
                        TextBoxMaxTemp.Text = "60"
                        TextBoxHyst.Text = "0.2"
                        TextBoxPowerSaveTime.Text = "0"
                        TextBoxLEDGroen.Text = "12.5"
                        TextBoxLEDGeel.Text = "11.5"
                        RadioButtonAANUITTril.Checked = True
                        CheckBoxOnOffInputVoltage.Enabled = True
                        ' The master path unchecks the input-voltage on/off option for every type,
                        ' TSEV1000 included. The TSEV1000 exception exists only in the non-demo
                        ' normal branch.
                        CheckBoxOnOffInputVoltage.Checked = False
                        TextBoxOnOffInputVoltage.Enabled = False
                        TextBoxOnOffInputHys.Enabled = False
                        TextBoxOnOffInputVoltage.Text = "13.3"
                        TextBoxOnOffInputHys.Text = "0.2"
                        RadioButtonAANUITInput.Checked = False
                        TextBoxTrilSens.Text = "1"
                        TextBoxTrilInschakelvertraging.Text = "10"
                        TextBoxTrilUitschakelvertraging.Text = "10"
                        TextBoxTrilBlokkeertijd.Text = "1"
                        ' This flag is raised together with the Tril values just written, as in
                        ' case 2. No other branch sets it.
                        RequestTrilSet = True
                        CheckBoxPin1.Checked = True
                        TextBoxPin1Uitschakelvertraging.Text = "1"
                        CheckBoxPin2.Checked = True
                        CheckBoxPin2Invert.Checked = False
                        TextBoxPin2Inschakeldrempel.Text = "12"
                        TextBoxPin2Hys.Text = "0.3"
                        TextBoxPin2Inschakelvertraging.Text = "5"
                        TextBoxPin2Uitschakelvertraging.Text = "100"
                    End If
                    ' The slave path sets temperature control before the voltages. It leaves
                    ' RadioButtonAANUITTril, the Tril values and Pin1 as they were.
                    If RadioButtonConverterDualModeSlave.Checked = True Then
                        ' For the listed types, the slave path unchecks and disables the
                        ' temperature box and clears MOV before any type block runs. None of those
                        ' types' slave blocks touches the box afterwards, so the choice made here
                        ' stands. Only TS800, TS800C and TS400 re-enable it further down.
                        If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Then
                            CheckBoxTempControl.Checked = False
                            CheckBoxTempControl.Enabled = False
                            CheckBoxIndicatorFlash.Checked = True
                            mov.CheckBoxMOV.Checked = False
                        Else
                            CheckBoxTempControl.Checked = True
                        End If
                        ' The slave VProtect and TProtect values match normal mode. What differs
                        ' are the voltages, the LED levels, the output currents and the Pin2
                        ' threshold and hysteresis.
                        CheckBoxVProtect.Checked = True
                        TextBoxVProtectVoltage.Text = "10"
                        TextBoxVProtectCurrent.Text = "8"
                        CheckBoxTProtect.Checked = False
                        TextBoxTProtectCurrent.Text = "8"
                        TextBoxTProtectTemp1.Text = "0"
                        TextBoxTProtectTemp2.Text = "-5"
                        ' Slave uses Onderspanning 11.8 and output 14.6, against 12.2 and 14.4 in
                        ' normal mode.
                        TextBoxOnderspanning.Text = "11.8"
                        TextBoxVoutSet.Text = "14.6"
                        Application.DoEvents()
                        If ConverterType = "TS1600" Then
                            TextBoxMaxInStroom.Text = "-"
                            ' Slave max currents are half the master ones for TS1600, TS16002 and
                            ' the types that get 50 there: 100 becomes 50 and 50 becomes 25.
                            ' TS400, TS4002 and TS200 keep 25, 25 and 16.
                            TextBoxMaxStroom.Text = "50"
                        End If
                        ' The float set 14.3, 13.8, 5 and 30 is also used in slave mode. Against
                        ' the slave output 14.6, the fully charged level 14.3 therefore sits 0.3
                        ' below, instead of the 0.1 it sits below 14.4.
                        If ConverterType = "TS16002" Then
                            TextBoxMaxInStroom.Text = "-"
                            TextBoxMaxStroom.Text = "50"
                            TextBoxBatteryFullyChargedVoltage.Text = "14.3"
                            TextBoxVoutFloat.Text = "13.8"
                            TextBoxIoutFloat.Text = "5"
                            TextBoxDelayFloat.Text = "30"
                        End If

                        ' The input current limit is not halved in slave mode. TS800 and TS800C
                        ' keep 75, TS400 keeps 45 and TS200 keeps 30, while "-" stays "-" for the
                        ' other types.
                        If ConverterType = "TS800" Then
                            CheckBoxTempControl.Enabled = True

                            TextBoxMaxInStroom.Text = "75"
                            TextBoxMaxStroom.Text = "25"
                        End If
                        If ConverterType = "TS800C" Then
                            CheckBoxTempControl.Enabled = True
                            TextBoxMaxInStroom.Text = "75"
                            TextBoxMaxStroom.Text = "25"
                        End If
                        If ConverterType = "TS800C2" Then
                            TextBoxMaxInStroom.Text = "-"
                            TextBoxMaxStroom.Text = "25"
                        End If
                        If ConverterType = "TS800C3" Then
                            RadioButton74Sec.Checked = True
                            TextBoxMaxInStroom.Text = "-"
                            TextBoxMaxStroom.Text = "25"
                            TextBoxBatteryFullyChargedVoltage.Text = "14.3"
                            TextBoxVoutFloat.Text = "13.8"
                            TextBoxIoutFloat.Text = "5"
                            TextBoxDelayFloat.Text = "30"
                        End If
                        If ConverterType = "TSEV1000" Then
                            TextBoxMaxInStroom.Text = "-"
                            TextBoxMaxStroom.Text = "25"
                            TextBoxBatteryFullyChargedVoltage.Text = "14.3"
                            TextBoxVoutFloat.Text = "13.8"
                            TextBoxIoutFloat.Text = "5"
                            TextBoxDelayFloat.Text = "30"
                        End If
                        If ConverterType = "TS4002" Then
                            TextBoxMaxInStroom.Text = "-"
                            TextBoxMaxStroom.Text = "25"
                        End If
                        If ConverterType = "TS400" Then
                            CheckBoxTempControl.Enabled = True
                            TextBoxMaxInStroom.Text = "45"
                            TextBoxMaxStroom.Text = "25"
                        End If
                        If ConverterType = "TS200" Then
                            TextBoxMaxInStroom.Text = "30"
                            TextBoxMaxStroom.Text = "16"
                        End If
                        ' Max temperature 60, hysteresis 0.2 and power save 0 are written after
                        ' the type blocks and do not depend on the type.
                        TextBoxMaxTemp.Text = "60"
                        TextBoxHyst.Text = "0.2"
                        TextBoxPowerSaveTime.Text = "0"
                        ' Among the default sets, only the slave path sets LED levels 14.4 and
                        ' 12.5 and TextBoxCurrentthr 10.
                        TextBoxLEDGroen.Text = "14.4"
                        TextBoxLEDGeel.Text = "12.5"
                        TextBoxCurrentthr.Text = "10"
                        CheckBoxPin2.Checked = True
                        CheckBoxPin2Invert.Checked = False
                        ' Pin2 gets threshold 12.3 with hysteresis 0.7 here, against 10.8 and 0.3
                        ' in normal mode.
                        TextBoxPin2Inschakeldrempel.Text = "12.3"
                        TextBoxPin2Hys.Text = "0.7"
                        TextBoxPin2Inschakelvertraging.Text = "5"
                        TextBoxPin2Uitschakelvertraging.Text = "240"

                        ' RadioButtonAANUITInput is not written on this path either. The on/off
                        ' source selection therefore stays as it was, while the input-voltage
                        ' option is unchecked and its boxes are disabled.
                        CheckBoxOnOffInputVoltage.Enabled = True
                        CheckBoxOnOffInputVoltage.Checked = False
                        TextBoxOnOffInputVoltage.Enabled = False
                        TextBoxOnOffInputHys.Enabled = False
                        ' These texts are the 14.4 ones, 13.3 and 0.2, even though the slave
                        ' output is 14.6.
                        TextBoxOnOffInputVoltage.Text = "13.3"
                        TextBoxOnOffInputHys.Text = "0.2"

                        CheckBoxBraratiaBMS.Checked = False

                        CheckBoxPin2Invert.Checked = False

                    End If
                End If

            ' Dual master gets the master values with Pin2 off and BraratiaBMS checked. Any other
            ' mode, slave included, gets the 28.8 set in the Else.
            Case 2
                ' Case 2 begins with the same four resets as case 1. It reads neither DemoMode nor
                ' RadioButtonConverterNormalMode, so the 28.8 set also applies in demo mode and
                ' when no mode button is checked.
                ComboBoxMode.SelectedIndex = 0  'normal mode

                mov.CheckBoxMOV.Checked = False
                CheckBoxAlternatorProtection.Checked = False
                CheckBoxDynamicCurrentMaximum.Checked = False
                If RadioButtonConverterDualModeMaster.Checked = True Then
                    TextBoxOnderspanning.Text = "12.0"
                    TextBoxVoutSet.Text = "14.4"
                    Application.DoEvents()
                    RequestVoutSet = True
                    If ConverterType = "TS1600" Then
                        TextBoxMaxInStroom.Text = "-"
                        TextBoxMaxStroom.Text = "100"
                    End If
                    If ConverterType = "TS16002" Then
                        TextBoxMaxInStroom.Text = "-"
                        TextBoxMaxStroom.Text = "100"

                        mov.CheckBoxMOV.Checked = False


                        TextBoxBatteryFullyChargedVoltage.Text = "14.3"
                        TextBoxVoutFloat.Text = "13.8"
                        TextBoxIoutFloat.Text = "5"
                        TextBoxDelayFloat.Text = "30"
                    End If
                    ' Case 2 master enables temperature control only for TS800, TS800C and TS400.
                    ' The listed types are then unchecked but, unlike in the case 1 master path,
                    ' not disabled, so their Enabled state is left as it was.
                    If ConverterType = "TS800" Then
                        CheckBoxTempControl.Enabled = True
                        TextBoxMaxInStroom.Text = "75"
                        TextBoxMaxStroom.Text = "50"
                    End If
                    If ConverterType = "TS800C" Then
                        CheckBoxTempControl.Enabled = True
                        TextBoxMaxInStroom.Text = "75"
                        TextBoxMaxStroom.Text = "50"
                    End If
                    If ConverterType = "TS800C2" Then
                        TextBoxMaxInStroom.Text = "-"
                        TextBoxMaxStroom.Text = "50"

                        mov.CheckBoxMOV.Checked = False

                    End If
                    If ConverterType = "TS800C3" Then
                        RadioButton74Sec.Checked = True
                        TextBoxMaxInStroom.Text = "-"
                        TextBoxMaxStroom.Text = "50"

                        mov.CheckBoxMOV.Checked = False


                        TextBoxBatteryFullyChargedVoltage.Text = "14.3"
                        TextBoxVoutFloat.Text = "13.8"
                        TextBoxIoutFloat.Text = "5"
                        TextBoxDelayFloat.Text = "30"
                    End If
                    If ConverterType = "TSEV1000" Then
                        TextBoxMaxInStroom.Text = "-"
                        TextBoxMaxStroom.Text = "50"

                        mov.CheckBoxMOV.Checked = False


                        TextBoxBatteryFullyChargedVoltage.Text = "14.3"
                        TextBoxVoutFloat.Text = "13.8"
                        TextBoxIoutFloat.Text = "5"
                        TextBoxDelayFloat.Text = "30"
                    End If
                    If ConverterType = "TS4002" Then
                        TextBoxMaxInStroom.Text = "-"
                        TextBoxMaxStroom.Text = "25"
                    End If
                    If ConverterType = "TS400" Then
                        CheckBoxTempControl.Enabled = True
                        TextBoxMaxInStroom.Text = "45"
                        TextBoxMaxStroom.Text = "25"
                    End If
                    If ConverterType = "TS200" Then

                        TextBoxMaxInStroom.Text = "30"
                        TextBoxMaxStroom.Text = "16"
                    End If
                    If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Then
                        CheckBoxTempControl.Checked = False
                        CheckBoxIndicatorFlash.Checked = True
                    Else : CheckBoxTempControl.Checked = True
                    End If
                    CheckBoxVProtect.Checked = True
                    TextBoxVProtectVoltage.Text = "10"
                    TextBoxVProtectCurrent.Text = "8"
                    CheckBoxTProtect.Checked = False
                    TextBoxTProtectCurrent.Text = "8"
                    TextBoxTProtectTemp1.Text = "0"
                    TextBoxTProtectTemp2.Text = "-5"
                    TextBoxMaxTemp.Text = "60"
                    TextBoxHyst.Text = "0.2"
                    TextBoxPowerSaveTime.Text = "0"
                    TextBoxLEDGroen.Text = "12.5"
                    TextBoxLEDGeel.Text = "11.5"
                    RadioButtonAANUITTril.Checked = True
                    CheckBoxOnOffInputVoltage.Enabled = True
                    CheckBoxOnOffInputVoltage.Checked = False
                    TextBoxOnOffInputVoltage.Enabled = False
                    TextBoxOnOffInputHys.Enabled = False
                    TextBoxOnOffInputVoltage.Text = "13.3"
                    TextBoxOnOffInputHys.Text = "0.2"
                    RadioButtonAANUITInput.Checked = False
                    TextBoxTrilSens.Text = "1"
                    TextBoxTrilInschakelvertraging.Text = "10"
                    TextBoxTrilUitschakelvertraging.Text = "10"
                    TextBoxTrilBlokkeertijd.Text = "1"
                    RequestTrilSet = True
                    CheckBoxPin1.Checked = True
                    TextBoxPin1Uitschakelvertraging.Text = "1"
                    ' Unlike the case 1 master path, Pin2 is left off and BraratiaBMS is checked.
                    CheckBoxPin2.Checked = False
                    CheckBoxPin2Invert.Checked = False
                    ' The Pin2 threshold, hysteresis and delays are still written while Pin2 is
                    ' unchecked. The boxes therefore show the master values 12, 0.3, 5 and 100
                    ' with the pin switched off.
                    TextBoxPin2Inschakeldrempel.Text = "12"
                    TextBoxPin2Hys.Text = "0.3"
                    TextBoxPin2Inschakelvertraging.Text = "5"
                    TextBoxPin2Uitschakelvertraging.Text = "100"
                    CheckBoxBraratiaBMS.Checked = True
                Else
                    ' In the 28.8 set, most levels are twice the 14.4 ones. For example, float
                    ' 13.8 becomes 27.6, on/off input 13.3 becomes 26.6, and VProtect 10 becomes
                    ' 20. Pin2 10.8 becomes 21.6, with hysteresis 0.3 becoming 0.6, and LED
                    ' 12.5/11.5 becomes 25.0/23.0. Onderspanning 22.6 and full-charge 28.7 are not
                    ' exact doubles of 12.2 and 14.3.
                    TextBoxOnderspanning.Text = "22.6"
                    TextBoxVoutSet.Text = "28.8"
                    Application.DoEvents()
                    ' In the 28.8 set, TS1600 and TS16002 disable the temperature box in their own
                    ' blocks. TS800C2, TS800C3, TSEV1000 and TS4002 are only unchecked by the list
                    ' check further down and keep their Enabled state.
                    If ConverterType = "TS1600" Then
                        CheckBoxTempControl.Checked = False
                        CheckBoxTempControl.Enabled = False
                        TextBoxMaxInStroom.Text = "-"
                        TextBoxMaxStroom.Text = "50"
                    End If
                    If ConverterType = "TS16002" Then
                        CheckBoxTempControl.Checked = False
                        CheckBoxTempControl.Enabled = False
                        TextBoxMaxInStroom.Text = "-"
                        TextBoxMaxStroom.Text = "50"

                        mov.CheckBoxMOV.Checked = False


                        ' Fully charged 28.7 is 0.1 below the 28.8 output, the same gap as 14.3
                        ' below 14.4. Float 27.6 is exactly twice 13.8. Float current 5 and delay
                        ' 30 are not scaled.
                        TextBoxBatteryFullyChargedVoltage.Text = "28.7"
                        TextBoxVoutFloat.Text = "27.6"
                        TextBoxIoutFloat.Text = "5"
                        TextBoxDelayFloat.Text = "30"
                    End If
                    If ConverterType = "TS800" Then
                        CheckBoxTempControl.Enabled = True
                        TextBoxMaxInStroom.Text = "75"
                        TextBoxMaxStroom.Text = "25"
                    End If
                    If ConverterType = "TS800C" Then
                        CheckBoxTempControl.Enabled = True
                        TextBoxMaxInStroom.Text = "75"
                        TextBoxMaxStroom.Text = "25"
                    End If
                    If ConverterType = "TS800C2" Then
                        TextBoxMaxInStroom.Text = "-"
                        TextBoxMaxStroom.Text = "25"

                        mov.CheckBoxMOV.Checked = False

                    End If
                    If ConverterType = "TS800C3" Then
                        RadioButton74Sec.Checked = True
                        TextBoxMaxInStroom.Text = "-"
                        TextBoxMaxStroom.Text = "25"

                        mov.CheckBoxMOV.Checked = False


                        TextBoxBatteryFullyChargedVoltage.Text = "28.7"
                        TextBoxVoutFloat.Text = "27.6"
                        TextBoxIoutFloat.Text = "5"
                        TextBoxDelayFloat.Text = "30"
                    End If
                    If ConverterType = "TSEV1000" Then
                        TextBoxMaxInStroom.Text = "-"
                        TextBoxMaxStroom.Text = "25"

                        mov.CheckBoxMOV.Checked = False


                        TextBoxBatteryFullyChargedVoltage.Text = "28.7"
                        TextBoxVoutFloat.Text = "27.6"
                        TextBoxIoutFloat.Text = "5"
                        TextBoxDelayFloat.Text = "30"
                    End If
                    ' Max current in the 28.8 set is mostly half the 14.4 value, e.g. 100 becomes
                    ' 50 and 50 becomes 25. The three smallest types get their own values: TS4002
                    ' goes from 25 to 15, TS400 from 25 to 13, and TS200 from 16 to 6.
                    If ConverterType = "TS4002" Then
                        TextBoxMaxInStroom.Text = "-"
                        TextBoxMaxStroom.Text = "15"
                    End If
                    If ConverterType = "TS400" Then
                        CheckBoxTempControl.Enabled = True
                        TextBoxMaxInStroom.Text = "45"
                        TextBoxMaxStroom.Text = "13"
                    End If
                    If ConverterType = "TS200" Then
                        TextBoxMaxInStroom.Text = "30"
                        TextBoxMaxStroom.Text = "6"
                    End If
                    If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Then
                        CheckBoxTempControl.Checked = False
                        CheckBoxIndicatorFlash.Checked = True
                    Else : CheckBoxTempControl.Checked = True
                    End If
                    CheckBoxVProtect.Checked = True
                    TextBoxVProtectVoltage.Text = "20"
                    TextBoxVProtectCurrent.Text = "8"
                    CheckBoxTProtect.Checked = False
                    TextBoxTProtectCurrent.Text = "8"
                    TextBoxTProtectTemp1.Text = "0"
                    TextBoxTProtectTemp2.Text = "-5"
                    ' In this set max temperature drops from 60 to 58 and TextBoxHyst doubles from
                    ' 0.2 to 0.4. Case 4, also at output 28.8, keeps hysteresis 0.2.
                    TextBoxMaxTemp.Text = "58"
                    TextBoxHyst.Text = "0.4"
                    TextBoxPowerSaveTime.Text = "0"
                    TextBoxLEDGroen.Text = "25.0"
                    TextBoxLEDGeel.Text = "23.0"
                    RadioButtonAANUITTril.Checked = True
                    CheckBoxOnOffInputVoltage.Enabled = True
                    CheckBoxOnOffInputVoltage.Checked = False
                    TextBoxOnOffInputVoltage.Enabled = False
                    TextBoxOnOffInputHys.Enabled = False
                    TextBoxOnOffInputVoltage.Text = "26.6"
                    ' On/off input hysteresis 0.4 is twice the 0.2 of the 14.4 sets, in step with
                    ' the level doubled from 13.3 to 26.6.
                    TextBoxOnOffInputHys.Text = "0.4"
                    RadioButtonAANUITInput.Checked = False
                    TextBoxTrilSens.Text = "1"
                    ' The Tril and Pin1 timing values are not scaled with the voltage. They equal
                    ' the normal-mode 15, 1, 1 and 3.
                    TextBoxTrilInschakelvertraging.Text = "15"
                    TextBoxTrilUitschakelvertraging.Text = "1"
                    TextBoxTrilBlokkeertijd.Text = "1"
                    CheckBoxPin1.Checked = True
                    TextBoxPin1Uitschakelvertraging.Text = "3"
                    CheckBoxPin2.Checked = True
                    CheckBoxPin2Invert.Checked = False
                    TextBoxPin2Inschakeldrempel.Text = "21.6"
                    TextBoxPin2Hys.Text = "0.6"
                    TextBoxPin2Inschakelvertraging.Text = "5"
                    TextBoxPin2Uitschakelvertraging.Text = "240"
                    CheckBoxBraratiaBMS.Enabled = True
                    CheckBoxBraratiaBMS.Checked = False

                End If
            ' The file path reads none of ConverterType, DemoMode or the mode radio buttons. Every
            ' control it changes is named by a line in the file, apart from the three resets it
            ' makes before the parse loop.
            Case 3
                ' Any exception from here to End Try ends the file load with a message.
                ' Controls already written from the file keep their new values.
                Try
                    ' Wacht is called with 500 before the dialog is prepared. Since it sits inside
                    ' the Try, an exception from it ends in the same message as a failed read.
                    Call Wacht(500)
                    '#####################################
                    ' read settings file
                    '#####################################

                    OpenFileDialog1.Filter = "Settings file (*.txt)|*.txt|Settings file (*.*)|*.*"
                    ' The dialog opens in PathSettingsFiles_Last. FileName is cleared so no
                    ' earlier name is preselected.
                    OpenFileDialog1.InitialDirectory = PathSettingsFiles_Last
                    OpenFileDialog1.Title = "Select a settings file"
                    OpenFileDialog1.FileName = ""

                    ' Cancelling or closing the dialog skips the whole load without a message.
                    ' Only the focus change after End Try still runs.
                    If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                        ' LastFileName is set before the existence check, so it changes even when
                        ' the file is then not read.
                        LastFileName = NamefromPath(OpenFileDialog1.FileName, False)
                        If System.IO.File.Exists(OpenFileDialog1.FileName) Then
                            ' The file is opened with the Visual Basic file-number functions under
                            ' number 1. An exception from FileOpen, LineInput or FileClose leaves
                            ' this block and lands in the Catch below.
                            FileOpen(1, OpenFileDialog1.FileName, OpenMode.Input)
                            ' The whole file is collected into hstr before any parsing starts, so
                            ' the parse never reads from the file itself.
                            Dim hstr As String = ""
                            Do Until EOF(1)
                                ' Every line, the last one included, ends in CRLF for the parser
                                ' below, whatever the file used.
                                hstr = hstr + LineInput(1) + vbCrLf
                            Loop
                            ' The file is closed before parsing, and everything after this point
                            ' works only on hstr.
                            FileClose(1)
                            ' Setting and Value hold the two halves of the current line. Among the
                            ' integers, p1 and p2 mark the start and end of that line, lh holds a
                            ' found position, and l holds the text length. pl first holds the
                            ' marker position and is then reused as the number of setting lines;
                            ' ps counts lines.
                            Dim Tag, Setting, Value As String
                            Dim l, p1, p2, lh, pl, ps As Integer

                            ' The marker may appear anywhere in the text. Without it, no control
                            ' on the form changes.
                            pl = InStr(1, hstr, "Converter settings")
                            If pl > 0 Then
                                ' l is taken before the header is cut off. It keeps that original
                                ' length for the rest of the parse, including the fallback when no
                                ' CRLF is found.
                                l = Len(hstr)
                                ps = 0
                                p1 = 1
                                ' This counts lines by hopping from one CRLF to the next. Take "A"
                                ' CRLF "B" CRLF, length 6. The first pass finds a CRLF at 2, so p1
                                ' = 4, and 4 + 2 <= 6 keeps going. The second pass finds one at 5,
                                ' so p1 = 7, and 9 > 6 ends the loop with ps = 2.
                                Do
                                    ps = ps + 1
                                    lh = InStr(p1, hstr, vbCrLf)
                                    ' InStr returns 0 when no CRLF remains. The loop then ends
                                    ' with the current pass already counted in ps.
                                    If lh = 0 Then Exit Do

                                    ' A trailing empty line is not counted. For "A" CRLF CRLF, of
                                    ' length 5, the first pass sets p1 to 4, and 6 > 5 ends the
                                    ' loop with ps = 1.
                                    p1 = lh + 2
                                Loop While p1 + 2 <= l
                                ' With the header, the empty line and two setting lines, four
                                ' CRLFs give ps = 4 and pl = 2, so exactly the two setting lines
                                ' are parsed.
                                pl = ps - 2                 'less the header line and the empty line dropped below
                                ps = 0
                                p1 = 1
                                ' p2 here is the position of the CRLF that ends the header line.
                                ' It is used only for the cut that follows.
                                p2 = InStr(p1, hstr, vbCrLf)

                                ' This drops the first line plus the two characters after its
                                ' CRLF, which are the next line's CRLF when that line is empty.
                                ' For "Converter settings" CRLF CRLF "TextBoxHyst=0.2", p2 is 19
                                ' and the text restarts at position 23 with "TextBoxHyst". The
                                ' file is therefore expected to have one empty line after the
                                ' header line.
                                hstr = Mid(hstr, p2 + 4)

                                ' Only the mode combo, mov.CheckBoxMOV and RadioButton74Sec are
                                ' reset before the file is applied. Every control not named in the
                                ' file keeps its current value.
                                ComboBoxMode.SelectedIndex = 0  'NORMAL MODE

                                mov.CheckBoxMOV.Checked = False


                                RadioButton74Sec.Checked = True
                                ' The loop is a Do ... Loop While, so it parses one line even when
                                ' pl is 0 or negative. For a file holding only the header and its
                                ' empty line, hstr is empty after the cut and that single pass
                                ' yields an empty Setting, which matches no name.
                                Do
                                    ps = ps + 1
                                    p2 = InStr(p1, hstr, vbCrLf)
                                    ' Every line in hstr ends in CRLF, so p2 is 0 only when p1 has
                                    ' passed the last one. p2 then takes l, the original length,
                                    ' and Mid returns only the characters that exist, which gives
                                    ' an empty or shortened string.
                                    If p2 = 0 Then p2 = l
                                    Tag = Mid(hstr, p1, p2 - p1)
                                    ' Each line is split at the first "=" after its start, so
                                    ' "TextBoxHyst=0.2" gives Setting "TextBoxHyst" and Value
                                    ' "0.2". Names are compared exactly: a name with different
                                    ' case or extra spaces matches nothing and is skipped.
                                    lh = InStr(p1, hstr, "=")
                                    ' A line without "=" is not ignored in every case. Setting
                                    ' becomes the whole line and Value becomes empty, so a bare
                                    ' "CheckBoxPin1" line unchecks that box, and a bare text box
                                    ' name clears the text of that box.
                                    If lh = 0 Or lh > p2 Then lh = p2       'a line without "=" sets nothing
                                    Setting = Mid(hstr, p1, lh - p1)
                                    ' The length is p2 - lh - 1. For "TextBoxHyst=0.2" at p1 = 1,
                                    ' lh is 12 and p2 is 16, so Value is the 3 characters from
                                    ' position 13, "0.2". When lh equals p2, the length would be
                                    ' -1, and Math.Max turns it into 0.
                                    Value = Mid(hstr, lh + 1, Math.Max(p2 - (lh + 1), 0))
                                    ' Writing a different text first makes the second assignment
                                    ' always change the box. Its change handling therefore runs
                                    ' even when the file holds the value already shown.
                                    ' TextBoxMaxTemp, TextBoxOnderspanning and TextBoxMaxStroom
                                    ' below follow the same pattern.
                                    If Setting = "TextBoxVoutSet" Then TextBoxVoutSet.Text = "100" : TextBoxVoutSet.Text = Value : MovVout1 = Value
                                    ' The second and third output voltages and currents go only
                                    ' into the Mov variables, not into controls on this form.
                                    If Setting = "TextBoxVoutSet2" Then MovVout2 = Value
                                    If Setting = "TextBoxVoutSet3" Then MovVout3 = Value

                                    ' The file text reaches TextBoxMaxInStroom even if a demo
                                    ' default set has hidden or disabled the box.
                                    If Setting = "TextBoxMaxInStroom" Then TextBoxMaxInStroom.Text = Value
                                    If Setting = "TextBoxMaxTemp" Then TextBoxMaxTemp.Text = "0" : TextBoxMaxTemp.Text = Value
                                    ' If the file value equals the placeholder, 11.09 here or
                                    ' "100" for the output voltage, the second assignment leaves
                                    ' the text unchanged. In that case only the change to the
                                    ' placeholder itself takes place.
                                    If Setting = "TextBoxOnderspanning" Then TextBoxOnderspanning.Text = "11.09" : TextBoxOnderspanning.Text = Value
                                    ' Value is written as it stands, with no trimming or range
                                    ' check. "TextBoxHyst= 0.2" therefore puts " 0.2", leading
                                    ' space included, into the box.
                                    If Setting = "TextBoxHyst" Then TextBoxHyst.Text = Value
                                    If Setting = "TextBoxMaxStroom" Then TextBoxMaxStroom.Text = "0" : TextBoxMaxStroom.Text = Value
                                    ' MovVout1 is the only Mov value that also appears in a
                                    ' control on this form. There is no MovIout1 here, so the
                                    ' first current goes only to TextBoxMaxStroom.
                                    If Setting = "TextBoxMaxStroom2" Then MovIout2 = Value
                                    If Setting = "TextBoxMaxStroom3" Then MovIout3 = Value

                                    If Setting = "TextBoxPowerSaveTime" Then TextBoxPowerSaveTime.Text = Value
                                    If Setting = "TextBoxLEDGroen" Then TextBoxLEDGroen.Text = Value
                                    If Setting = "TextBoxLEDGeel" Then TextBoxLEDGeel.Text = Value
                                    ' In this routine, TextBoxCurrentthr is written only here and
                                    ' in the slave default set.
                                    If Setting = "TextBoxCurrentthr" Then TextBoxCurrentthr.Text = Value
                                    ' The file writes TextBoxTrilSens and
                                    ' TextBoxSensorFilterReduction even when a TSEV1000 demo set
                                    ' has disabled them.
                                    If Setting = "TextBoxTrilSens" Then TextBoxTrilSens.Text = Value
                                    If Setting = "TextBoxSensorFilterReduction" Then TextBoxSensorFilterReduction.Text = Value
                                    If Setting = "TextBoxTrilInschakelvertraging" Then TextBoxTrilInschakelvertraging.Text = Value
                                    If Setting = "TextBoxTrilUitschakelvertraging" Then TextBoxTrilUitschakelvertraging.Text = Value
                                    If Setting = "TextBoxTrilBlokkeertijd" Then TextBoxTrilBlokkeertijd.Text = Value
                                    If Setting = "TextBoxPin1Uitschakelvertraging" Then TextBoxPin1Uitschakelvertraging.Text = Value
                                    If Setting = "TextBoxPin2Inschakeldrempel" Then TextBoxPin2Inschakeldrempel.Text = Value
                                    If Setting = "TextBoxPin2Hys" Then TextBoxPin2Hys.Text = Value
                                    If Setting = "TextBoxPin2Inschakelvertraging" Then TextBoxPin2Inschakelvertraging.Text = Value
                                    If Setting = "TextBoxPin2Uitschakelvertraging" Then TextBoxPin2Uitschakelvertraging.Text = Value
                                    ' Only the exact value "1" checks the box. Any other value,
                                    ' an empty one included, unchecks it. Every check box and
                                    ' radio button line below works the same way.
                                    If Setting = "CheckBoxIndicatorFlash" Then If Value = "1" Then CheckBoxIndicatorFlash.Checked = True Else CheckBoxIndicatorFlash.Checked = False
                                    ' The file key is "CheckBoxMOV", without the mov prefix, and
                                    ' it maps to the check box on mov. That box was cleared before
                                    ' the loop, so a file without this key leaves it unchecked.
                                    If Setting = "CheckBoxMOV" Then If Value = "1" Then mov.CheckBoxMOV.Checked = True Else mov.CheckBoxMOV.Checked = False
                                    If Setting = "CheckBoxBraratiaBMS" Then If Value = "1" Then CheckBoxBraratiaBMS.Checked = True Else CheckBoxBraratiaBMS.Checked = False
                                    If Setting = "CheckBoxVProtect" Then If Value = "1" Then CheckBoxVProtect.Checked = True Else CheckBoxVProtect.Checked = False
                                    If Setting = "CheckBoxTempControl" Then If Value = "1" Then CheckBoxTempControl.Checked = True Else CheckBoxTempControl.Checked = False
                                    If Setting = "CheckBoxTProtect" Then If Value = "1" Then CheckBoxTProtect.Checked = True Else CheckBoxTProtect.Checked = False
                                    ' Each mode radio button is written from its own line, in file
                                    ' order. This routine does not check that exactly one of them
                                    ' ends up checked. Cases 1 and 2 read these buttons the next
                                    ' time defaults are loaded.
                                    If Setting = "RadioButtonConverterNormalMode" Then If Value = "1" Then RadioButtonConverterNormalMode.Checked = True Else RadioButtonConverterNormalMode.Checked = False
                                    If Setting = "RadioButtonConverterDualModeMaster" Then If Value = "1" Then RadioButtonConverterDualModeMaster.Checked = True Else RadioButtonConverterDualModeMaster.Checked = False
                                    If Setting = "RadioButtonConverterDualModeSlave" Then If Value = "1" Then RadioButtonConverterDualModeSlave.Checked = True Else RadioButtonConverterDualModeSlave.Checked = False
                                    ' CheckBoxCurrentSource is written only from a settings file.
                                    ' No default set in this routine touches it.
                                    If Setting = "CheckBoxCurrentSource" Then If Value = "1" Then CheckBoxCurrentSource.Checked = True Else CheckBoxCurrentSource.Checked = False
                                    ' This key and CheckBoxAlternatorProtection both set
                                    ' PanelDCM.Enabled. The panel ends up following whichever of
                                    ' the two comes later in the file.
                                    If Setting = "CheckBoxDynamicCurrentMaximum" Then If Value = "1" Then CheckBoxDynamicCurrentMaximum.Checked = True : PanelDCM.Enabled = True Else CheckBoxDynamicCurrentMaximum.Checked = False : PanelDCM.Enabled = False
                                    If Setting = "CheckBoxAlternatorProtection" Then If Value = "1" Then CheckBoxAlternatorProtection.Checked = True : PanelDCM.Enabled = True Else CheckBoxAlternatorProtection.Checked = False : PanelDCM.Enabled = False

                                    ' RadioButtonAANUITInput is handled apart from
                                    ' RadioButtonAANUITTril. A value other than "1" only unchecks
                                    ' it and selects nothing else.
                                    If Setting = "RadioButtonAANUITInput" Then If Value = "1" Then RadioButtonAANUITInput.Checked = True Else RadioButtonAANUITInput.Checked = False
                                    ' A value other than "1" also unchecks and disables
                                    ' CheckBoxOnOffInputVoltage. A CheckBoxOnOffInputVoltage line
                                    ' later in the file can check it again but does not re-enable
                                    ' it.
                                    If Setting = "RadioButtonAANUITTril" Then If Value = "1" Then RadioButtonAANUITTril.Checked = True : CheckBoxOnOffInputVoltage.Enabled = True Else RadioButtonAANUITTril.Checked = False : CheckBoxOnOffInputVoltage.Enabled = False : CheckBoxOnOffInputVoltage.Checked = False

                                    ' The check box also enables or disables its voltage and
                                    ' hysteresis boxes, so those follow the file value.
                                    If Setting = "CheckBoxOnOffInputVoltage" Then If Value = "1" Then CheckBoxOnOffInputVoltage.Checked = True : TextBoxOnOffInputVoltage.Enabled = True : TextBoxOnOffInputHys.Enabled = True Else CheckBoxOnOffInputVoltage.Checked = False : TextBoxOnOffInputVoltage.Enabled = False : TextBoxOnOffInputHys.Enabled = False
                                    ' These texts are written whether or not the voltage and
                                    ' hysteresis boxes end up enabled.
                                    If Setting = "TextBoxOnOffInputVoltage" Then TextBoxOnOffInputVoltage.Text = Value
                                    If Setting = "TextBoxOnOffInputHys" Then TextBoxOnOffInputHys.Text = Value

                                    ' The protection values are plain text copies. They are not
                                    ' adjusted to the output voltage read from the same file.
                                    If Setting = "TextBoxVProtectVoltage" Then TextBoxVProtectVoltage.Text = Value
                                    If Setting = "TextBoxVProtectCurrent" Then TextBoxVProtectCurrent.Text = Value
                                    If Setting = "TextBoxTProtectCurrent" Then TextBoxTProtectCurrent.Text = Value
                                    If Setting = "TextBoxTProtectTemp1" Then TextBoxTProtectTemp1.Text = Value
                                    If Setting = "TextBoxTProtectTemp2" Then TextBoxTProtectTemp2.Text = Value

                                    ' The float values are written for every type, including types
                                    ' whose default sets never fill them.
                                    If Setting = "TextBoxBatteryFullyChargedVoltage" Then TextBoxBatteryFullyChargedVoltage.Text = Value
                                    If Setting = "TextBoxVoutFloat" Then TextBoxVoutFloat.Text = Value
                                    If Setting = "TextBoxIoutFloat" Then TextBoxIoutFloat.Text = Value
                                    If Setting = "TextBoxDelayFloat" Then TextBoxDelayFloat.Text = Value

                                    If Setting = "CheckBoxPin1" Then If Value = "1" Then CheckBoxPin1.Checked = True Else CheckBoxPin1.Checked = False
                                    If Setting = "CheckBoxPin2" Then If Value = "1" Then CheckBoxPin2.Checked = True Else CheckBoxPin2.Checked = False
                                    If Setting = "CheckBoxPin2Invert" Then If Value = "1" Then CheckBoxPin2Invert.Checked = True Else CheckBoxPin2Invert.Checked = False
                                    ' Only this key updates LabelSetting74Unit. A file without it
                                    ' leaves the sec radio button checked from above and the unit
                                    ' label unchanged.
                                    If Setting = "RadioButton74Min" Then If Value = "1" Then RadioButton74Min.Checked = True : LabelSetting74Unit.Text = "min" Else RadioButton74Sec.Checked = True : LabelSetting74Unit.Text = "sec"

                                    ' CheckBoxPIN1Powerdown is set only here. The default sets
                                    ' leave it as it was.
                                    If Setting = "CheckBoxPIN1Powerdown" Then If Value = "1" Then CheckBoxPIN1Powerdown.Checked = True Else CheckBoxPIN1Powerdown.Checked = False
                                    If Setting = "CheckBoxTProtect" Then If Value = "1" Then CheckBoxTProtect.Checked = True Else CheckBoxTProtect.Checked = False
                                    ' CheckBoxNoise.Checked is written only from a file. The demo
                                    ' default sets change only whether the box is enabled.
                                    If Setting = "CheckBoxNoise" Then If Value = "1" Then CheckBoxNoise.Checked = True Else CheckBoxNoise.Checked = False

                                    ' Skips the CRLF to reach the start of the next line.
                                    p1 = p2 + 2
                                Loop While ps < pl
                            Else
                                ' When the marker text is absent, the controls are left untouched.
                                MsgBox("The selected file Is Not a converter settings file.", MsgBoxStyle.Information)
                            End If
                        Else
                            ' This message appears when the chosen path no longer exists after the
                            ' dialog has closed. No control has been changed at that point.
                            MsgBox("The selected file could Not be opened.", MsgBoxStyle.Information)
                        End If
                    End If
                Catch ex As Exception
                    ' One message covers every exception type, and the exception itself is neither
                    ' shown nor kept.
                    MsgBox("The selected file could not be read completely.", MsgBoxStyle.Information)
                End Try
                ' This runs whether the dialog was confirmed, cancelled or the load failed.
                GroupBoxMonitor.Focus()
            ' Case 4 uses output 28.8 with VProtect 20, LED 25.0/23.0 and max temperature 58. It
            ' keeps Onderspanning 12.2, Pin2 10.8/0.3 and the Tril values of normal mode.
            Case 4
                ' Case 4 reads neither DemoMode nor the mode radio buttons, and applies the same
                ' set in every mode.
                ComboBoxMode.SelectedIndex = 0  'normal mode
                mov.CheckBoxMOV.Checked = False
                CheckBoxAlternatorProtection.Checked = False
                CheckBoxDynamicCurrentMaximum.Checked = False
                ' Temperature control is decided here before the voltages. Unlike case 5, it is
                ' not decided again after the type blocks.
                If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Then
                    CheckBoxTempControl.Checked = False
                    CheckBoxIndicatorFlash.Checked = True
                Else
                    CheckBoxTempControl.Checked = True
                End If
                TextBoxOnderspanning.Text = "12.2"
                TextBoxVoutSet.Text = "28.8"
                Application.DoEvents()
                ' TS1600 and TS16002 get 50 here, half of their 14.4 value. The TS800 family gets
                ' 20, not the 25 of the case 2 28.8 set.
                If ConverterType = "TS1600" Then
                    TextBoxMaxInStroom.Text = "-"
                    TextBoxMaxStroom.Text = "50"
                End If
                If ConverterType = "TS16002" Then
                    TextBoxMaxInStroom.Text = "-"
                    TextBoxMaxStroom.Text = "50"

                    mov.CheckBoxMOV.Checked = False


                    TextBoxBatteryFullyChargedVoltage.Text = "28.7"
                    TextBoxVoutFloat.Text = "27.6"
                    TextBoxIoutFloat.Text = "5"
                    TextBoxDelayFloat.Text = "30"
                End If
                ' Unlike the other default sets, this case does not enable CheckBoxTempControl for
                ' TS800, TS800C or TS400. Max currents are 20 for the TS800 types, 10 for TS400
                ' and TS4002, and 5 for TS200.
                If ConverterType = "TS800" Then
                    TextBoxMaxInStroom.Text = "75"
                    TextBoxMaxStroom.Text = "20"
                End If
                If ConverterType = "TS800C" Then
                    TextBoxMaxInStroom.Text = "75"
                    TextBoxMaxStroom.Text = "20"
                End If
                If ConverterType = "TS800C2" Then
                    TextBoxMaxInStroom.Text = "-"
                    TextBoxMaxStroom.Text = "20"
                End If
                If ConverterType = "TS800C3" Then
                    RadioButton74Sec.Checked = True

                    TextBoxMaxInStroom.Text = "-"
                    TextBoxMaxStroom.Text = "20"

                    mov.CheckBoxMOV.Checked = False


                    TextBoxBatteryFullyChargedVoltage.Text = "28.7"
                    TextBoxVoutFloat.Text = "27.6"
                    TextBoxIoutFloat.Text = "5"
                    TextBoxDelayFloat.Text = "30"
                End If
                If ConverterType = "TSEV1000" Then
                    TextBoxMaxInStroom.Text = "-"
                    TextBoxMaxStroom.Text = "20"

                    mov.CheckBoxMOV.Checked = False


                    TextBoxBatteryFullyChargedVoltage.Text = "28.7"
                    TextBoxVoutFloat.Text = "27.6"
                    TextBoxIoutFloat.Text = "5"
                    TextBoxDelayFloat.Text = "30"
                End If
                If ConverterType = "TS400" Then
                    TextBoxMaxInStroom.Text = "45"
                    TextBoxMaxStroom.Text = "10"
                End If
                If ConverterType = "TS4002" Then
                    TextBoxMaxInStroom.Text = "-"
                    TextBoxMaxStroom.Text = "10"
                End If
                If ConverterType = "TS200" Then
                    TextBoxMaxInStroom.Text = "30"
                    TextBoxMaxStroom.Text = "5"
                End If
                CheckBoxVProtect.Checked = True
                TextBoxVProtectVoltage.Text = "20"
                TextBoxVProtectCurrent.Text = "8"
                CheckBoxTProtect.Checked = False
                TextBoxTProtectCurrent.Text = "8"
                TextBoxTProtectTemp1.Text = "0"
                TextBoxTProtectTemp2.Text = "-5"
                TextBoxMaxTemp.Text = "58"
                TextBoxHyst.Text = "0.2"
                TextBoxPowerSaveTime.Text = "0"
                TextBoxLEDGroen.Text = "25.0"
                TextBoxLEDGeel.Text = "23.0"
                RadioButtonAANUITTril.Checked = True
                CheckBoxOnOffInputVoltage.Enabled = True
                CheckBoxOnOffInputVoltage.Checked = False
                ' This case does not write the on/off input voltage and hysteresis texts, so those
                ' boxes keep their previous values.
                TextBoxOnOffInputVoltage.Enabled = False
                TextBoxOnOffInputHys.Enabled = False
                RadioButtonAANUITInput.Checked = False
                TextBoxTrilSens.Text = "1"
                TextBoxTrilInschakelvertraging.Text = "15"
                TextBoxTrilUitschakelvertraging.Text = "1"
                TextBoxTrilBlokkeertijd.Text = "1"
                CheckBoxPin1.Checked = True
                TextBoxPin1Uitschakelvertraging.Text = "3"
                CheckBoxPin2.Checked = True
                CheckBoxPin2Invert.Checked = False
                TextBoxPin2Inschakeldrempel.Text = "10.8"
                TextBoxPin2Hys.Text = "0.3"
                TextBoxPin2Inschakelvertraging.Text = "5"
                TextBoxPin2Uitschakelvertraging.Text = "240"
                CheckBoxBraratiaBMS.Enabled = True
                CheckBoxBraratiaBMS.Checked = False
            ' Case 5 uses output 14.4 with LED 12.5/11.5 and the normal-mode max currents. It
            ' pairs these with Onderspanning 22.6, on/off input 26.6/0.4 and Pin2 21.6/0.6, as in
            ' the 28.8 set.
            Case 5
                ' Like case 4, case 5 reads neither DemoMode nor the mode radio buttons.
                ComboBoxMode.SelectedIndex = 0  'normal mode
                mov.CheckBoxMOV.Checked = False
                CheckBoxAlternatorProtection.Checked = False
                CheckBoxDynamicCurrentMaximum.Checked = False
                If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Then
                    CheckBoxTempControl.Checked = False
                    CheckBoxIndicatorFlash.Checked = True
                Else
                    CheckBoxTempControl.Checked = True
                End If
                TextBoxOnderspanning.Text = "22.6"
                TextBoxVoutSet.Text = "14.4"
                Application.DoEvents()
                If ConverterType = "TS1600" Then
                    TextBoxMaxInStroom.Text = "-"
                    TextBoxMaxStroom.Text = "100"
                End If
                If ConverterType = "TS16002" Then
                    TextBoxMaxInStroom.Text = "-"
                    TextBoxMaxStroom.Text = "100"

                    TextBoxBatteryFullyChargedVoltage.Text = "14.3"
                    TextBoxVoutFloat.Text = "13.8"
                    TextBoxIoutFloat.Text = "5"
                    TextBoxDelayFloat.Text = "30"
                End If
                ' TS800, TS800C and TS400 enable the temperature box here, between the two list
                ' checks. The second check then leaves it checked and enabled for them.
                If ConverterType = "TS800" Then
                    CheckBoxTempControl.Enabled = True
                    TextBoxMaxInStroom.Text = "75"
                    TextBoxMaxStroom.Text = "50"
                End If
                If ConverterType = "TS800C" Then
                    CheckBoxTempControl.Enabled = True
                    TextBoxMaxInStroom.Text = "75"
                    TextBoxMaxStroom.Text = "50"
                End If
                If ConverterType = "TS800C2" Then
                    TextBoxMaxInStroom.Text = "-"
                    TextBoxMaxStroom.Text = "50"
                End If
                If ConverterType = "TS800C3" Then
                    RadioButton74Sec.Checked = True
                    TextBoxMaxInStroom.Text = "-"
                    TextBoxMaxStroom.Text = "50"
                    TextBoxBatteryFullyChargedVoltage.Text = "14.3"
                    TextBoxVoutFloat.Text = "13.8"
                    TextBoxIoutFloat.Text = "5"
                    TextBoxDelayFloat.Text = "30"
                End If
                If ConverterType = "TSEV1000" Then
                    TextBoxMaxInStroom.Text = "-"
                    TextBoxMaxStroom.Text = "50"
                    TextBoxBatteryFullyChargedVoltage.Text = "14.3"
                    TextBoxVoutFloat.Text = "13.8"
                    TextBoxIoutFloat.Text = "5"
                    TextBoxDelayFloat.Text = "30"
                End If
                If ConverterType = "TS4002" Then
                    TextBoxMaxInStroom.Text = "-"
                    TextBoxMaxStroom.Text = "25"
                End If
                If ConverterType = "TS400" Then
                    CheckBoxTempControl.Enabled = True
                    TextBoxMaxInStroom.Text = "45"
                    TextBoxMaxStroom.Text = "25"
                End If
                If ConverterType = "TS200" Then
                    TextBoxMaxInStroom.Text = "30"
                    TextBoxMaxStroom.Text = "16"
                End If
                If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Then
                    CheckBoxTempControl.Checked = False
                    CheckBoxIndicatorFlash.Checked = True
                Else : CheckBoxTempControl.Checked = True
                End If
                ' The protection and temperature values are the 14.4 ones, VProtect 10 and
                ' hysteresis 0.2. VProtect 10 therefore sits well below Onderspanning 22.6 in this
                ' set.
                CheckBoxVProtect.Checked = True
                TextBoxVProtectVoltage.Text = "10"
                TextBoxVProtectCurrent.Text = "8"
                CheckBoxTProtect.Checked = False
                TextBoxTProtectCurrent.Text = "8"
                TextBoxTProtectTemp2.Text = "-5"
                TextBoxTProtectTemp1.Text = "0"
                TextBoxMaxTemp.Text = "60"
                TextBoxHyst.Text = "0.2"
                TextBoxPowerSaveTime.Text = "0"
                TextBoxLEDGroen.Text = "12.5"
                TextBoxLEDGeel.Text = "11.5"
                RadioButtonAANUITTril.Checked = True
                CheckBoxOnOffInputVoltage.Enabled = True
                CheckBoxOnOffInputVoltage.Checked = False
                TextBoxOnOffInputVoltage.Enabled = False
                TextBoxOnOffInputHys.Enabled = False
                TextBoxOnOffInputVoltage.Text = "26.6"
                TextBoxOnOffInputHys.Text = "0.4"
                CheckBoxOnOffInputVoltage.Enabled = True
                RadioButtonAANUITInput.Checked = False
                TextBoxTrilSens.Text = "1"
                TextBoxTrilInschakelvertraging.Text = "15"
                TextBoxTrilUitschakelvertraging.Text = "1"
                TextBoxTrilBlokkeertijd.Text = "1"
                CheckBoxPin1.Checked = True
                TextBoxPin1Uitschakelvertraging.Text = "3"
                TextBoxSensorFilterReduction.Text = "0"
                CheckBoxPin2.Checked = True
                CheckBoxPin2Invert.Checked = False
                TextBoxPin2Inschakeldrempel.Text = "21.6"
                TextBoxPin2Hys.Text = "0.6"
                TextBoxPin2Inschakelvertraging.Text = "5"
                TextBoxPin2Uitschakelvertraging.Text = "240"
                CheckBoxBraratiaBMS.Enabled = True
                CheckBoxBraratiaBMS.Checked = False

        End Select
        ' OpenSelect is cleared after every case, including a cancelled dialog or a failed load. A
        ' repeated call then only resets LabelTrileenheid1 until a new choice is stored.
        OpenSelect = 0
        ' This DoEvents runs after the clear. A handler that reads OpenSelect during it sees 0,
        ' meaning no pending choice.
        Application.DoEvents()
    End Sub
End Class
End Namespace
