Imports System.IO.Ports
Imports System.Security

Imports System.Threading

Imports System.Threading.Thread

Namespace RenteRa
Partial Public Class main
    Inherits System.Windows.Forms.Form

#Region "Configuratie uitlezen"

    ''' <summary>
    ''' Reads the converter's identity and stored settings over the serial link and fills the form
    ''' from them. It locks the UI, then queries version data. Next, a Select on ConverterType
    ''' decides which controls apply and how many setting bytes (NumModelVar) to fetch. It then
    ''' makes up to four attempts to read the settings block and decode Recbuf into text boxes,
    ''' check boxes and module fields. The UI is unlocked, and the procedure returns, only after a
    ''' complete successful read. Any exception ends it with a message box.
    ''' </summary>
    Private Sub LoadConfig()
        Try
            ' pos holds InStr positions and, being a Byte, tops out at 255. w holds single bytes
            ' or 16-bit words. ADC and vous1 are Double so correction factors and scaling keep
            ' their fractions.
            Dim pos As Byte
            Dim b As Byte
            Dim w As Integer
            Dim vous1, spanningsdeler, ADC As Double
            Dim tek, ietx, motx, eetx As Byte
            Dim teki, ieti, moti, eeti As Byte
            Dim tSByte1, tSByte2 As SByte

            ' Toolbar, group boxes and buttons stay disabled for the whole read, so nothing can be
            ' opened, saved or sent while Recbuf is being filled. The success path re-enables all
            ' of them except ButtonRefresh and ButtonSendSettings, which are not switched back on
            ' here.
            OpenToolStripButton.Enabled = False
            SaveToolStripButton.Enabled = False
            OptionsToolStripButton.Enabled = False

            GroupBoxSettings.Enabled = False
            GroupBoxMonitor.Enabled = False
            GroupBoxHelp.Enabled = False

            ButtonRefresh.Enabled = False
            ButtonSendSettings.Enabled = False
            ButtonReset.Enabled = False

            ' The three indicator labels take the form's background until a read succeeds; only
            ' then do they get lime, yellow and red.
            LabelGroen.BackColor = Me.BackColor
            LabelGeel.BackColor = Me.BackColor
            LabelRood.BackColor = Me.BackColor
            CheckBoxTempControl.Enabled = False
            CheckBoxVProtect.Enabled = False
            CheckBoxTProtect.Enabled = False
            ' BraratiaBMS starts enabled and is disabled later only when the settings show slave
            ' mode.
            CheckBoxBraratiaBMS.Enabled = True
            ' Both protection flags start False and are raised only by the per-type Select below.
            ' Because that Select has no Case Else, an unlisted ConverterType leaves both off.
            VProtectEnabled = False
            TProtectEnabled = False
            ' The fourth temperature row is hidden by default; only the types whose Case sets it
            ' Visible show it.
            LabelIndex5Text4.Visible = False
            LabelTemperatuur4.Visible = False
            LabelCelcius4.Visible = False

            ' TextBoxOnderspanning is given the same colours as TextBoxVoutSet, so it starts each
            ' load in that look.
            TextBoxOnderspanning.BackColor = TextBoxVoutSet.BackColor
            TextBoxOnderspanning.ForeColor = TextBoxVoutSet.ForeColor

            TextBoxMaxInStroom.Enabled = True

            ' NumModelVar is used twice: as the last character of the settings request and as the
            ' reply length passed to CommS. The default of 54 survives only where the Select below
            ' leaves it: TS200, and TS800/TS400/TS800C below their version thresholds. In those
            ' cases no Recbuf index above 53 is read. Every branch that reads bytes 54 and up runs
            ' only where NumModelVar has been raised to 70 or 78.
            NumModelVar = 54 'Aantal uit te lezen settings

            ' The date is fetched before the version number, so the version display below can
            ' append it in brackets for these three types.
            If ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then  'lees softwareversie datum
                ' If this request fails, softwareversiedatum keeps its earlier value, and that
                ' earlier value is the one shown after the version.
                If CommS(5, 8, 1000, ChrW(ModelAddress) & ChrW(&H11) & ChrW(0) & ChrW(&HD0) & ChrW(8)) Then    'lees softwareversie datum
                    softwareversiedatum = SoftwareVersieDatumUitRecBuf()
                End If
            End If

            ' The version string is the first 8 reply bytes. The two-digit SoftwareversieNummer
            ' derived from it drives every version test in the Select below. If this request
            ' fails, both keep their previous values.
            If CommS(2, 8, 200, ChrW(ModelAddress) & ChrW(&H20)) Then    'lees softwareversienummer
                softwareversie = StringUitRecBuf(0, 8)
                ToolStripStatusSoftwareversie.Text = softwareversie     'versienummer tonen

                If ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
                    ' Only these three types show the date; TS800C2 shares the 'v' parsing but not
                    ' the date.
                    If ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then ToolStripStatusSoftwareversie.Text = softwareversie & " (" & softwareversiedatum & ")"

                    ' For these types the number is built from the two characters after the first
                    ' lowercase 'v'. With 'v' at position 5 and '1','3' at positions 6 and 7, it
                    ' is 1*10+3 = 13. With no 'v', pos falls back to 6 and positions 7 and 8 are
                    ' used.
                    pos = InStr(1, softwareversie, "v", CompareMethod.Binary)
                    If pos = 0 Then pos = 6  'zet X
                    SoftwareversieNummer = Val(Mid$(softwareversie, pos + 1, 1)) * 10 + Val(Mid$(softwareversie, pos + 2, 1))
                Else
                    ' Other types take the characters on either side of the first '.'. With '.' at
                    ' position 5, '1' before it and '6' after it, the result is 16. Val of a
                    ' non-digit gives 0, so a missing digit counts as zero.
                    pos = InStr(1, softwareversie, ".", CompareMethod.Binary)
                    If pos = 0 Then pos = 6  'zet X
                    SoftwareversieNummer = Val(Mid$(softwareversie, pos - 1, 1)) * 10 + Val(Mid$(softwareversie, pos + 1, 1))
                End If

            End If

            If ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
                ' Recbuf(0) selects SpFactor, the scale for raw 16-bit words on these three types.
                ' A value of 2 gives 0.003125; 1 and any other value, including 0, give 0.00125. A
                ' raw 4608 thus shows as 14.4 or 5.76. If the request fails, InaDevice and
                ' SpFactor keep their earlier values.
                If CommS(5, 1, 200, Chr(ModelAddress) & Chr(&H66)) Then    'lees SpFactor INA (0 - onbekend)
                    Select Case Recbuf(0)
                        Case 1
                            InaDevice = "INA226"
                            SpFactor = 0.00125
                        Case 2
                            InaDevice = "INA238"
                            SpFactor = 0.003125
                        Case Else
                            InaDevice = "INA226"
                            SpFactor = 0.00125
                    End Select
                End If
            End If


            ' This is set before the Select so that types which don't override it show the (1..5)
            ' range.
            LabelTrileenheid1.Text = "(1..5)"
            ' Each Case enables the controls and status rows its ConverterType uses and sets
            ' NumModelVar. Types with no Case keep the defaults set above.
            Select Case ConverterType
                Case "TS1600"
                    TextBoxMaxInStroom.Enabled = False
                    CheckBoxIndicatorFlash.Enabled = True
                    CheckBoxVProtect.Enabled = True
                    CheckBoxTProtect.Enabled = True
                    VProtectEnabled = True
                    TProtectEnabled = True
                    CheckBoxPin2Invert.Enabled = True

                    LabelTemperatuur.Visible = True
                    LabelTemperatuur2.Visible = True
                    LabelTemperatuur3.Visible = True
                    LabelIndex5Text1.Visible = True
                    LabelIndex5Text2.Visible = True
                    LabelIndex5Text3.Visible = True
                    LabelCelcius1.Visible = True
                    LabelCelcius2.Visible = True
                    LabelIndex5Text1.Text = "Temperature board:"
                    LabelIndex5Text2.Text = "Temperature mosfet:"
                    LabelIndex5Text3.Text = "Temperature mosfet:"

                    LabelIndex23Text.Text = "Maximum temperature:"
                    LabelTempTS1600max.Visible = True
                    LabelTempTS1600eenheid.Visible = True

                    LabelIndex5Text4.Visible = True
                    LabelTemperatuur4.Visible = True
                    LabelCelcius4.Visible = True

                    ' TS1600 reads the 70-byte block regardless of firmware version.
                    NumModelVar = 70
                Case "TS16002"
                    ' On TS16002 the DCM and alternator-protection boxes depend on firmware:
                    ' version 12 enables DCM only, and 13 or higher enables both.
                    If SoftwareversieNummer >= 12 Then CheckBoxDynamicCurrentMaximum.Enabled = True Else CheckBoxDynamicCurrentMaximum.Enabled = False
                    If SoftwareversieNummer >= 13 Then CheckBoxAlternatorProtection.Enabled = True Else CheckBoxAlternatorProtection.Enabled = False
                    LabelTrileenheid1.Text = "(1..10)"

                    TextBoxMaxInStroom.Enabled = False
                    CheckBoxIndicatorFlash.Enabled = True
                    CheckBoxVProtect.Enabled = True
                    CheckBoxTProtect.Enabled = True
                    VProtectEnabled = True
                    TProtectEnabled = True
                    CheckBoxPin2Invert.Enabled = True

                    LabelTemperatuur.Visible = True
                    LabelTemperatuur2.Visible = True
                    LabelTemperatuur3.Visible = True
                    LabelIndex5Text1.Visible = True
                    LabelIndex5Text2.Visible = True
                    LabelIndex5Text3.Visible = True
                    LabelCelcius1.Visible = True
                    LabelCelcius2.Visible = True
                    LabelIndex5Text1.Text = "Temperature board:"
                    LabelIndex5Text2.Text = "Temperature mosfet:"
                    LabelIndex5Text3.Text = "Temperature mosfet:"

                    LabelIndex23Text.Text = "Maximum temperature:"
                    LabelTempTS1600max.Visible = True
                    LabelTempTS1600eenheid.Visible = True

                    ' These types hide the maximum input current row and enable the float
                    ' settings. Whether the float settings stay enabled is decided again after the
                    ' settings are read, from the MOV bit.
                    LabelIndex21Text.Visible = False
                    LabelIndex21.Visible = False
                    TextBoxMaxInStroom.Visible = False
                    Label21.Visible = False
                    FloatSettingsEnabled()

                    LabelIndex5Text4.Visible = True
                    LabelTemperatuur4.Visible = True
                    LabelCelcius4.Visible = True

                    NumModelVar = 70
                Case "TS800C2"
                    TextBoxMaxInStroom.Enabled = False
                    CheckBoxIndicatorFlash.Enabled = True
                    CheckBoxVProtect.Enabled = True
                    CheckBoxTProtect.Enabled = True
                    VProtectEnabled = True
                    TProtectEnabled = True
                    CheckBoxPin2Invert.Enabled = True

                    LabelTemperatuur.Visible = True
                    LabelTemperatuur2.Visible = True
                    LabelTemperatuur3.Visible = True
                    LabelIndex5Text1.Visible = True
                    LabelIndex5Text2.Visible = True
                    LabelIndex5Text3.Visible = True
                    LabelCelcius1.Visible = True
                    LabelCelcius2.Visible = True
                    LabelIndex5Text1.Text = "Temperature board:"
                    LabelIndex5Text2.Text = "Temperature mosfet:"
                    LabelIndex5Text3.Text = "Temperature mosfet:"

                    LabelIndex23Text.Text = "Maximum temperature:"
                    LabelTempTS1600max.Visible = True
                    LabelTempTS1600eenheid.Visible = True

                    LabelIndex5Text4.Visible = True
                    LabelTemperatuur4.Visible = True
                    LabelCelcius4.Visible = True

                    NumModelVar = 70
                Case "TS800C3"
                    ' PanelSetting74Unit is enabled from version 12 on; nothing in this procedure
                    ' disables it.
                    If SoftwareversieNummer >= 12 Then PanelSetting74Unit.Enabled = True
                    LabelTrileenheid1.Text = "(1..10)"

                    TextBoxMaxInStroom.Enabled = False
                    CheckBoxIndicatorFlash.Enabled = True
                    CheckBoxVProtect.Enabled = True
                    CheckBoxTProtect.Enabled = True
                    VProtectEnabled = True
                    TProtectEnabled = True
                    CheckBoxPin2Invert.Enabled = True

                    LabelTemperatuur.Visible = True
                    LabelTemperatuur2.Visible = True
                    LabelTemperatuur3.Visible = True
                    LabelIndex5Text1.Visible = True
                    LabelIndex5Text2.Visible = True
                    LabelIndex5Text3.Visible = True
                    LabelCelcius1.Visible = True
                    LabelCelcius2.Visible = True
                    LabelIndex5Text1.Text = "Temperature board:"
                    LabelIndex5Text2.Text = "Temperature mosfet:"
                    LabelIndex5Text3.Text = "Temperature mosfet:"

                    LabelIndex23Text.Text = "Maximum temperature:"
                    LabelTempTS1600max.Visible = True
                    LabelTempTS1600eenheid.Visible = True

                    LabelIndex21Text.Visible = False
                    LabelIndex21.Visible = False
                    TextBoxMaxInStroom.Visible = False
                    Label21.Visible = False
                    FloatSettingsEnabled()

                    LabelIndex5Text4.Visible = True
                    LabelTemperatuur4.Visible = True
                    LabelCelcius4.Visible = True

                    ' TS800C3 and TSEV1000 request 78 setting bytes; the other types in this
                    ' family request 70.
                    NumModelVar = 78
                Case "TSEV1000"
                    ' TSEV1000 shows the clock button and relabels the Tril on/off option. It
                    ' disables the tril sensitivity, sensor filter and fourth temperature
                    ' controls, which it still makes visible further down.
                    ButtonTimeClock.Visible = True
                    RadioButtonAANUITTril.Text = "Converter wakeup by clock"
                    LabelIndex51Text.Enabled = False        'Temperature sensitivity Tril
                    LabelIndex52Text.Enabled = False        'Sensor filter reduction factor
                    LabelTrileenheid1.Enabled = False
                    LabelSensorFilterReductionEenheid.Enabled = False
                    TextBoxTrilSens.Enabled = False
                    TextBoxSensorFilterReduction.Enabled = False
                    LabelIndex5Text4.Enabled = False
                    LabelTemperatuur4.Enabled = False
                    LabelCelcius4.Enabled = False

                    TextBoxMaxInStroom.Enabled = False
                    CheckBoxIndicatorFlash.Enabled = True
                    CheckBoxVProtect.Enabled = True
                    ' The temperature protection box stays disabled here even though
                    ' TProtectEnabled is set True for this type.
                    CheckBoxTProtect.Enabled = False
                    VProtectEnabled = True
                    TProtectEnabled = True
                    CheckBoxPin2Invert.Enabled = True

                    LabelTemperatuur.Visible = True
                    LabelTemperatuur2.Visible = True
                    LabelTemperatuur3.Visible = True
                    LabelIndex5Text1.Visible = True
                    LabelIndex5Text2.Visible = True
                    LabelIndex5Text3.Visible = True
                    LabelCelcius1.Visible = True
                    LabelCelcius2.Visible = True
                    LabelIndex5Text1.Text = "Temperature board:"
                    LabelIndex5Text2.Text = "Temperature mosfet:"
                    LabelIndex5Text3.Text = "Temperature mosfet:"

                    LabelIndex23Text.Text = "Maximum temperature:"
                    LabelTempTS1600max.Visible = True
                    LabelTempTS1600eenheid.Visible = True

                    LabelIndex21Text.Visible = False
                    LabelIndex21.Visible = False
                    TextBoxMaxInStroom.Visible = False
                    Label21.Visible = False
                    FloatSettingsEnabled()

                    LabelIndex5Text4.Visible = True
                    LabelTemperatuur4.Visible = True
                    LabelCelcius4.Visible = True

                    NumModelVar = 78
                Case "TS4002"
                    TextBoxMaxInStroom.Enabled = False
                    CheckBoxIndicatorFlash.Enabled = True
                    CheckBoxVProtect.Enabled = True
                    ' TS4002 and TS100 turn temperature protection off both in the check box and
                    ' in TProtectEnabled.
                    CheckBoxTProtect.Enabled = False
                    VProtectEnabled = True
                    TProtectEnabled = False
                    CheckBoxPin2Invert.Enabled = True

                    LabelTemperatuur.Visible = True
                    LabelTemperatuur2.Visible = True
                    LabelTemperatuur3.Visible = True
                    LabelIndex5Text1.Visible = True
                    LabelIndex5Text2.Visible = True
                    LabelIndex5Text3.Visible = True
                    LabelCelcius1.Visible = True
                    LabelCelcius2.Visible = True
                    LabelIndex5Text1.Text = "Temperature board:"
                    LabelIndex5Text2.Text = "Temperature mosfet:"
                    LabelIndex5Text3.Text = "Temperature mosfet:"

                    LabelIndex23Text.Text = "Maximum temperature:"
                    LabelTempTS1600max.Visible = True
                    LabelTempTS1600eenheid.Visible = True

                    NumModelVar = 70

                Case "TS100"
                    TextBoxMaxInStroom.Enabled = False
                    CheckBoxIndicatorFlash.Enabled = True
                    CheckBoxVProtect.Enabled = True
                    CheckBoxTProtect.Enabled = False
                    VProtectEnabled = True
                    TProtectEnabled = False
                    CheckBoxPin2Invert.Enabled = True

                    LabelTemperatuur.Visible = True
                    LabelTemperatuur2.Visible = True
                    LabelTemperatuur3.Visible = True
                    LabelIndex5Text1.Visible = True
                    LabelIndex5Text2.Visible = True
                    LabelIndex5Text3.Visible = True
                    LabelCelcius1.Visible = True
                    LabelCelcius2.Visible = True
                    LabelIndex5Text1.Text = "Temperature board:"
                    LabelIndex5Text2.Text = "Temperature mosfet:"
                    LabelIndex5Text3.Text = "Temperature mosfet:"

                    ' Unlike the other types in this group, TS100 does not show the maximum
                    ' temperature result label.
                    LabelIndex23Text.Text = "Maximum temperature:"

                    LabelIndex5Text4.Visible = True
                    LabelTemperatuur4.Visible = True
                    LabelCelcius4.Visible = True

                    NumModelVar = 70
                ' TS800 starts with the input current box enabled and unlocks features by
                ' firmware. Above 10 it enables pin 2 invert; from 15 the noise filter; from 16
                ' the 70-byte block, temperature control and voltage protection, with the input
                ' current box disabled; from 18 indicator flash; from 19 the voltage follower.
                Case "TS800"
                    TextBoxMaxInStroom.Enabled = True
                    If SoftwareversieNummer > 10 Then CheckBoxPin2Invert.Enabled = True
                    If SoftwareversieNummer >= 15 Then CheckBoxNoise.Enabled = True
                    If SoftwareversieNummer >= 16 Then
                        NumModelVar = 70

                        TextBoxMaxInStroom.Enabled = False
                        CheckBoxTempControl.Enabled = True
                        CheckBoxVProtect.Enabled = True
                        VProtectEnabled = True
                    End If
                    If SoftwareversieNummer >= 18 Then CheckBoxIndicatorFlash.Enabled = True Else CheckBoxIndicatorFlash.Enabled = False
                    If SoftwareversieNummer >= 19 Then
                        CheckBoxVoltageFollower.Enabled = True
                    Else
                        CheckBoxVoltageFollower.Enabled = False
                        ' Below 19 the follower is also unchecked. The byte 1 bit read later still
                        ' sets Checked from the device.
                        CheckBoxVoltageFollower.Checked = False
                    End If
                    ' TS800, TS400, TS800C and TS200 show only the single pcb temperature row.
                    LabelTemperatuur.Visible = True
                    LabelTemperatuur2.Visible = False
                    LabelTemperatuur3.Visible = False
                    LabelIndex5Text1.Visible = True
                    LabelIndex5Text2.Visible = False
                    LabelIndex5Text3.Visible = False
                    LabelCelcius1.Visible = False
                    LabelCelcius2.Visible = False

                    LabelIndex5Text1.Text = "Temperature pcb:"
                Case "TS800C"
                    ' For TS800C no other request has been sent since the version read, so Recbuf
                    ' still holds the version reply here. The number is recomputed from the 'v'
                    ' digits, using 10 when there is no 'v', and replaces the '.'-based value
                    ' found above.
                    softwareversie = StringUitRecBuf(0, 8)
                    ToolStripStatusSoftwareversie.Text = softwareversie     'versienummer tonen

                    'Bepaal hier het aantal settings en uitleeszone (address)
                    pos = InStr(1, softwareversie, "v", CompareMethod.Binary)
                    If pos = 0 Then
                        SoftwareversieNummer = 10
                    Else
                        SoftwareversieNummer = Val(Mid$(softwareversie, pos + 1, 1)) * 10 + Val(Mid$(softwareversie, pos + 2, 1))
                    End If
                    ' TS800C thresholds: above 10 enables pin 2 invert and 11 the noise filter.
                    ' Version 12 raises the block to 70 bytes. Version 13 enables temperature
                    ' control, both protections and the fourth temperature row and disables the
                    ' input current box. Version 15 enables indicator flash.
                    If SoftwareversieNummer > 10 Then CheckBoxPin2Invert.Enabled = True                  'nieuw in versie >= v11
                    If SoftwareversieNummer >= 11 Then CheckBoxNoise.Enabled = True                  'nieuw in versie >= v11
                    If SoftwareversieNummer >= 12 Then NumModelVar = 70                  'nieuw in versie >= v12
                    If SoftwareversieNummer >= 13 Then
                        TextBoxMaxInStroom.Enabled = False
                        CheckBoxTempControl.Enabled = True
                        CheckBoxVProtect.Enabled = True
                        CheckBoxTProtect.Enabled = True
                        VProtectEnabled = True
                        TProtectEnabled = True

                        LabelIndex5Text4.Visible = True
                        LabelTemperatuur4.Visible = True
                        LabelCelcius4.Visible = True
                    End If
                    If SoftwareversieNummer >= 15 Then CheckBoxIndicatorFlash.Enabled = True Else CheckBoxIndicatorFlash.Enabled = False  'nieuw in versie >= v15
                    LabelTemperatuur.Visible = True
                    LabelTemperatuur2.Visible = False
                    LabelTemperatuur3.Visible = False
                    LabelIndex5Text1.Visible = True
                    LabelIndex5Text2.Visible = False
                    LabelIndex5Text3.Visible = False
                    LabelCelcius1.Visible = False
                    LabelCelcius2.Visible = False

                    LabelIndex5Text1.Text = "Temperature pcb:"

                ' TS400 follows the TS800 version thresholds, except that it has no voltage
                ' follower.
                Case "TS400"
                    TextBoxMaxInStroom.Enabled = True
                    If SoftwareversieNummer > 10 Then CheckBoxPin2Invert.Enabled = True
                    If SoftwareversieNummer >= 15 Then CheckBoxNoise.Enabled = True
                    If SoftwareversieNummer >= 16 Then
                        NumModelVar = 70

                        TextBoxMaxInStroom.Enabled = False
                        CheckBoxTempControl.Enabled = True
                        CheckBoxVProtect.Enabled = True
                        VProtectEnabled = True
                    End If
                    If SoftwareversieNummer >= 18 Then CheckBoxIndicatorFlash.Enabled = True Else CheckBoxIndicatorFlash.Enabled = False
                    LabelTemperatuur.Visible = True
                    LabelTemperatuur2.Visible = False
                    LabelTemperatuur3.Visible = False
                    LabelIndex5Text1.Visible = True
                    LabelIndex5Text2.Visible = False
                    LabelIndex5Text3.Visible = False
                    LabelCelcius1.Visible = False
                    LabelCelcius2.Visible = False

                    LabelIndex5Text1.Text = "Temperature pcb:"

                Case "TS200"
                    TextBoxMaxInStroom.Enabled = True
                    ' TS200 enables pin 2 invert from version 10 itself; TS800 and TS400 require a
                    ' version above 10.
                    If SoftwareversieNummer >= 10 Then CheckBoxPin2Invert.Enabled = True

                    LabelTemperatuur.Visible = True
                    LabelTemperatuur2.Visible = False
                    LabelTemperatuur3.Visible = False
                    LabelIndex5Text1.Visible = True
                    LabelIndex5Text2.Visible = False
                    LabelIndex5Text3.Visible = False
                    LabelCelcius1.Visible = False
                    LabelCelcius2.Visible = False

                    LabelIndex5Text1.Text = "Temperature pcb:"

            End Select


            ' Pending window messages are processed so the control changes above are painted
            ' before the slower reads begin.
            Application.DoEvents()

            Dim voct As Byte

            ' Up to four attempts, voct 0 to 3. An attempt that reads the settings block returns
            ' from the procedure. A failed attempt calls Wacht(100), closes the port and loops.
            ' The fourth failure leaves the loop with the controls still disabled.
            For voct = 0 To 3              '4 x proberen
                Application.DoEvents()
                Wacht(20)

                ' IgnoreChange stays True while the controls are filled and is cleared only after
                ' a complete successful read.
                IgnoreChange = True

                If ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
                    'Zet hier de maximum uitgangsstroom voor MOV
                    If CommS(5, 2, 200, Chr(ModelAddress) & Chr(&H57)) Then
                        If Recbuf(0) > 50 Then
                            MovIout2 = "50"
                        Else
                            MovIout2 = Format(Recbuf(0))
                        End If
                        If Recbuf(0) = 0 Then MovIout2 = ""
                        If Recbuf(1) > 50 Then
                            MovIout3 = "50"
                        Else
                            MovIout3 = Format(Recbuf(1))
                        End If
                        If Recbuf(1) = 0 Then MovIout3 = ""
                    End If
                End If

                ' The 16-byte reply carries the serial number low byte first in bytes 14 and 15:
                ' 0x2C and 0x01 give 1*256+44 = 300. Bytes 0 to 2 are kept unchanged as the three
                ' stroomfactor bytes.
                If CommS(5, 16, 1000, Chr(ModelAddress) & Chr(&HE9)) Then    'lees nadere informatie
                    ToolStripStatusSerienummer.Text = "device serial number: " & Format(Recbuf(15) * 256 + Recbuf(14))
                    stroomfactor_byte1 = Recbuf(0)
                    stroomfactor_byte2 = Recbuf(1)
                    stroomfactor_byte3 = Recbuf(2)
                End If

                If ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
                    ' The SOC reply holds big-endian words scaled by SpFactor: bytes 0-1 are the
                    ' fully charged voltage and bytes 6-7 the float voltage. For example, 11520 *
                    ' 0.00125 = 14.40. Bytes 4 and 5 are the float current and delay, copied
                    ' unscaled.
                    If CommS(5, 8, 200, Chr(ModelAddress) & Chr(&H30)) Then    'nieuwe SOC-settings
                        w = (Recbuf(0) * 256 + Recbuf(1))
                        TextBoxBatteryFullyChargedVoltage.Text = Format(w * SpFactor, "0.00")
                        Dim st1 As String
                        st1 = TextBoxBatteryFullyChargedVoltage.Text
                        ' Format follows the current culture and may write a decimal comma, but
                        ' Val only understands a point. Without the swap, "14,40" would back up as
                        ' 14 instead of 14.4.
                        pos = InStr(1, st1, ",", CompareMethod.Binary)
                        If pos > 0 Then st1 = st1.Replace(",", ".") Else st1 = st1
                        TextBoxBatteryFullyChargedVoltageBackup = Val(st1) 'Back-up nodig (voor indien Config te traag afsluit)

                        w = (Recbuf(6) * 256 + Recbuf(7))
                        TextBoxVoutFloat.Text = Format(w * SpFactor, "0.00")
                        Dim stf As String
                        stf = TextBoxVoutFloat.Text
                        pos = InStr(1, stf, ",", CompareMethod.Binary)
                        If pos > 0 Then stf = stf.Replace(",", ".") Else stf = stf
                        TextBoxVoutFloatBackup = Val(stf) 'Back-up nodig (voor indien Config te traag afsluit)
                        TextBoxIoutFloat.Text = Format(Recbuf(4))
                        TextBoxIoutFloatBackup = Recbuf(4)
                        TextBoxDelayFloat.Text = Format(Recbuf(5))
                        TextBoxDelayFloatBackup = Recbuf(5)
                    End If

                End If

                Wacht(20)

                ' Every field decoded below comes from fixed offsets in this one settings reply,
                ' so its byte layout and NumModelVar must match the converter type.
                If CommS(5, NumModelVar, 1000, ChrW(ModelAddress) & ChrW(&H11) & ChrW(&H1F) & ChrW(&H2A) & ChrW(NumModelVar)) Then    'lees settings

                    ' The on/off input boxes are cleared first because only some types and
                    ' versions fill them below; for the rest they stay empty.
                    TextBoxOnOffInputVoltage.Text = ""
                    TextBoxOnOffInputHys.Text = ""

                    ' Byte 0 is a bit field tested mask by mask, from 1 up to 128. For instance,
                    ' 73 = 64+8+1 sets the Tril on/off, PIN2Enable and Onderspanningsbeveiliging
                    ' flags and clears all the others.
                    b = Recbuf(0)               'Controleer welke bits van byte 0 met settings aan/uit staan
                    ' A clear bit 1 unchecks the undervoltage box. The bit 64 test further down
                    ' runs later and sets that box from the device again.
                    If (b And 1) > 0 Then           'AAN-UIT via Tril selecteren
                        RadioButtonAANUITTril.Checked = True
                        CheckBoxOnOffInputVoltage.Enabled = True
                        CheckBoxPin1.Enabled = True
                    Else
                        RadioButtonAANUITTril.Checked = False
                        CheckBoxOnOffInputVoltage.Enabled = False
                        CheckBoxOnOffInputVoltage.Checked = False
                    End If

                    ' This test runs after the Tril test, so when bits 1 and 2 are both set, pin 1
                    ' ends up disabled.
                    If (b And 2) > 0 Then           'AAN-UIT via INPUT selecteren
                        RadioButtonAANUITInput.Checked = True
                        CheckBoxPin1.Enabled = False
                        CheckBoxPIN1Powerdown.Enabled = True
                    Else
                        RadioButtonAANUITInput.Checked = False
                        CheckBoxPIN1Powerdown.Enabled = False
                        CheckBoxPIN1Powerdown.Checked = False
                    End If

                    ' The pin 1 and pin 2 bits enable their dependent text boxes when set. A clear
                    ' bit does not disable them, so those boxes keep the state they had before.
                    If (b And 4) > 0 Then           'PIN1Disable?
                        CheckBoxPin1.Checked = True
                        TextBoxPin1Uitschakelvertraging.Enabled = True
                    Else
                        CheckBoxPin1.Checked = False
                    End If

                    If (b And 8) > 0 Then           'PIN2Enable?
                        CheckBoxPin2.Checked = True
                        TextBoxPin2Inschakeldrempel.Enabled = True
                        TextBoxPin2Hys.Enabled = True
                        TextBoxPin2Inschakelvertraging.Enabled = True
                        TextBoxPin2Uitschakelvertraging.Enabled = True
                    Else
                        CheckBoxPin2.Checked = False
                    End If

                    If (b And 16) > 0 Then          'PIN2Invert?
                        CheckBoxPin2Invert.Checked = True
                    Else
                        CheckBoxPin2Invert.Checked = False
                    End If

                    ' Bit 32 is applied after the bit 2 Else, which unchecked the powerdown box,
                    ' so a set bit 32 checks it again even when input mode is off.
                    If (b And 32) > 0 Then          'PIN1Powerdown?
                        CheckBoxPIN1Powerdown.Checked = True
                    Else
                        CheckBoxPIN1Powerdown.Checked = False
                    End If

                    If (b And 64) > 0 Then          'Onderspanningsbeveiliging?
                        CheckBoxOnOffInputVoltage.Checked = True
                    Else
                        CheckBoxOnOffInputVoltage.Checked = False
                    End If

                    If (b And 128) > 0 Then          'Indicator flash is enabled?
                        CheckBoxIndicatorFlash.Checked = True
                    Else
                        CheckBoxIndicatorFlash.Checked = False
                    End If

                    ' Byte 20 is shown as entered; its row is only made visible in slave mode.
                    TextBoxCurrentthr.Text = Format(Recbuf(20))         'Currentthreshold setting is needed for EV dual-mode application

                    ' From byte 1 only the masks 2, 4, 8 and 16 are read here; bits 1, 32, 64 and
                    ' 128 are ignored.
                    b = Recbuf(1)           'Controleer welke bits van byte 1 met settings aan/uit staan
                    If (b And 2) > 0 Then           'MPPT voltage follower (alleen TS800)
                        CheckBoxVoltageFollower.Checked = True
                    Else
                        CheckBoxVoltageFollower.Checked = False
                    End If

                    ' The MOV flag is stored on the mov form and also shows or hides ComboBoxMode.
                    ' It decides the float settings state at the end of a successful read.
                    If (b And 4) > 0 Then           'mov is enabled?
                        mov.CheckBoxMOV.Checked = True
                        ComboBoxMode.Visible = True
                    Else
                        mov.CheckBoxMOV.Checked = False
                        ComboBoxMode.Visible = False
                    End If

                    If (b And 8) > 0 Then           'Alternator protection is enabled?
                        CheckBoxAlternatorProtection.Checked = True
                    Else
                        CheckBoxAlternatorProtection.Checked = False
                    End If

                    ' Bit 16 selects minutes; otherwise seconds is checked. The unit label follows
                    ' the choice.
                    If (b And 16) > 0 Then        'Voltage protect by minutes
                        RadioButton74Min.Checked = True
                        LabelSetting74Unit.Text = "min"

                    Else
                        RadioButton74Sec.Checked = True
                        LabelSetting74Unit.Text = "sec"
                    End If

                    ' Byte 2 decides the mode: bit 1 means master, else bit 2 means slave, else
                    ' normal mode. Master is tested first, so a byte with both bits set is shown
                    ' as master.
                    b = Recbuf(2)           'Controleer welke bits van byte 2 met settings aan/uit staan
                    If (b And 1) > 0 Then           'Dual mode converter selected?
                        RadioButtonConverterDualModeMaster.Checked = True
                        LabelTrileenheid3.Text = "sec"
                        CheckBoxPin2.Text = "Pin 2 = output 2 (green wire)"
                        LabelSetting18Eenheid.Text = "V (out)"
                    Else
                        LabelTrileenheid3.Text = "min"
                        CheckBoxPin2.Text = "Pin 2 = output 2 (green wire)"
                        LabelSetting18Eenheid.Text = "V (out)"
                        RadioButtonConverterDualModeMaster.Checked = False
                        If (b And 2) > 0 Then           'Dual mode converter selected?
                            RadioButtonConverterDualModeSlave.Checked = True
                            CheckBoxPin1.Text = "Pin 1 = input 1 (purple wire)"
                            CheckBoxPin2.Text = "Pin 2 = output 2 (= ALARM)"
                            LabelSetting18Eenheid.Text = "V (in)"
                            CheckBoxBraratiaBMS.Enabled = False
                        Else
                            RadioButtonConverterDualModeSlave.Checked = False
                            RadioButtonConverterNormalMode.Checked = True
                            CheckBoxBraratiaBMS.Enabled = True
                            LabelIndex28Text.Visible = False
                            LabelCurrentthrEenheid.Visible = False
                            TextBoxCurrentthr.Visible = False
                            LabelIndex28.Visible = False
                        End If

                    End If

                    ' The current threshold row follows the slave radio button alone, which also
                    ' covers the master case.
                    If RadioButtonConverterDualModeSlave.Checked Then
                        LabelIndex28Text.Visible = True
                        LabelCurrentthrEenheid.Visible = True
                        TextBoxCurrentthr.Visible = True
                        LabelIndex28.Visible = True
                    Else
                        LabelIndex28Text.Visible = False
                        LabelCurrentthrEenheid.Visible = False
                        TextBoxCurrentthr.Visible = False
                        LabelIndex28.Visible = False
                    End If

                    ' Bit 4 locks pin 2 as an input. The pin 2 check box is disabled and
                    ' relabelled, and the pin 2 block labels are shown; a clear bit re-enables the
                    ' box and hides them.
                    If (b And 4) > 0 Then           'Braratia BMS-lock?
                        CheckBoxBraratiaBMS.Checked = True
                        CheckBoxPin2.Enabled = False
                        CheckBoxPin2.Text = "Pin 2 = input 2 (green wire)"
                        LabelIndex7.Visible = True
                        LabelIndex7Text.Visible = True
                        LabelPin2BlockActive.Visible = True
                    Else
                        CheckBoxBraratiaBMS.Checked = False
                        CheckBoxPin2.Enabled = True
                        LabelIndex7.Visible = False
                        LabelIndex7Text.Visible = False
                        LabelPin2BlockActive.Visible = False
                    End If

                    If (b And 8) > 0 Then           'DCM function?
                        CheckBoxDynamicCurrentMaximum.Checked = True
                        PanelDCM.Enabled = True
                    Else
                        CheckBoxDynamicCurrentMaximum.Checked = False
                        PanelDCM.Enabled = False
                    End If

                    ' CanTempConfigured mirrors this temperature protection bit.
                    If (b And 16) > 0 Then           'temp protection on?
                        CheckBoxTProtect.Checked = True
                        CanTempConfigured = True
                    Else
                        CheckBoxTProtect.Checked = False
                        CanTempConfigured = False
                    End If

                    ' A set noise bit also enables the noise box, even where the type's version
                    ' test above left it disabled.
                    If (b And 32) > 0 Then           'Noise filter on?       alleen TS800
                        CheckBoxNoise.Checked = True
                        CheckBoxNoise.Enabled = True
                    Else
                        CheckBoxNoise.Checked = False
                    End If

                    If (b And 64) > 0 Then           'Overvoltage protection on?
                        CheckBoxVProtect.Checked = True
                        PanelVProtect.Enabled = True
                    Else
                        CheckBoxVProtect.Checked = False
                        PanelVProtect.Enabled = False
                    End If

                    If (b And 128) > 0 Then           'Temperature controlled switching on?
                        CheckBoxTempControl.Checked = True
                    Else
                        CheckBoxTempControl.Checked = False
                    End If

                    ' Bytes 9 to 12 are the four tril values, shown as plain byte numbers.
                    TextBoxTrilSens.Text = Format(Recbuf(9))
                    TextBoxTrilInschakelvertraging.Text = Format(Recbuf(10))
                    TextBoxTrilUitschakelvertraging.Text = Format(Recbuf(11))
                    TextBoxTrilBlokkeertijd.Text = Format(Recbuf(12))

                    ' Hysteresis is one byte scaled as w/1024*2/0.0636. TSEV1000 divides by 0.13
                    ' instead, and the remaining older types multiply by 2.048 instead of 2. For w
                    ' = 32 the result is 32/1024*2/0.0636 = 0.98, shown as "1.0".
                    w = Recbuf(15)
                    If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or
                            ConverterType = "TS800C3" Or ConverterType = "TS4002" Or ConverterType = "TS100" Then
                        TextBoxHyst.Text = Format(w / 1024 * 2 / 0.0636, "0.0")
                    Else
                        If ConverterType = "TSEV1000" Then
                            TextBoxHyst.Text = Format(w / 1024 * 2 / 0.13, "0.0")
                        Else
                            TextBoxHyst.Text = Format(w / 1024 * 2.048 / 0.0636, "0.0")
                        End If
                    End If

                    ' Byte 7 is the maximum current, also kept as a string in MaxStroomConfigured.
                    ' Byte 8 is the maximum temperature.
                    TextBoxMaxStroom.Text = Format(Recbuf(7))
                    MaxStroomConfigured = Format(Recbuf(7))
                    TextBoxMaxTemp.Text = Format(Recbuf(8))

                    If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or
                            ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Then
                        ' The displayed maximum is the stored byte plus 25, so 60 shows as "85".
                        LabelTempTS1600max.Text = Format(Val(TextBoxMaxTemp.Text) + 25)
                    End If

                    ' The newer types show "-" for input current and disable temperature control.
                    ' Older types read the input current from byte 23.
                    If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or
                            ConverterType = "TSEV1000" Or ConverterType = "TS4002" Or ConverterType = "TS100" Then
                        OnOffInputVoltageEnabled = True
                        TextBoxMaxInStroom.Text = "-"
                        CheckBoxTempControl.Enabled = False
                    Else
                        TextBoxMaxInStroom.Text = Format(Recbuf(23))
                    End If

                    ' Bytes 25 and 26 are the power save time and the pin 1 switch-off delay,
                    ' shown unscaled.
                    TextBoxPowerSaveTime.Text = Format(Recbuf(25))
                    TextBoxPin1Uitschakelvertraging.Text = Format(Recbuf(26))

                    If ConverterType = "TSEV1000" Then
                    Else
                        ' Sensor filter reduction is offered only when the version string begins
                        ' with "ts". TSEV1000 keeps these controls as its Case left them.
                        If Mid(softwareversie, 1, 2) = "ts" Then    'sensor filter reduction version
                            TextBoxSensorFilterReduction.Enabled = True
                            LabelIndex52.Enabled = True
                            LabelSensorFilterReductionEenheid.Enabled = True
                            LabelIndex52Text.Enabled = True
                        Else
                            TextBoxSensorFilterReduction.Enabled = False
                            LabelIndex52.Enabled = False
                            LabelSensorFilterReductionEenheid.Enabled = False
                            LabelIndex52Text.Enabled = False
                        End If
                    End If

                    ' Bytes 33 to 36 form two sign/magnitude pairs. A sign byte of 0 makes the
                    ' value negative, any other value positive; for example tek = 0 and ietx = 5
                    ' give VinCorrectie = -5.
                    tek = Recbuf(33)
                    ietx = Recbuf(34)
                    motx = Recbuf(35)
                    eetx = Recbuf(36)
                    If tek = 0 Then VinCorrectie = -ietx Else VinCorrectie = ietx
                    If motx = 0 Then VoutCorrectie = -eetx Else VoutCorrectie = eetx

                    Dim REDS As Integer

                    If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or
                            ConverterType = "TSEV1000" Or ConverterType = "TS4002" Or ConverterType = "TS100" Then
                        'lees waarden van Vout setting (18) en mov V out 2 (63) en mov V out 3 (65)
                        REDS = Recbuf(67) * 256 + Recbuf(68)    'Vout setting TS800C2,3, TSEV
                        If REDS < 336 Then
                            vous1 = 28.8 + (336 - REDS) * 0.00625
                            TextBoxVoutSet.Text = Format(vous1, "0.0")
                        Else
                            vous1 = 28.8 - (REDS - 336) * 0.00625
                            TextBoxVoutSet.Text = Format(vous1, "0.0")
                        End If
                        ' For these four types the first MOV voltage and current copy the main
                        ' settings. Words 63-64 and 65-66 give voltages 2 and 3 by the same
                        ' formula, and a word above 4000 yields an empty string. ComboBoxMode is
                        ' reset to its first entry.
                        If ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
                            ComboBoxMode.SelectedIndex = 0
                            MovVout1 = TextBoxVoutSet.Text
                            REDS = Recbuf(63) * 256 + Recbuf(64)
                            If REDS < 336 Then
                                vous1 = 28.8 + (336 - REDS) * 0.00625
                                MovVout2 = Format(vous1, "0.0")
                            Else
                                vous1 = 28.8 - (REDS - 336) * 0.00625
                                MovVout2 = Format(vous1, "0.0")
                                If REDS > 4000 Then MovVout2 = ""
                            End If
                            REDS = Recbuf(65) * 256 + Recbuf(66)
                            If REDS < 336 Then
                                vous1 = 28.8 + (336 - REDS) * 0.00625
                                MovVout3 = Format(vous1, "0.0")
                            Else
                                vous1 = 28.8 - (REDS - 336) * 0.00625
                                MovVout3 = Format(vous1, "0.0")
                                If REDS > 4000 Then MovVout3 = ""
                            End If
                            'Zet hier de maximum uitgangsstroom voor MOV
                            MovIout1 = TextBoxMaxStroom.Text

                        End If
                    Else
                        ' Older types store the output setting in one byte. REDS = 128 gives
                        ' 128/256*10+3.9 = 8.9, then 120/8.9+1+0.2 = 14.68, shown as "14.7".
                        REDS = Recbuf(6)        'Vout setting TS200, TS400, TS800, TS800C
                        spanningsdeler = (REDS / 256 * 10) + 3.9
                        vous1 = 120 / spanningsdeler + 1
                        vous1 = vous1 + 0.2
                        TextBoxVoutSet.Text = Format(vous1, "0.0")
                    End If

                    ' The Vin word from bytes 13-14 is corrected by VinCorrectie per mille before
                    ' scaling. With VinCorrectie = -5, an ADC of 1000 becomes 1000 - 0.005*1000 =
                    ' 995.
                    ADC = Recbuf(13) * 256 + Recbuf(14)    'Vin monitor
                    ADC = ADC + (((VinCorrectie / 1000) * ADC))

                    If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or
                            ConverterType = "TS4002" Or ConverterType = "TS100" Then
                        TextBoxOnderspanning.Text = Format(ADC / 1024 * 2 / 0.0636, "0.0")
                    Else
                        If ConverterType = "TSEV1000" Then
                            TextBoxOnderspanning.Text = Format(ADC / 1024 * 2 / 0.13, "0.0")
                        Else
                            TextBoxOnderspanning.Text = Format(ADC / 1024 * 2.048 / 0.0636, "0.0")
                        End If
                    End If

                    ' On the three SpFactor types the green and yellow thresholds are the raw word
                    ' times SpFactor, with no Vout correction, so raw 11520 with 0.00125 shows
                    ' "14.4". The other types apply VoutCorrectie and then the count scaling.
                    ADC = Recbuf(16) * 256 + Recbuf(17)    'GROEN
                    If ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
                    Else
                        ADC = ADC + (((VoutCorrectie / 1000) * ADC))
                    End If
                    If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or
                            ConverterType = "TSEV1000" Or ConverterType = "TS4002" Or ConverterType = "TS100" Then
                        If ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
                            TextBoxLEDGroen.Text = Format((ADC * SpFactor), "0.0")
                        Else
                            TextBoxLEDGroen.Text = Format(ADC / 1024 * 2 / 0.0636, "0.0")
                        End If
                    Else
                        TextBoxLEDGroen.Text = Format(ADC / 1024 * 2.048 / 0.0636, "0.0")
                    End If

                    ADC = Recbuf(18) * 256 + Recbuf(19)    'GEEL
                    If ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
                    Else
                        ADC = ADC + (((VoutCorrectie / 1000) * ADC))
                    End If
                    If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or
                            ConverterType = "TSEV1000" Or ConverterType = "TS4002" Or ConverterType = "TS100" Then
                        If ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
                            TextBoxLEDGeel.Text = Format((ADC * SpFactor), "0.0")
                        Else
                            TextBoxLEDGeel.Text = Format(ADC / 1024 * 2 / 0.0636, "0.0")
                        End If
                    Else
                        TextBoxLEDGeel.Text = Format(ADC / 1024 * 2.048 / 0.0636, "0.0")
                    End If

                    ' The pin 2 threshold always gets VoutCorrectie and the count scaling, even on
                    ' the SpFactor types, unlike the green and yellow values.
                    ADC = Recbuf(27) * 256 + Recbuf(28)    'Pin2 enable
                    ADC = ADC + (((VoutCorrectie / 1000) * ADC))
                    If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or
                            ConverterType = "TS4002" Or ConverterType = "TS100" Then
                        TextBoxPin2Inschakeldrempel.Text = Format(ADC / 1024 * 2 / 0.0636, "0.0")
                    Else
                        If ConverterType = "TSEV1000" Then
                            TextBoxPin2Inschakeldrempel.Text = Format(ADC / 1024 * 2 / 0.13, "0.0")
                        Else
                            TextBoxPin2Inschakeldrempel.Text = Format(ADC / 1024 * 2.048 / 0.0636, "0.0")
                        End If
                    End If

                    ' Byte 29 is the pin 2 hysteresis, scaled like the other hysteresis byte.
                    w = Recbuf(29)
                    If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or
                            ConverterType = "TS4002" Or ConverterType = "TS100" Then
                        TextBoxPin2Hys.Text = Format(w / 1024 * 2 / 0.0636, "0.0")
                    Else
                        If ConverterType = "TSEV1000" Then
                            TextBoxPin2Hys.Text = Format(w / 1024 * 2 / 0.13, "0.0")
                        Else
                            TextBoxPin2Hys.Text = Format(w / 1024 * 2.048 / 0.0636, "0.0")
                        End If
                    End If

                    ' Bytes 30 to 32 are the pin 2 delays and the sensor filter reduction, shown
                    ' unscaled.
                    TextBoxPin2Inschakelvertraging.Text = Format(Recbuf(30))
                    TextBoxPin2Uitschakelvertraging.Text = Format(Recbuf(31))

                    TextBoxSensorFilterReduction.Text = Format(Recbuf(32))

                    ' The TS400 and TS800 blocks match and run only from version 16. That is the
                    ' version at which their Case raised NumModelVar to 70, so bytes 54 to 59 are
                    ' present in the reply.
                    If ConverterType = "TS400" Then                                     'Alleen voor TS400 met Vin en Vout correctie
                        If SoftwareversieNummer >= 16 Then
                            OnOffInputVoltageEnabled = True
                            ADC = Recbuf(54) * 256 + Recbuf(55)    'Vin monitor
                            ADC = ADC + (((VinCorrectie / 1000) * ADC))
                            TextBoxOnOffInputVoltage.Text = Format(ADC / 1024 * 2.048 / 0.0636, "0.0")

                            w = Recbuf(56)                'Vin hysteresis
                            TextBoxOnOffInputHys.Text = Format(w / 1024 * 2.048 / 0.0636, "0.0")

                            ADC = Recbuf(57) * 256 + Recbuf(58)    'Vprotect
                            ADC = ADC + (((VoutCorrectie / 1000) * ADC))
                            ' A high byte of 255 in the protection word shows "-". The single-byte
                            ' protection current uses the same 255 test.
                            If Recbuf(57) < 255 Then
                                TextBoxVProtectVoltage.Text = Format(ADC / 1024 * 2.048 / 0.0636, "0.0")
                            Else
                                TextBoxVProtectVoltage.Text = "-"
                            End If

                            If Recbuf(59) < 255 Then
                                TextBoxVProtectCurrent.Text = Format(Recbuf(59))
                            Else
                                TextBoxVProtectCurrent.Text = "-"
                            End If
                        End If
                    End If

                    If ConverterType = "TS800" Then                                     'Alleen voor TS800 met Vin en Vout correctie
                        If SoftwareversieNummer >= 16 Then
                            OnOffInputVoltageEnabled = True
                            ADC = Recbuf(54) * 256 + Recbuf(55)    'Vin monitor
                            ADC = ADC + (((VinCorrectie / 1000) * ADC))
                            TextBoxOnOffInputVoltage.Text = Format(ADC / 1024 * 2.048 / 0.0636, "0.0")

                            w = Recbuf(56)                'Vin hysteresis
                            TextBoxOnOffInputHys.Text = Format(w / 1024 * 2.048 / 0.0636, "0.0")

                            ADC = Recbuf(57) * 256 + Recbuf(58)    'Vprotect
                            ADC = ADC + (((VoutCorrectie / 1000) * ADC))
                            If Recbuf(57) < 255 Then
                                TextBoxVProtectVoltage.Text = Format(ADC / 1024 * 2.048 / 0.0636, "0.0")
                            Else
                                TextBoxVProtectVoltage.Text = "-"
                            End If

                            If Recbuf(59) < 255 Then
                                TextBoxVProtectCurrent.Text = Format(Recbuf(59))
                            Else
                                TextBoxVProtectCurrent.Text = "-"
                            End If
                        End If
                    End If

                    ' On TS800C the on/off input values apply from version 12. Protection currents
                    ' and temperatures apply from 13, matching where its Case raised NumModelVar
                    ' and enabled protection.
                    If ConverterType = "TS800C" Then                                     'Alleen voor TS800C met Vin en Vout correctie
                        If SoftwareversieNummer >= 12 Then
                            OnOffInputVoltageEnabled = True
                            ADC = Recbuf(54) * 256 + Recbuf(55)    'Vin monitor
                            ADC = ADC + (((VinCorrectie / 1000) * ADC))
                            TextBoxOnOffInputVoltage.Text = Format(ADC / 1024 * 2.048 / 0.0636, "0.0")

                            w = Recbuf(56)                'Vin hysteresis
                            TextBoxOnOffInputHys.Text = Format(w / 1024 * 2.048 / 0.0636, "0.0")
                        End If

                        If SoftwareversieNummer >= 13 Then
                            ADC = Recbuf(57) * 256 + Recbuf(58)    'Vprotect
                            ADC = ADC + (((VoutCorrectie / 1000) * ADC))
                            If Recbuf(57) < 255 Then
                                TextBoxVProtectVoltage.Text = Format(ADC / 1024 * 2.048 / 0.0636, "0.0")
                            Else
                                TextBoxVProtectVoltage.Text = "-"
                            End If

                            If Recbuf(59) < 255 Then
                                TextBoxVProtectCurrent.Text = Format(Recbuf(59))
                            Else
                                TextBoxVProtectCurrent.Text = "-"
                            End If

                            If Recbuf(60) < 255 Then
                                TextBoxTProtectCurrent.Text = Format(Recbuf(60))
                            Else
                                TextBoxTProtectCurrent.Text = "-"
                            End If

                            ' Temperatures are signed bytes. A byte of 200 is above 127, so
                            ' 200-256 = -56; bytes from 0 to 127 are used as they are.
                            If Recbuf(61) > 127 Then            'temp = 8 bits 2's complement
                                tSByte1 = Convert.ToSByte(Recbuf(61) - 256)
                            Else
                                tSByte1 = Convert.ToSByte(Recbuf(61))
                            End If
                            TextBoxTProtectTemp1.Text = Format(tSByte1)

                            If Recbuf(62) > 127 Then            'temp = 8 bits 2's complement
                                tSByte2 = Convert.ToSByte(Recbuf(62) - 256)
                            Else
                                tSByte2 = Convert.ToSByte(Recbuf(62))
                            End If
                            TextBoxTProtectTemp2.Text = Format(tSByte2)
                        End If

                    End If

                    ' The newer types always read the on/off input, protection and temperature
                    ' bytes 54 to 62, which their NumModelVar of 70 or 78 covers. TSEV1000 divides
                    ' by 0.13 instead of 0.0636.
                    If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or
                            ConverterType = "TSEV1000" Or ConverterType = "TS4002" Or ConverterType = "TS100" Then
                        OnOffInputVoltageEnabled = True
                        ADC = Recbuf(54) * 256 + Recbuf(55)    'Vin monitor
                        ADC = ADC + (((VinCorrectie / 1000) * ADC))
                        If ConverterType = "TSEV1000" Then
                            TextBoxOnOffInputVoltage.Text = Format(ADC / 1024 * 2 / 0.13, "0.0")

                            w = Recbuf(56)                'Vin hysteresis
                            TextBoxOnOffInputHys.Text = Format(w / 1024 * 2 / 0.13, "0.0")
                        Else
                            TextBoxOnOffInputVoltage.Text = Format(ADC / 1024 * 2 / 0.0636, "0.0")
                            w = Recbuf(56)                'Vin hysteresis
                            TextBoxOnOffInputHys.Text = Format(w / 1024 * 2 / 0.0636, "0.0")
                        End If

                        ' The SpFactor types skip VoutCorrectie on the protection voltage and
                        ' later scale it by SpFactor, as with the green and yellow values.
                        If ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
                            ADC = Recbuf(57) * 256 + Recbuf(58)    'Vprotect
                        Else
                            ADC = Recbuf(57) * 256 + Recbuf(58)    'Vprotect
                            ADC = ADC + (((VoutCorrectie / 1000) * ADC))
                        End If
                        If Recbuf(57) < 255 Then
                            If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or
                                    ConverterType = "TSEV1000" Or ConverterType = "TS4002" Or ConverterType = "TS100" Then
                                If ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
                                    TextBoxVProtectVoltage.Text = Format((ADC * SpFactor), "0.0")
                                Else
                                    TextBoxVProtectVoltage.Text = Format(ADC / 1024 * 2 / 0.0636, "0.0")
                                End If
                            Else
                                TextBoxVProtectVoltage.Text = Format(ADC / 1024 * 2.048 / 0.0636, "0.0")
                            End If
                        Else
                            TextBoxVProtectVoltage.Text = "-"
                        End If

                        If Recbuf(59) < 255 Then
                            TextBoxVProtectCurrent.Text = Format(Recbuf(59))
                        Else
                            TextBoxVProtectCurrent.Text = "-"
                        End If

                        If Recbuf(60) < 255 Then
                            TextBoxTProtectCurrent.Text = Format(Recbuf(60))
                        Else
                            TextBoxTProtectCurrent.Text = "-"
                        End If

                        If Recbuf(61) > 127 Then            'temp = 8 bits 2's complement
                            tSByte1 = Convert.ToSByte(Recbuf(61) - 256)
                        Else
                            tSByte1 = Convert.ToSByte(Recbuf(61))
                        End If
                        TextBoxTProtectTemp1.Text = Format(tSByte1)

                        If Recbuf(62) > 127 Then            'temp = 8 bits 2's complement
                            tSByte2 = Convert.ToSByte(Recbuf(62) - 256)
                        Else
                            tSByte2 = Convert.ToSByte(Recbuf(62))
                        End If
                        TextBoxTProtectTemp2.Text = Format(tSByte2)

                    End If

                    ' Bytes 37 to 40 use the same sign/magnitude scheme for the input and output
                    ' current corrections.
                    teki = Recbuf(37)     'Iin & Iout correctie
                    ieti = Recbuf(38)
                    moti = Recbuf(39)
                    eeti = Recbuf(40)

                    If teki = 0 Then IinCorrectie = -ieti Else IinCorrectie = ieti
                    If moti = 0 Then IoutCorrectie = -eeti Else IoutCorrectie = eeti

                    ' The number of ISMON scaling bytes read from byte 41 on depends on type: five
                    ' for TS1600/TS16002, three for TS800C2/TS800C3/TSEV1000, two for TS4002 and
                    ' one for TS100. Other types leave these fields unchanged.
                    If ConverterType = "TS1600" Or ConverterType = "TS16002" Then
                        ISMONcorr1 = Recbuf(41)     'Scaling points iin
                        ISMONcorr2 = Recbuf(42)
                        ISMONcorr3 = Recbuf(43)
                        ISMONcorr4 = Recbuf(44)
                        ISMONcorr5 = Recbuf(45)
                    End If
                    If ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Then
                        ISMONcorr1 = Recbuf(41)     'Scaling points iin
                        ISMONcorr2 = Recbuf(42)
                        ISMONcorr3 = Recbuf(43)
                    End If
                    If ConverterType = "TS4002" Then
                        ISMONcorr1 = Recbuf(41)     'Scaling points iin
                        ISMONcorr2 = Recbuf(42)
                    End If
                    If ConverterType = "TS100" Then
                        ISMONcorr1 = Recbuf(41)     'Scaling points iin
                    End If

                    ' Bytes 50 to 53 are stored unscaled as the four zero corrections.
                    NulcorrectieIN1 = Recbuf(50)
                    NulcorrectieIN2 = Recbuf(51)
                    NulcorrectieUIT1 = Recbuf(52)
                    NulcorrectieUIT2 = Recbuf(53)

                    ' Everything from here on runs only after a full settings read and undoes the
                    ' lock set at the start.
                    GroupBoxSettings.Enabled = True
                    GroupBoxMonitor.Enabled = True

                    ' On the three SpFactor types the float settings follow the MOV bit. MOV off
                    ' enables them and hides LabelFloatMelding; MOV on disables them and shows it.
                    If Not mov.CheckBoxMOV.Checked Then
                        If ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
                            FloatSettingsEnabled()
                            LabelFloatMelding.Visible = False
                        End If
                    Else
                        If ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
                            FloatSettingsDisabled()
                            LabelFloatMelding.Visible = True
                        End If
                    End If

                    GroupBoxHelp.Enabled = True
                    ButtonReset.Enabled = True
                    OpenToolStripButton.Enabled = True
                    SaveToolStripButton.Enabled = True
                    OptionsToolStripButton.Enabled = True
                    LabelGroen.BackColor = Color.Lime
                    LabelGeel.BackColor = Color.Yellow
                    LabelRood.BackColor = Color.Red

                    ' TSEV1000 loads its clock data while IgnoreChange is still True.
                    If ConverterType = "TSEV1000" Then LoadClockData()

                    IgnoreChange = False

                    ' A successful attempt leaves the procedure here, so reaching the code after
                    ' this If means the settings read failed.
                    Exit Sub                              'exitForNext
                End If                                  'Commsetings
                ' On the fourth failed attempt the loop ends without another wait or port close,
                ' and IgnoreChange stays True.
                If voct >= 3 Then Exit For              'Als na 4 pogingen de settings niet worden gelezen
                Wacht(100)
                ' Between attempts the port is closed if it is open.
                If SerPort.IsOpen Then SerPort.Close()

            Next
        Catch ex As Exception
            ' Any exception during the load, including one from the version or settings reads,
            ' ends the whole procedure with this message and the Windows text.
            MsgBox("Error during configuration load." & vbCrLf &
                   "This is the Windows error message:" & vbCrLf & vbCrLf &
                   ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

#End Region

End Class
End Namespace
