Namespace RenteRa
Partial Public Class main
    Inherits Form

    ''' <summary>
    ''' Runs the form's session from start to end. It locks the UI and resets every mode control,
    ''' then shows the connect dialog and chooses demo or connected setup. After that it stays in
    ''' one polling loop until something ends monitoring. Each pass handles the pending Request
    ''' flags one at a time and, when not in demo mode, a status poll whenever TimerStatusFlag is
    ''' set. Leaving the loop closes the form, except in demo mode or while ApplicationIsClosing is
    ''' set. Every branch in the loop runs on the UI thread, so Application.DoEvents calls keep the
    ''' window responsive during long serial exchanges.
    ''' </summary>
    Private Sub monitor()

        ' Lets pending window messages run before focus moves, so earlier edits still raise their
        ' events while their controls are enabled.
        Application.DoEvents()
        'Move focus so loss of focus can be detected by event.
        GroupBoxHelp.Focus()
        ' Both warning-label flags start False, so no warning is shown or flashed until a later
        ' status read sets them again.
        LabelWarningActive = False
        LabelWarningActiveFlash = False
        TextBoxOnOffInputVoltage.Enabled = False
        TextBoxOnOffInputHys.Enabled = False
        ' OnOffInputVoltageEnabled also guards the on-off input block of the settings upload.
        ' Starting False means that block is skipped unless the flag is set True again before an
        ' upload.
        OnOffInputVoltageEnabled = False
        OpenToolStripButton.Enabled = False
        SaveToolStripButton.Enabled = False
        OptionsToolStripButton.Enabled = False

        ' Settings, monitor and help stay disabled until a connection or demo mode is confirmed,
        ' so nothing can be edited or sent before the converter type is known.
        GroupBoxSettings.Enabled = False
        GroupBoxMonitor.Enabled = False
        GroupBoxHelp.Enabled = False
        ButtonRefresh.Enabled = False
        ButtonSendSettings.Enabled = False
        ButtonReset.Enabled = False
        ' The three indicator labels take the form's own back color, so they look off. The lime,
        ' yellow and red colors come back only on paths that re-enable the UI.
        LabelGroen.BackColor = Me.BackColor
        LabelGeel.BackColor = Me.BackColor
        LabelRood.BackColor = Me.BackColor
        ' The mode list is rebuilt with three entries and the first one selected. The
        ' TextBoxMaxStroom handler stores MOV currents only when index 1 or 2 is selected, so
        ' index 0 keeps edits out of MovIout2 and MovIout3.
        ComboBoxMode.Items.Clear()
        ComboBoxMode.Items.Add(" mode 1")
        ComboBoxMode.Items.Add(" mode 2")
        ComboBoxMode.Items.Add(" mode 3")
        ComboBoxMode.SelectedIndex = 0
        ComboBoxMode.Visible = False
        ' Clearing the MOV check box matters beyond the display: the settings upload and the
        ' configuration save both test mov.CheckBoxMOV, and it also adds a bit to one of the flag
        ' bytes sent to the converter.
        mov.CheckBoxMOV.Checked = False
        LabelMovMode.Visible = False
        LabelFloatMode.Visible = False
        FloatSettingsDisabled()
        ' All five selection radio buttons start unchecked, so the selection dialog never opens
        ' with a choice left over from an earlier session.
        openselection.RadioButton1.Checked = False
        openselection.RadioButton2.Checked = False
        openselection.RadioButton3.Checked = False
        openselection.RadioButton4.Checked = False
        openselection.RadioButton5.Checked = False
        ' Normal mode checked with master and slave cleared gives zero for the two low bits of the
        ' mode flag byte sent during upload.
        RadioButtonConverterNormalMode.Checked = True
        RadioButtonConverterDualModeMaster.Checked = False
        RadioButtonConverterDualModeSlave.Checked = False
        CheckBoxCurrentSource.Checked = False
        CheckBoxVoltageFollower.Checked = False
        PanelSetting74Unit.Enabled = False
        ' The connect dialog is modal. Connected, DemoMode and ConverterType are read only after
        ' it closes, so the branch below depends on what the dialog leaves in them.
        connect.ShowDialog()                        'Check if there is a connection, else try again
        ' Resetting WarningImax lets the over-limit current warning in
        ' TextBoxMaxStroom_TextChanged appear once more in this session, even if it was already
        ' shown before a reconnect.
        WarningImax = False
        If Connected = False Then       'No connection, run demo mode
            ' With no connection, the choice between demo mode and closing the form depends only
            ' on DemoMode as the connect dialog left it.
            If DemoMode = True Then     'Run the application in the demo mode
                ExitDemoMode = False
                GroupBoxSettings.Enabled = True
                GroupBoxMonitor.Enabled = True
                GroupBoxHelp.Enabled = True
                CheckBoxTempControl.Enabled = True
                CheckBoxVProtect.Enabled = True
                CheckBoxTProtect.Enabled = True
                ButtonExitDemoMode.Visible = True
                OpenToolStripButton.Enabled = True
                SaveToolStripButton.Enabled = True
                OptionsToolStripButton.Enabled = True
                LabelGroen.BackColor = Color.Lime
                LabelGeel.BackColor = Color.Yellow
                LabelRood.BackColor = Color.Red
                RadioButtonConverterNormalMode.Checked = True
                ' Options was enabled a few lines above, but this later assignment wins, so the
                ' Options button stays disabled for the whole demo session.
                OptionsToolStripButton.Enabled = False
                ToolStripStatusSoftwareversie.Enabled = False
                ToolStripStatusConverterType.Enabled = False
                ' OpenSelect is set to 1 before OpenSelectProcess runs, whereas the open-selection
                ' request in the loop sets it to 0 before showing the dialog. The value chosen
                ' here decides which case OpenSelectProcess takes when demo mode starts.
                OpenSelect = 1
                Call OpenSelectProcess()
                ' Checking CheckBoxPin1 and CheckBoxPin2 and enabling their fields gives the demo
                ' a filled-in example. These checks also set bits 4 and 8 of the first flag byte
                ' if a demo user later uploads.
                CheckBoxPin2.Checked = True
                CheckBoxPin2Invert.Enabled = True
                TextBoxPin2Inschakeldrempel.Enabled = True
                TextBoxPin2Hys.Enabled = True
                TextBoxPin2Inschakelvertraging.Enabled = True
                TextBoxPin2Uitschakelvertraging.Enabled = True
                CheckBoxPin1.Checked = True
                TextBoxPin1Uitschakelvertraging.Enabled = True
                ' The on-off voltage and hysteresis boxes get example values of 13.3 and 0.2,
                ' which lie inside the clamps the upload applies (10 to 30 and 0.1 to 2).
                TextBoxOnOffInputVoltage.Text = "13.3"
                TextBoxOnOffInputHys.Text = "0.2"
                ' Only TS800C3 enables the 74 panel in demo mode. RadioButton74Min inside it adds
                ' bit 16 to the second flag byte during upload.
                If ConverterType = "TS800C3" Then
                    PanelSetting74Unit.Enabled = True
                End If
                If ConverterType = "TS16002" Then
                    CheckBoxDynamicCurrentMaximum.Enabled = True
                    CheckBoxAlternatorProtection.Enabled = True
                End If

                ' Clearing IgnoreChange makes the TextChanged handlers clamp and enable buttons
                ' again. Until now, demo values could be filled in without those checks.
                IgnoreChange = False
            Else        'Don't run in demo mode, but no connection, so exit the program.
                ' With neither a connection nor demo mode, the form closes and the method returns
                ' at once, so the polling loop never starts.
                Me.Close()
                Exit Sub
            End If
        Else
            ButtonExitDemoMode.Visible = False
            OptionsToolStripButton.Enabled = True
            ToolStripStatusSoftwareversie.Enabled = True
            ToolStripStatusConverterType.Enabled = True
            ToolStripStatusLabelCOMpoort.Visible = True
            ' A working connection forces DemoMode off, so the DemoMode tests later in this method
            ' take the connected branches even if the dialog had set demo mode.
            DemoMode = False
            ' With ConverterType empty after a successful connection, none of the model-specific
            ' branches apply, and the form closes before any settings are loaded.
            If ConverterType = "" Then
                Me.Close()
                Exit Sub
            End If
        End If
        ' The mode selector is hidden again for every type. The list is rebuilt only for the four
        ' MOV-capable types, and for those the stored MOV voltages and currents are emptied so
        ' values from a previous converter are never uploaded.
        ComboBoxMode.Visible = False
        If ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
            ComboBoxMode.Items.Clear()
            ComboBoxMode.Items.Add(" mode 1")
            ComboBoxMode.Items.Add(" mode 2")
            ComboBoxMode.Items.Add(" mode 3")
            ComboBoxMode.SelectedIndex = 0
            ' Emptying the MOV strings here means the upload sends the minimum clamps for MOV
            ' voltages and currents until new values are stored.
            MovVout2 = ""
            MovVout3 = ""
            MovIout2 = ""
            MovIout3 = ""
        End If

        LoadHelp()              'Help

        ' LoadConfig runs only when connected. In demo mode the boxes keep the example values set
        ' above.
        If DemoMode = False Then LoadConfig()  'Read settings from dipsettings
        'Start timer that handles new settings etc.
        TimerStatus.Interval = 100
        ' TimerStatus starts at 100 ms for the first poll. After each poll the loop restarts it at
        ' 200 ms.
        TimerStatus.Enabled = True
        TimerStatus.Start()

        'Loop until a valid connection with a converter is made, and settings are programmed...
        Do
            ' Each pass begins with DoEvents, so button clicks and timer ticks that set the
            ' Request flags are processed before the flags are tested.
            Application.DoEvents()
            ' Boot mode starts the flash window and its boot-mode flash, then sets ExitDemoMode.
            ' The exit branch just below therefore leaves the loop in this same pass.
            If ConnectMode = "boot" Then
                Application.DoEvents()
                flash.Show()
                flash.StartBootmodeFlash()
                ExitDemoMode = True
            End If
            ' Leaving through this branch starts TimerAppStart at 500 ms and exits the loop. In
            ' demo mode the method then returns without closing. Otherwise the form closes after
            ' the end-of-monitoring message.
            If ExitDemoMode = True Then
                ExitDemoMode = False
                LabelWarningVout.Text = ""
                'Start timer that handles new settings etc.
                TimerAppStart.Interval = 500
                TimerAppStart.Enabled = True
                TimerAppStart.Start()
                Exit Do
            End If
            ' Each request branch clears its own flag before acting, so a request is handled once
            ' per setting of the flag. The only exception is RequestMaxOutCurrentSet, which is
            ' cleared at the end of its branch.
            If RequestOptions Then
                RequestOptions = False
                options.ShowDialog()
                GroupBoxHelp.Focus()
            End If
            If RequestFirmwareUpdate = True Then
                RequestFirmwareUpdate = False
                ' Status polling is stopped and TimerStatusFlag cleared before the flash dialog
                ' opens, so no status poll can use the serial port while the firmware dialog is
                ' busy.
                TimerStatus.Enabled = False
                TimerStatus.Stop()
                TimerStatusFlag = False
                ' FlashPerformed is cleared before the dialog opens, so only a flash done in this
                ' dialog triggers closing the port and calling LoadConfig.
                FlashPerformed = False          'If flashing is performed, a new configuration is read
                flash.ShowDialog()
                flash.Close()
                GroupBoxHelp.Focus()
                If FlashPerformed = True Then
                    If SerPort.IsOpen = True Then SerPort.Close()
                    LoadConfig()
                End If
                'Start timer that handles new settings etc.
                TimerStatus.Interval = 100
                TimerStatus.Enabled = True
                TimerStatus.Start()
            End If
            If RequestRefresh = True Then
                RequestRefresh = False
                GroupBoxHelp.Focus()
                ' Clearing FlashImax before LoadConfig stops the five-amp override flashing. It is
                ' set again only if reloaded values re-enter that override in
                ' TextBoxMaxStroom_TextChanged.
                FlashImax = False
                LoadConfig()
            End If
            ' This branch sends the maximum output current as one byte and checks the converter's
            ' reply. If the first reply byte matches, the box is rewritten with it. A different
            ' value sets ExitLoop, which stops monitoring and closes the form at the end of this
            ' pass.
            If RequestMaxOutCurrentSet = True Then
                GroupBoxHelp.Focus()
                Application.DoEvents()
                Dim buf8 As Byte
                ' Negative entries become 0 before the byte conversion, so a negative box never
                ' reaches the one-byte value that is sent.
                If Val(TextBoxMaxStroom.Text) < 0 Then TextBoxMaxStroom.Text = "0"
                buf8 = Val(TextBoxMaxStroom.Text)
                If CommS(3, 1, 300, "þÖ" & ChrW(buf8)) = True Then
                    If CommS(5, 1, 1000, "") = True Then
                        ' Recbuf is read only after the second CommS returns True. If either CommS
                        ' call fails, the box keeps its text and ExitLoop stays as it was.
                        If Recbuf(0) = buf8 Then
                            TextBoxMaxStroom.Text = Format(Recbuf(0), "")
                        Else
                            ExitLoop = True
                        End If
                    End If
                End If
                ' The flag is cleared at the end of the branch, after the exchange. The send
                ' buttons are disabled meanwhile only through focus and the UI state already set.
                RequestMaxOutCurrentSet = False
            End If
            If RequestWrite = True Then
                RequestWrite = False
                ' The address and the value each come from their own text box and are converted to
                ' one byte. The CommS result is not tested, so nothing on screen shows whether the
                ' write succeeded.
                Dim buf5, buf6 As Byte
                buf5 = Val(TextBoxADR.Text)
                buf6 = Val(TextBoxWrite.Text)
                CommS(4, 1, 1000, "þì" & ChrW(buf5) & ChrW(buf6))
            End If
            If RequestRead = True Then  'Read
                RequestRead = False
                Dim buf5 As Byte
                buf5 = Val(TextBoxADR.Text)
                ' The CommS result is not tested here. LabelRead shows Recbuf(0) as it stands
                ' after the call.
                CommS(3, 1, 1000, "þí" & ChrW(buf5))
                LabelRead.Text = Format(Recbuf(0), "")
            End If
            If RequestRTC = True Then
                RequestRTC = False
                rtc.ShowDialog()
            End If
            If RequestTimeClock = True Then
                RequestTimeClock = False
                timeclock.ShowDialog()
            End If
            'Upload the settings to the converter
            If RequestSendSettings = True Then
                ' These locals exist only for one upload. buf6, ad and trimDelay depend on the
                ' firmware, and vh and vl carry the high and low byte of the 16-bit values.
                Dim buf5, buf6, buf8, trimDelay, commRetry As Byte
                Dim commTimeout As Integer
                Dim temptext As String
                Dim vout, vin, vuit, btwtemp As Double
                Dim ad, vh, vl As Byte
                Dim dacwaarde, spVin As Integer
                Dim btw As Integer
                RequestSendSettings = False
                ' BlockClose stays True for the whole upload. It is cleared on the abort path and
                ' on the successful exit, which are the two ways out of the retry loop below.
                BlockClose = True
                GroupBoxHelp.Focus()
                Me.Cursor = Cursors.AppStarting
                ' A firmware string starting with "ts" selects ad 1, buf6 2 and a short pause of
                ' 5. Any other string selects ad 0, buf6 1 and a pause of 60 between commands.
                If Mid(softwareversie, 1, 2) = "ts" Then         'New firmware
                    ad = 1
                    buf6 = 2
                    trimDelay = 5
                Else                                            'Very old firmware
                    ad = 0                          '0 for older firmewares, 1 for first firmware version
                    buf6 = 1
                    trimDelay = 60
                End If
                'Disable configuration
                OpenToolStripButton.Enabled = False
                SaveToolStripButton.Enabled = False
                OptionsToolStripButton.Enabled = False
                GroupBoxSettings.Enabled = False
                GroupBoxMonitor.Enabled = False
                GroupBoxHelp.Enabled = False
                ButtonRefresh.Enabled = False
                ButtonSendSettings.Enabled = False
                ButtonReset.Enabled = False
                LabelGroen.BackColor = Me.BackColor
                LabelGeel.BackColor = Me.BackColor
                LabelRood.BackColor = Me.BackColor

                commTimeout = 0
                ' commRetry 3 allows three full passes. Each failed pass lowers it by one, and the
                ' third failure aborts. A read-back mismatch sets it to 0, which aborts on that
                ' same pass.
                commRetry = 3
                'TXD commandos zonder verificatie, altijd andere commando's gebruiken! Bevat waarschijnlijk andere trimtijd.
                'Do not use the boot mode comm protocol, as it will not work. The TXD protocol should be used.
                Do
                    ' Each pass starts again from the first command, so a retry resends every
                    ' setting in this sequence and not only the one that failed.
                    ExitLoop = False                'each try sends all settings again
                    Wacht(100)      'Pauze to give converter time to respond to previous command.
                    commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                    ' Neither this command nor the follow-up at 754 sets ExitLoop on failure, so
                    ' the setting chain below runs whatever their result.
                    If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(47) & ChrW(0)) = True Then
                        Wacht(trimDelay)
                        commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                        If CommS(2, 0, 1000, "þ" & ChrW(37)) = True Then
                            Wacht(200)
                        End If
                    End If

                    ' Input mode and pin options are packed into one byte. The trill radio gives
                    ' 1, the input radio 2, and each check box adds one higher bit. For example,
                    ' input mode with Pin1 and Pin2 checked gives 2 + 4 + 8 = 14.
                    buf5 = 0
                    If RadioButtonAANUITTril.Checked = True Then buf5 = 1
                    If RadioButtonAANUITInput.Checked = True Then buf5 = 2
                    If CheckBoxPin1.Checked = True Then buf5 = buf5 + 4
                    If CheckBoxPin2.Checked = True Then buf5 = buf5 + 8
                    If CheckBoxPin2Invert.Checked = True Then buf5 = buf5 + 16
                    If CheckBoxPIN1Powerdown.Checked = True Then buf5 = buf5 + 32
                    If CheckBoxOnOffInputVoltage.Checked = True Then buf5 = buf5 + 64
                    If CheckBoxIndicatorFlash.Checked = True Then buf5 = buf5 + 128
                    commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                    ' From here each setting is sent only if the one before it was accepted. The
                    ' first rejected command sets ExitLoop in its matching Else below and skips
                    ' every later setting in this chain.
                    If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(42) & ChrW(buf5)) = True Then
                        Wacht(trimDelay)
                        buf5 = Val(TextBoxTrilSens.Text)
                        ' A sensitivity of 0 is sent as 1, so the lowest value the converter can
                        ' receive here is 1.
                        If buf5 = 0 Then buf5 = 1
                        commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                        If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(51) & ChrW(buf5)) = True Then
                            Wacht(trimDelay)
                            buf5 = Val(TextBoxSensorFilterReduction.Text)
                            commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                            If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(74) & ChrW(buf5)) = True Then
                                Wacht(trimDelay)
                                buf5 = Val(TextBoxTrilInschakelvertraging.Text)
                                commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                                If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(52) & ChrW(buf5)) = True Then
                                    Wacht(trimDelay)
                                    buf5 = Val(TextBoxTrilUitschakelvertraging.Text)
                                    commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                                    If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(53) & ChrW(buf5)) = True Then
                                        Wacht(trimDelay)
                                        buf5 = Val(TextBoxTrilBlokkeertijd.Text)
                                        commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                                        If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(54) & ChrW(buf5)) = True Then
                                            Wacht(trimDelay)
                                            buf5 = Val(TextBoxPin1Uitschakelvertraging.Text)
                                            commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                                            If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(68) & ChrW(buf5)) = True Then
                                                Wacht(trimDelay)
                                                buf5 = Val(TextBoxPowerSaveTime.Text)
                                                commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                                                If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(67) & ChrW(buf5)) = True Then
                                                    Wacht(trimDelay)
                                                    buf5 = Val(TextBoxMaxStroom.Text)
                                                    'Apply minimal current limit to prevent too low adc readouts. Otherwise the overcurrent detectors does not work near zero.
                                                    'Do this only if the normal way of limiting the current does not work or works too slow. The slope regulation is fast enough,
                                                    'so if that is used, there is no need to limit the current.
                                                    If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Then     'Soft current setting
                                                        ' For these soft-current types the current sent is
                                                        ' never below 8. For example, an entry of 5 goes out
                                                        ' as 8, while TextBoxMaxStroom itself keeps showing
                                                        ' 5.
                                                        If buf5 < 8 Then buf5 = 8
                                                    End If
                                                    commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                                                    If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(49) & ChrW(buf5)) = True Then
                                                        Wacht(trimDelay)
                                                        ' For this group the input-current setting always
                                                        ' goes out as 0, whatever TextBoxMaxInStroom holds.
                                                        ' Every other type sends the box value.
                                                        If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Then   'Soft current setting
                                                            buf5 = 0
                                                        Else
                                                            buf5 = Val(TextBoxMaxInStroom.Text)
                                                        End If
                                                        commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                                                        If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(65) & ChrW(buf5)) = True Then
                                                            Wacht(trimDelay)
                                                            buf5 = Val(TextBoxMaxTemp.Text)
                                                            commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                                                            If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(50) & ChrW(buf5)) = True Then
                                                                Wacht(trimDelay)
                                                                buf5 = Val(TextBoxCurrentthr.Text)
                                                                commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                                                                If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(62) & ChrW(buf5)) = True Then
                                                                    Wacht(trimDelay)
                                                                    ' Mode and protection options form the second flag
                                                                    ' byte. Master adds 1, slave 2, and then each check
                                                                    ' box adds one higher bit up to 128 for temperature
                                                                    ' control. For example, master with TProtect and
                                                                    ' TempControl gives 1 + 16 + 128 = 145.
                                                                    buf5 = 0
                                                                    If RadioButtonConverterDualModeMaster.Checked = True Then buf5 = buf5 + 1
                                                                    If RadioButtonConverterDualModeSlave.Checked = True Then buf5 = buf5 + 2
                                                                    If CheckBoxBraratiaBMS.Checked = True Then buf5 = buf5 + 4
                                                                    If CheckBoxDynamicCurrentMaximum.Checked = True Then buf5 = buf5 + 8
                                                                    If CheckBoxTProtect.Checked = True Then buf5 = buf5 + 16
                                                                    If CheckBoxNoise.Checked = True Then buf5 = buf5 + 32
                                                                    If CheckBoxVProtect.Checked = True Then buf5 = buf5 + 64
                                                                    If CheckBoxTempControl.Checked = True Then buf5 = buf5 + 128
                                                                    commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                                                                    If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(44) & ChrW(buf5)) = True Then
                                                                        Wacht(trimDelay)
                                                                        ' This third flag byte starts at bit 2, so value 1
                                                                        ' is never set here. The voltage follower adds 2,
                                                                        ' MOV 4, alternator protection 8 and the 74 minimum
                                                                        ' option 16.
                                                                        buf5 = 0
                                                                        If CheckBoxVoltageFollower.Checked = True Then buf5 = buf5 + 2
                                                                        If mov.CheckBoxMOV.Checked = True Then buf5 = buf5 + 4
                                                                        If CheckBoxAlternatorProtection.Checked = True Then buf5 = buf5 + 8
                                                                        If RadioButton74Min.Checked = True Then buf5 = buf5 + 16
                                                                        commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                                                                        If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(43) & ChrW(buf5)) = True Then
                                                                            Wacht(trimDelay)
                                                                        Else
                                                                            ExitLoop = True
                                                                        End If
                                                                    Else
                                                                        ExitLoop = True
                                                                    End If
                                                                Else
                                                                    ExitLoop = True
                                                                End If
                                                            Else
                                                                ExitLoop = True
                                                            End If
                                                        Else
                                                            ExitLoop = True
                                                        End If
                                                    Else
                                                        ExitLoop = True
                                                    End If
                                                Else
                                                    ExitLoop = True
                                                End If
                                            Else
                                                ExitLoop = True
                                            End If
                                        Else
                                            ExitLoop = True
                                        End If
                                    Else
                                        ExitLoop = True
                                    End If
                                Else
                                    ExitLoop = True
                                End If
                            Else
                                ExitLoop = True
                            End If
                        Else
                            ExitLoop = True
                        End If
                    Else
                        ExitLoop = True
                    End If
                    ' Each later block is guarded by ExitLoop, so the first failure anywhere skips
                    ' every remaining block of this pass and control falls through to the retry
                    ' decision at the end of the loop.
                    If ExitLoop = False Then
                        '******************************************************************************************************
                        '* On-off control (195 used as Imax setting using normal commands (not bootmode like commands).
                        '******************************************************************************************************
                        temptext = TextBoxPin2Inschakeldrempel.Text
                        ' Val reads only a dot as the decimal separator, so a comma is replaced
                        ' first. Without this, "13,3" would be read as 13.
                        buf5 = InStr(1, temptext, ",")
                        If buf5 > 0 Then
                            temptext = Replace(temptext, ",", ".")
                        Else
                            temptext = temptext
                        End If
                        ' The threshold is clamped to 0 to 30. Each clamp writes the box too, so
                        ' the value shown is the value that was sent.
                        vin = Val(temptext)
                        If vin < 0 Then
                            TextBoxPin2Inschakeldrempel.Text = "0"
                            vin = 0
                        End If

                        If vin > 30 Then
                            TextBoxPin2Inschakeldrempel.Text = "30"
                            vin = 30
                        End If
                        '*****************************************************************************************************
                        '* Spanning instellen.
                        '*****************************************************************************************************
                        vin = vin - ((VoutCorrectie) / 1000) * vin
                        ' Three scale factors turn volts into a count: 65.1264/2 for the listed
                        ' types, 133.565/2 for TSEV1000 and 65.1264/2.048 for all others. For
                        ' example, 13.3 V on TS1600 gives 433.09, which is stored as 433 (with
                        ' zero VoutCorrectie).
                        If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TS4002" Or ConverterType = "TS100" Then
                            spVin = (65.1264 * vin / 2)
                        Else
                            If ConverterType = "TSEV1000" Then
                                spVin = (133.565 * vin / 2)
                            Else
                                spVin = (65.1264 * vin / 2.048)
                            End If
                        End If
                        ' The count is split into two bytes. For example, 433 gives vh = 433 \ 256
                        ' = 1 and vl = 433 - 256 = 177, and the bytes go out as two commands, high
                        ' byte first.
                        vh = spVin \ 256
                        vl = spVin - vh * 256
                        SkipTimeoutMessage = False
                        commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                        If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(69) & ChrW(vh)) = True Then
                            Wacht(trimDelay)
                            commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                            If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(70) & ChrW(vl)) = True Then
                                Wacht(trimDelay)
                                temptext = TextBoxPin2Hys.Text
                                buf5 = InStr(1, temptext, ",")
                                If buf5 > 0 Then
                                    temptext = Replace(temptext, ",", ".")
                                Else
                                    temptext = temptext
                                End If
                                vin = Val(temptext)
                                ' Hysteresis is limited to 0.1 to 1.5. It is sent as a single
                                ' byte, so no high byte is needed. For example, 1.5 on TS1600
                                ' gives 65.1264 * 1.5 / 2 = 48.8, sent as 49.
                                If vin < 0.1 Then
                                    TextBoxPin2Hys.Text = "0.1"
                                    vin = 0.1
                                End If
                                If vin > 1.5 Then
                                    TextBoxPin2Hys.Text = "1.5"
                                    vin = 1.5
                                End If
                                If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TS4002" Or ConverterType = "TS100" Then
                                    spVin = (65.1264 * vin / 2)
                                Else
                                    If ConverterType = "TSEV1000" Then
                                        spVin = (133.565 * vin / 2)
                                    Else
                                        spVin = (65.1264 * vin / 2.048)
                                    End If
                                End If
                                ' Assigning the whole count to vh relies on the clamp above to
                                ' keep it within one byte. The largest case, 1.5 on TSEV1000,
                                ' gives 100.2, which is sent as 100.
                                vh = spVin
                                commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                                If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(71) & ChrW(vh)) = True Then
                                    Wacht(trimDelay)
                                    ' The on and off delays are sent as raw byte values from their
                                    ' boxes, without clamps or scaling.
                                    buf8 = Val(TextBoxPin2Inschakelvertraging.Text)
                                    commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                                    If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(72) & ChrW(buf8)) = True Then
                                        Wacht(trimDelay)
                                        buf8 = Val(TextBoxPin2Uitschakelvertraging.Text)
                                        commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                                        If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(73) & ChrW(buf8)) = True Then
                                            Wacht(trimDelay)
                                        Else
                                            ExitLoop = True
                                        End If
                                    Else
                                        ExitLoop = True
                                    End If
                                Else
                                    ExitLoop = True
                                End If
                            Else
                                ExitLoop = True
                            End If
                        Else
                            ExitLoop = True
                        End If
                    End If     'If ExitLoop = False Then

                    ' These three types also get the on-off threshold and hysteresis a second
                    ' time, scaled by SpFactor instead of the fixed factors. The same box values
                    ' are read and clamped again.
                    If ConverterType = "TS800C3" Or ConverterType = "TS16002" Or ConverterType = "TSEV1000" Then
                        If ExitLoop = False Then
                            '******************************************************************************************************
                            '* On-off control (accurate setting for alternator protection).
                            '******************************************************************************************************
                            temptext = TextBoxPin2Inschakeldrempel.Text
                            buf5 = InStr(1, temptext, ",")
                            If buf5 > 0 Then
                                temptext = Replace(temptext, ",", ".")
                            Else
                                temptext = temptext
                            End If
                            vin = Val(temptext)
                            If vin < 0 Then
                                TextBoxPin2Inschakeldrempel.Text = "0"
                                vin = 0
                            End If

                            If vin > 30 Then
                                TextBoxPin2Inschakeldrempel.Text = "30"
                                vin = 30
                            End If
                            '*****************************************************************************************************
                            '* Spanning instellen.
                            '*****************************************************************************************************
                            Wacht(trimDelay)
                            ' Dividing by SpFactor gives the count directly. This scaling depends
                            ' only on SpFactor and skips the correction factor used in the
                            ' fixed-factor block above.
                            dacwaarde = vin / SpFactor
                            vh = dacwaarde \ 256
                            vl = dacwaarde - vh * 256
                            SkipTimeoutMessage = False
                            '*******************************************************************************
                            '* Vin hysteresis setpoint instellen (in ADC waarden, dus even omrekenen).
                            '*******************************************************************************
                            If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(125) & ChrW(vh)) = True Then
                                Wacht(trimDelay)
                                If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(126) & ChrW(vl)) = True Then
                                    Wacht(trimDelay)
                                    temptext = TextBoxPin2Hys.Text
                                    buf5 = InStr(1, temptext, ",")
                                    If buf5 > 0 Then
                                        temptext = Replace(temptext, ",", ".")
                                    Else
                                        temptext = temptext
                                    End If
                                    vin = Val(temptext)
                                    If vin < 0.1 Then
                                        TextBoxPin2Hys.Text = "0.1"
                                        vin = 0.1
                                    End If
                                    If vin > 1.5 Then
                                        TextBoxPin2Hys.Text = "1.5"
                                        vin = 1.5
                                    End If
                                    dacwaarde = vin / SpFactor
                                    ' The hysteresis count is divided by ten before sending, as
                                    ' the comment on that line describes. So a 1.5 hysteresis ends
                                    ' up as one tenth of 1.5 / SpFactor.
                                    dacwaarde = dacwaarde / 10     'While adjust using the ADC setti g (setting 126), the effect on the reul is ten times.
                                    vh = dacwaarde
                                    If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(127) & ChrW(vh)) = True Then
                                        Wacht(trimDelay)
                                    Else
                                        ExitLoop = True
                                    End If
                                Else
                                    ExitLoop = True
                                End If
                            Else
                                ExitLoop = True
                            End If
                        End If     'If ExitLoop = False Then
                    End If

                    'Hier gaat iets niet goed.
                    If ExitLoop = False Then
                        '******************************************************************************************************
                        '* Spanning instellen.
                        '*    ENIGE VERKLARING MOGELIJK. DE GEMETEN SPANNING (VOUT) IS NIET OVEREENKOMSTIG DE SPANNING
                        '*    DIE HIERMEE STEL GEZET KAN WORDEN. BLIJKELIJK IS DIE OP DE DAC IOC_DIRECT_IN_STV(437). EVENTEEL BLIJVEN
                        '*    DE WAARDEN WEL OP DE DAC STAAN MAAR WORDEN ZE IN SOFTWARE OVERSCHREVEN.
                        '******************************************************************************************************
                        temptext = TextBoxVoutSet.Text
                        buf5 = InStr(1, temptext, ",")
                        If buf5 > 0 Then
                            temptext = Replace(temptext, ",", ".")
                        Else
                            temptext = temptext
                        End If
                        ' With the voltage follower on, entries below 10 become 10 and entries
                        ' above 19 become 19. Val(temptext) is read again in both branches below,
                        ' so these limits carry into the general clamp.
                        If CheckBoxVoltageFollower.Checked = True Then
                            vout = Val(temptext)
                            If vout < 10 Then temptext = "10"       'Below 10V volage follower does not work.
                            If vout > 19 Then                       'Above 19 voltage follower does not increase further.
                                vout = 19
                                temptext = "19"
                            End If
                        End If
                        ' These types use the two-segment count encoding. Every other type, such
                        ' as TS800, TS800C, TS400 and TS200, takes the Else branch with its older
                        ' single-byte formula.
                        If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Or ConverterType = "TS100" Then

                            ' The output voltage is clamped to 5 to 30. Each clamp also rewrites
                            ' TextBoxVoutSet.
                            vout = Val(temptext)
                            If vout < 5 Then
                                TextBoxVoutSet.Text = "5"
                                vout = 5
                            End If
                            If vout > 30 Then
                                TextBoxVoutSet.Text = "30"
                                vout = 30
                            End If
                            ' The clamped output voltage is kept in spanningVoutsetbackup. The
                            ' fully-charged and float checks later compare against it to warn when
                            ' either differs by more than 2 V.
                            spanningVoutsetbackup = vout
                            ' Two straight lines map volts to a count that falls as the voltage
                            ' rises, at 160 counts per volt (1000 / 6.25). The line above 20 V is
                            ' anchored at 28.8 V = 336, and the line below at 14.4 V = 2640. For
                            ' example, 24 V gives 336 + 768 = 1104, and 12 V gives 2640 + 384 =
                            ' 3024.
                            If vout > 20 Then
                                If vout > 28.8 Then
                                    '-----------------------------------------------
                                    btwtemp = (vout - 28.8) * 1000
                                    btw = 336 - CInt(btwtemp / 6.25)
                                    '-----------------------------------------------
                                Else
                                    btwtemp = (28.8 - vout) * 1000
                                    btw = (CInt(btwtemp / 6.25) + 336)
                                End If

                            Else
                                If vout > 14.4 Then
                                    '-----------------------------------------------
                                    btwtemp = (vout - 14.4) * 1000
                                    btw = 2640 - CInt(btwtemp / 6.25)
                                    '-----------------------------------------------
                                Else
                                    btwtemp = (14.4 - vout) * 1000
                                    btw = (CInt(btwtemp / 6.25) + 2640)
                                End If

                            End If
                            ' For example, 1104 splits into vh 4 and vl 80, and 3024 into vh 11
                            ' and vl 208. The highest count is at 5 V, 2640 + 1504 = 4144, which
                            ' still gives a high byte of 16.
                            vh = btw \ 256
                            vl = btw - vh * 256
                            commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                            ' These commands always use 1 and 2 in place of ad and buf6, so they
                            ' go out in the same form whatever firmware was detected.
                            If CommS(5, 1, 100, "þ" & ChrW(2) & ChrW(31) & ChrW(109) & ChrW(vh)) = True Then
                                Wacht(trimDelay)
                                commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                                If CommS(5, 1, 100, "þ" & ChrW(2) & ChrW(31) & ChrW(110) & ChrW(vl)) = True Then
                                    Wacht(trimDelay)
                                Else
                                    ExitLoop = True
                                End If
                            Else
                                ExitLoop = True
                            End If
                            If ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
                                ' In MOV mode the second and third output voltages are encoded
                                ' like the first one. They are clamped silently to 5 to 30,
                                ' because they have no text box to rewrite.
                                If mov.CheckBoxMOV.Checked = True Then
                                    temptext = MovVout2
                                    buf5 = InStr(1, temptext, ",")
                                    If buf5 > 0 Then
                                        temptext = Replace(temptext, ",", ".")
                                    Else
                                        temptext = temptext
                                    End If
                                    ' For example, a MovVout2 of 28.8 gives exactly 336, sent as
                                    ' vh 1 and vl 80. An out-of-range entry of 40 is encoded as 30
                                    ' V, which gives 336 - 192 = 144.
                                    vout = Val(temptext)
                                    If vout < 5 Then vout = 5
                                    If vout > 30 Then vout = 30
                                    If vout > 20 Then
                                        If vout > 28.8 Then
                                            '-----------------------------------------------
                                            btwtemp = (vout - 28.8) * 1000
                                            btw = 336 - CInt(btwtemp / 6.25)
                                            '-----------------------------------------------
                                        Else
                                            btwtemp = (28.8 - vout) * 1000
                                            btw = (CInt(btwtemp / 6.25) + 336)
                                        End If

                                    Else
                                        If vout > 14.4 Then
                                            '-----------------------------------------------
                                            btwtemp = (vout - 14.4) * 1000
                                            btw = 2640 - CInt(btwtemp / 6.25)
                                            '-----------------------------------------------
                                        Else
                                            btwtemp = (14.4 - vout) * 1000
                                            btw = (CInt(btwtemp / 6.25) + 2640)
                                        End If

                                    End If
                                    vh = btw \ 256
                                    vl = btw - vh * 256
                                    commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                                    If CommS(5, 1, 100, "þ" & ChrW(2) & ChrW(31) & ChrW(105) & ChrW(vh)) = True Then
                                        Wacht(trimDelay)
                                        commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                                        If CommS(5, 1, 100, "þ" & ChrW(2) & ChrW(31) & ChrW(106) & ChrW(vl)) = True Then
                                            Wacht(trimDelay)
                                        Else
                                            ExitLoop = True
                                        End If
                                    Else
                                        ExitLoop = True
                                    End If
                                    temptext = MovVout3
                                    buf5 = InStr(1, temptext, ",")
                                    If buf5 > 0 Then
                                        temptext = Replace(temptext, ",", ".")
                                    Else
                                        temptext = temptext
                                    End If
                                    vout = Val(temptext)
                                    If vout < 5 Then vout = 5
                                    If vout > 30 Then vout = 30
                                    If vout > 20 Then
                                        If vout > 28.8 Then
                                            '-----------------------------------------------
                                            btwtemp = (vout - 28.8) * 1000
                                            btw = 336 - CInt(btwtemp / 6.25)
                                            '-----------------------------------------------
                                        Else
                                            btwtemp = (28.8 - vout) * 1000
                                            btw = (CInt(btwtemp / 6.25) + 336)
                                        End If

                                    Else
                                        If vout > 14.4 Then
                                            '-----------------------------------------------
                                            btwtemp = (vout - 14.4) * 1000
                                            btw = 2640 - CInt(btwtemp / 6.25)
                                            '-----------------------------------------------
                                        Else
                                            btwtemp = (14.4 - vout) * 1000
                                            btw = (CInt(btwtemp / 6.25) + 2640)
                                        End If

                                    End If
                                    vh = btw \ 256
                                    vl = btw - vh * 256
                                    commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                                    If CommS(5, 1, 100, "þ" & ChrW(2) & ChrW(31) & ChrW(107) & ChrW(vh)) = True Then
                                        Wacht(trimDelay)
                                        commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                                        If CommS(5, 1, 100, "þ" & ChrW(2) & ChrW(31) & ChrW(108) & ChrW(vl)) = True Then
                                            Wacht(trimDelay)
                                        Else
                                            ExitLoop = True
                                        End If
                                    Else
                                        ExitLoop = True
                                    End If
                                    ' The MOV currents get the same minimum of 8 as the main
                                    ' current. These two sends are not checked, so a rejected
                                    ' command here does not set ExitLoop.
                                    buf5 = Val(MovIout2)
                                    If buf5 < 8 Then buf5 = 8
                                    CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(122) & ChrW(buf5))
                                    Wacht(trimDelay)
                                    buf5 = Val(MovIout3)
                                    If buf5 < 8 Then buf5 = 8
                                    CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(123) & ChrW(buf5))
                                    Wacht(trimDelay)
                                End If
                            End If
                        Else
                            'Spanning instellen met andere waarden voor alleen TSEV1000 en de oude TS400 firmware.
                            vout = Val(temptext)
                            ' In this branch the output voltage is clamped to 10 to 30 instead of
                            ' 5 to 30. The first byte comes from an inverse formula rather than a
                            ' linear one.
                            If vout < 10 Then
                                TextBoxVoutSet.Text = "10"
                                vout = 10
                            End If
                            If vout > 30 Then
                                TextBoxVoutSet.Text = "30"
                                vout = 30
                            End If
                            ' For example, 14 V gives (120 / 12.8 - 3.9) / 10 * 256 = 140.2, which
                            ' rounds to 140. Over 10 to 30 V the result runs from 249 down to 7,
                            ' so the 0 and 255 clamps act only as limits.
                            vuit = (120 / (vout - 1.2) - 3.9) / 10 * 256
                            vuit = Math.Round(vuit)
                            If vuit > 255 Then vuit = 255
                            If vuit < 0 Then vuit = 0
                            buf8 = vuit
                            commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                            If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(48) & ChrW(buf8)) = True Then
                                Wacht(trimDelay)
                                ' The correction factor is applied only to this second value,
                                ' after the first byte has already been computed from the
                                ' uncorrected voltage.
                                vout = vout - ((VoutCorrectie) / 1000) * vout      'Correct for PCB specific deviation
                                ' The factor works out to vout * 31.8. For example, 14 V gives
                                ' 445.2, stored as 445 and sent as vh 1 and vl 189 (with zero
                                ' VoutCorrectie).
                                dacwaarde = vout * 0.0636 / 2.048 * 1024
                                vh = dacwaarde \ 256
                                vl = dacwaarde - vh * 256
                                commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                                If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(63) & ChrW(vh)) = True Then
                                    Wacht(trimDelay)
                                    commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                                    If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(64) & ChrW(vl)) = True Then
                                        Wacht(trimDelay)
                                    Else
                                        ExitLoop = True
                                    End If
                                Else
                                    ExitLoop = True
                                End If
                            Else
                                ExitLoop = True
                            End If
                        End If
                    End If     'If ExitLoop = False Then

                    If ExitLoop = False Then
                        '******************************************************************************************************
                        '* Onderspanning waarschuwing instellen.
                        '******************************************************************************************************
                        temptext = TextBoxOnderspanning.Text
                        buf5 = InStr(1, temptext, ",")
                        If buf5 > 0 Then
                            temptext = Replace(temptext, ",", ".")
                        Else
                            temptext = temptext
                        End If
                        ' The undervoltage warning is clamped to 10 to 30 and then corrected with
                        ' VinCorrectie, not VoutCorrectie. It is then encoded with the same three
                        ' scale factors as the on-off threshold.
                        vin = Val(temptext)
                        If vin < 10 Then
                            TextBoxOnderspanning.Text = "10"
                            vin = 10
                        End If

                        If vin > 30 Then
                            TextBoxOnderspanning.Text = "30"
                            vin = 30
                        End If
                        vin = vin - ((VinCorrectie) / 1000) * vin           'Correct for deviation in hardware
                        If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TS4002" Or ConverterType = "TS100" Then
                            spVin = 65.1264 * vin / 2
                        Else
                            If ConverterType = "TSEV1000" Then
                                spVin = (133.565 * vin / 2)
                            Else
                                spVin = 65.1264 * vin / 2.048
                            End If
                        End If
                        vh = spVin \ 256
                        vl = spVin - vh * 256
                        commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                        If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(55) & ChrW(vh)) = True Then
                            Wacht(trimDelay)
                            commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                            If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(56) & ChrW(vl)) = True Then
                                Wacht(trimDelay)
                            Else
                                ExitLoop = True
                            End If
                        Else
                            ExitLoop = True
                        End If
                    End If     'If ExitLoop = False Then

                    If ExitLoop = False Then
                        '******************************************************************************************************
                        '* Schakelverschil in/uitschakelen spanning instellen.
                        '******************************************************************************************************
                        temptext = TextBoxHyst.Text
                        buf5 = InStr(1, temptext, ",")
                        If buf5 > 0 Then
                            temptext = Replace(temptext, ",", ".")
                        Else
                            temptext = temptext
                        End If
                        ' Switching hysteresis is limited to 0.1 to 1.5 and sent as one byte, like
                        ' the on-off hysteresis above.
                        vin = Val(temptext)
                        If vin < 0.1 Then
                            TextBoxHyst.Text = "0.1"
                            vin = 0.1
                        End If

                        If vin > 1.5 Then
                            TextBoxHyst.Text = "1.5"
                            vin = 1.5
                        End If
                        If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TS4002" Or ConverterType = "TS100" Then
                            spVin = 65.1264 * vin / 2
                        Else
                            If ConverterType = "TSEV1000" Then
                                spVin = (133.565 * vin / 2)
                            Else
                                spVin = 65.1264 * vin / 2.048
                            End If
                        End If
                        vh = spVin
                        commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                        If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(57) & ChrW(vh)) = True Then
                            Wacht(trimDelay)
                        Else
                            ExitLoop = True
                        End If
                    End If     'If ExitLoop = False Then

                    If ExitLoop = False Then
                        '******************************************************************************************************
                        '* Groene LED spanning instellen.
                        '******************************************************************************************************
                        temptext = TextBoxLEDGroen.Text
                        buf5 = InStr(1, temptext, ",")
                        If buf5 > 0 Then
                            temptext = Replace(temptext, ",", ".")
                        Else
                            temptext = temptext
                        End If
                        ' The green LED threshold is clamped to 10 to 30, and the yellow one
                        ' further down to 9 to 29.
                        vin = Val(temptext)
                        If vin < 10 Then
                            TextBoxLEDGroen.Text = "10"
                            vin = 10
                        End If

                        If vin > 30 Then
                            TextBoxLEDGroen.Text = "30"
                            vin = 30
                        End If
                        'Do not correct LED thresholds, like it is done for some of the other settings.
                        'It might not be the best to do so, but it is the way it works (based on strange values most likely
                        'the units that had correction values stored in EEPROM). Firmware versions 1.20, 1.30, 1.40, 1.41, 1.61, 1.70,
                        'I.71, 1.80 do not correct. Firmware 1.20?? and 1.50 do (probably not correct).
                        'This behaviour was seen for TS1600, TS800C2, TS800C3. It is reasonable to assume that this behaviour
                        'applies to all sort of TS devices.
                        'In version 1.85K, this will change. From then on, correction factors (with regard to LED thresholds)
                        'is applied. Why? Because for Vin, the minimal and maximal thresholds are based on measurements, but
                        'between both, a correction factor is used based on Vout (and not relevant anymore due to the changes).
                        'Which means that some software changes does not work well with a correction factor and some others
                        'will required a correction factor. It is solved by beeing dependent on the firmware number by comparing
                        'the value over the serial port with the corrected value that should be send to the converter. Sofar
                        'for 1.85k, for the TS16002 we have the situations:
                        'Vin 13.1 measured from the converter (TYP FCT R261=4.075) and 13.5 measured from the connected side, so it does not matter
                        'The correction factors are about right
                        'LED_GROEN  13.3 measured from the converter, but 22.2 (Volt) send to the converter. A factor 2.0001275 used (Convergent)
                        'LED Geel (2) 13.3 measured from the converter, but 22.2 (Volt) send to the converter. A factor 2.0001275 used (Convergent)
                        'ON/Off Threshold: Trouble due to the correction factor when setting converter settings and monitoring, but normal commands and
                        'the ON flash commands seems to work okay and ok due to their usefulness (changes in software due to change)
                        'ON/Off hysteresis: Trouble by factor (used to be okay)
                        'Voltage follower input: Trouble above 12V (with correction factor in mind because current value is above its own setting)
                        'Voutset input: Trouble with correction factor and before factor changes in firmware 1.85K (just the output I think) 
                        '                                  This linear correction factor has changed.
                        If ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then

                        Else
                            ' For the SpFactor types this correction is skipped, as the long
                            ' comment above explains, so only the other types scale the LED value
                            ' by VoutCorrectie.
                            vin = vin - ((VoutCorrectie) / 1000) * vin
                        End If
                        ' There are three encodings: SpFactor for TS800C3, TSEV1000 and TS16002,
                        ' the /2 factor for the rest of the listed types, and /2.048 for every
                        ' other type. TSEV1000 never uses its 133.565 factor for the LED
                        ' thresholds.
                        If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Or ConverterType = "TS100" Then
                            If ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
                                spVin = vin / SpFactor
                            Else
                                spVin = 65.1264 * vin / 2
                            End If
                        Else
                            spVin = 65.1264 * vin / 2.048
                        End If
                        vh = spVin \ 256
                        vl = spVin - vh * 256
                        commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                        If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(58) & ChrW(vh)) = True Then
                            Wacht(trimDelay)
                            commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                            If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(59) & ChrW(vl)) = True Then
                                Wacht(trimDelay)
                            Else
                                ExitLoop = True
                            End If
                        Else
                            ExitLoop = True
                        End If
                    End If     'If ExitLoop = False Then

                    If ExitLoop = False Then
                        '******************************************************************************************************
                        '* Gele LED spanning instellen.
                        '******************************************************************************************************
                        temptext = TextBoxLEDGeel.Text
                        buf5 = InStr(1, temptext, ",")
                        If buf5 > 0 Then
                            temptext = Replace(temptext, ",", ".")
                        Else
                            temptext = temptext
                        End If
                        vin = Val(temptext)
                        If vin < 9 Then
                            TextBoxLEDGeel.Text = "9"
                            vin = 9
                        End If

                        If vin > 29 Then
                            TextBoxLEDGeel.Text = "29"
                            vin = 29
                        End If
                        If ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then

                        Else
                            vin = vin - ((VoutCorrectie) / 1000) * vin
                        End If
                        If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Or ConverterType = "TS100" Then
                            If ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
                                spVin = vin / SpFactor
                            Else
                                spVin = 65.1264 * vin / 2
                            End If
                        Else
                            spVin = 65.1264 * vin / 2.048
                        End If
                        vh = spVin \ 256
                        vl = spVin - vh * 256
                        commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                        If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(60) & ChrW(vh)) = True Then
                            Wacht(trimDelay)
                            commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                            If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(61) & ChrW(vl)) = True Then
                                Wacht(trimDelay)
                            Else
                                ExitLoop = True
                            End If
                        Else
                            ExitLoop = True
                        End If
                    End If     'If ExitLoop = False Then

                    'Verificatie on-off settings (alleen van toepassing op rev. met extra on-off setting
                    '------------------------------------------------------------------------------
                    If OnOffInputVoltageEnabled = True Then
                        ' This block runs only while OnOffInputVoltageEnabled is True. Since the
                        ' start of this method clears that flag, only a later change to it lets
                        ' these two settings be sent.
                        If ExitLoop = False Then
                            '******************************************************************************************************
                            '* Spanning instellen.
                            '******************************************************************************************************
                            temptext = TextBoxOnOffInputVoltage.Text
                            buf5 = InStr(1, temptext, ",")
                            If buf5 > 0 Then
                                temptext = Replace(temptext, ",", ".")
                            Else
                                temptext = temptext
                            End If
                            ' The on-off input voltage is clamped to 10 to 30 and corrected with
                            ' VinCorrectie, like the undervoltage warning.
                            vin = Val(temptext)
                            If vin < 10 Then
                                TextBoxOnOffInputVoltage.Text = "10"
                                vin = 10
                            End If

                            If vin > 30 Then
                                TextBoxOnOffInputVoltage.Text = "30"
                                vin = 30
                            End If

                            vin = vin - ((VinCorrectie) / 1000) * vin               'Correct for PCB specific deviations
                            If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TS4002" Or ConverterType = "TS100" Then
                                spVin = (65.1264 * vin / 2)
                            Else
                                If ConverterType = "TSEV1000" Then
                                    spVin = (133.565 * vin / 2)
                                Else
                                    spVin = (65.1264 * vin / 2.048)
                                End If
                            End If
                            vh = spVin \ 256
                            vl = spVin - vh * 256
                            commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                            If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(96) & ChrW(vh)) = True Then
                                Wacht(trimDelay)
                                commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                                If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(97) & ChrW(vl)) = True Then
                                    Wacht(trimDelay)
                                Else
                                    ExitLoop = True
                                End If
                            Else
                                ExitLoop = True
                            End If
                        End If     'If ExitLoop = False Then

                        If ExitLoop = False Then
                            '******************************************************************************************************
                            '* Hysteresis on-off input.
                            '******************************************************************************************************
                            temptext = TextBoxOnOffInputHys.Text
                            buf5 = InStr(1, temptext, ",")
                            If buf5 > 0 Then
                                temptext = Replace(temptext, ",", ".")
                            Else
                                temptext = temptext
                            End If
                            vin = Val(temptext)
                            If vin < 0.1 Then
                                TextBoxOnOffInputHys.Text = "0.1"
                                vin = 0.1
                            End If

                            ' This hysteresis allows up to 2, whereas the other hysteresis
                            ' settings stop at 1.5. At 2 with TSEV1000 the single byte is 133.6,
                            ' which is sent as 134.
                            If vin > 2 Then
                                TextBoxOnOffInputHys.Text = "2"
                                vin = 2
                            End If
                            If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TS4002" Or ConverterType = "TS100" Then
                                spVin = 65.1264 * vin / 2
                            Else
                                If ConverterType = "TSEV1000" Then
                                    spVin = (133.565 * vin / 2)
                                Else
                                    spVin = 65.1264 * vin / 2.048
                                End If
                            End If
                            vh = spVin
                            commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                            If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(98) & ChrW(vh)) = True Then
                                Wacht(trimDelay)
                            Else
                                ExitLoop = True
                            End If
                        End If     'If ExitLoop = False Then
                    End If
                    ' Temperature protection is sent only while TProtectEnabled is True. Its
                    ' current goes first, then the two temperature setpoints, each accepted
                    ' command unlocking the next.
                    If TProtectEnabled = True Then
                        If ExitLoop = False Then
                            '******************************************************************************************************
                            '* Temperatuur overstroombeveiliging stroom.
                            '******************************************************************************************************
                            If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Then
                                ' Four types raise the protection current to at least 8 before the
                                ' general 0 to 100 clamp, so those types can never send less than
                                ' 8.
                                If Val(TextBoxTProtectCurrent.Text) < 8 Then TextBoxTProtectCurrent.Text = "8"        'Zo kan er nooit minder dan 8A als overstroombeveiliging worden opgegeven. Er wordt immers steeds een minimale stroom toegepast per se. Normaal gebeurt een controle daar wel, maar via dipsettings kan die controle omzeild worden, dus nog maar een keer toepassen. De andere minimum currents zijn allemaal 0.
                            End If
                            If Val(TextBoxTProtectCurrent.Text) < 0 Then TextBoxTProtectCurrent.Text = "0"
                            If Val(TextBoxTProtectCurrent.Text) > 100 Then TextBoxTProtectCurrent.Text = "100"
                            buf5 = Val(TextBoxTProtectCurrent.Text)
                            commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                            If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(102) & ChrW(buf5)) = True Then
                                Wacht(trimDelay)
                                '******************************************************************************************************
                                '* Temperatuur overstroombeveiliging setpoint1.
                                '******************************************************************************************************
                                If Val(TextBoxTProtectTemp1.Text) > 100 Then TextBoxTProtectTemp1.Text = "100"      'Preventing before sending.
                                If Val(TextBoxTProtectTemp1.Text) < -100 Then TextBoxTProtectTemp1.Text = "-100"
                                ' Negative temperatures go out as two's-complement bytes. For
                                ' example, -20 is sent as -20 + 256 = 236, and -100 as 156.
                                If Val(TextBoxTProtectTemp1.Text) < 0 Then
                                    buf8 = Val(TextBoxTProtectTemp1.Text) + 256
                                Else
                                    buf8 = Val(TextBoxTProtectTemp1.Text)
                                End If
                                commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                                If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(103) & ChrW(buf8)) = True Then
                                    Wacht(trimDelay)
                                    '******************************************************************************************************
                                    '* Temperatuur overstroombeveiliging setpoint2.
                                    '******************************************************************************************************
                                    If Val(TextBoxTProtectTemp2.Text) > 100 Then TextBoxTProtectTemp2.Text = "100"      'Preventing before sending.
                                    If Val(TextBoxTProtectTemp2.Text) < -100 Then TextBoxTProtectTemp2.Text = "-100"
                                    If Val(TextBoxTProtectTemp2.Text) < 0 Then
                                        buf8 = Val(TextBoxTProtectTemp2.Text) + 256
                                    Else
                                        buf8 = Val(TextBoxTProtectTemp2.Text)
                                    End If
                                    commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                                    If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(104) & ChrW(buf8)) = True Then
                                        Wacht(trimDelay)
                                    Else
                                        ExitLoop = True
                                    End If
                                Else
                                    ExitLoop = True
                                End If
                            Else
                                ExitLoop = True
                            End If
                        End If     'If ExitLoop = False Then
                    End If
                    If VProtectEnabled = True Then
                        If ExitLoop = False Then
                            '******************************************************************************************************
                            '* Over/Onderspanning beveiliging setpoint.
                            '******************************************************************************************************
                            temptext = TextBoxVProtectVoltage.Text
                            buf5 = InStr(1, temptext, ",")
                            If buf5 > 0 Then
                                temptext = Replace(temptext, ",", ".")
                            Else
                                temptext = temptext
                            End If
                            vin = Val(temptext)
                            If vin < 0 Then
                                TextBoxVProtectVoltage.Text = "0"
                                vin = 0
                            End If

                            If vin > 30 Then
                                TextBoxVProtectVoltage.Text = "30"
                                vin = 30
                            End If
                            ' For the SpFactor types the protection voltage skips the correction,
                            ' as the LED thresholds do. The others scale it by VoutCorrectie
                            ' before encoding.
                            If ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then

                            Else
                                vin = vin - ((VoutCorrectie) / 1000) * vin                  'Correcto for PCB deviations.
                            End If
                            If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Or ConverterType = "TS100" Then
                                If ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
                                    spVin = vin / SpFactor
                                Else
                                    spVin = 65.1264 * vin / 2
                                End If
                            Else
                                spVin = 65.1264 * vin / 2.048
                            End If
                            vh = spVin \ 256
                            vl = spVin - vh * 256
                            commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                            If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(99) & ChrW(vh)) = True Then
                                Wacht(trimDelay)
                                commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                                If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(100) & ChrW(vl)) = True Then
                                    Wacht(trimDelay)
                                    ' The minimum of 8 here covers seven types, TS4002 and TS100
                                    ' included. The temperature-protection minimum above covers
                                    ' only four.
                                    If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Or ConverterType = "TS100" Then
                                        If Val(TextBoxVProtectCurrent.Text) < 8 Then TextBoxVProtectCurrent.Text = "8"        'Zo kan er nooit minder dan 8A als overstroombeveiliging worden opgegeven. Er wordt immers steeds een minimale stroom toegepast per se. Normaal gebeurt een controle daar wel, maar via dipsettings kan die controle omzeild worden, dus nog maar een keer toepassen. De andere minimum currents zijn allemaal 0.
                                    End If
                                    If Val(TextBoxVProtectCurrent.Text) < 0 Then TextBoxVProtectCurrent.Text = "0"
                                    If Val(TextBoxVProtectCurrent.Text) > 100 Then TextBoxVProtectCurrent.Text = "100"
                                    buf5 = Val(TextBoxVProtectCurrent.Text)
                                    commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                                    If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(101) & ChrW(buf5)) = True Then
                                        Wacht(trimDelay)
                                    Else
                                        ExitLoop = True
                                    End If
                                Else
                                    ExitLoop = True
                                End If
                            Else
                                ExitLoop = True
                            End If
                        End If     'If ExitLoop = False Then
                    End If
                    '------------------------------------------------------------------------------
                    'Battery-fully-charged and float settings
                    '------------------------------------------------------------------------------
                    If ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
                        If ExitLoop = False Then
                            ' DoEvents lets the window repaint before the float block, which can
                            ' show message boxes.
                            Application.DoEvents()
                            temptext = TextBoxBatteryFullyChargedVoltage.Text
                            buf5 = InStr(1, temptext, ",")
                            If buf5 > 0 Then
                                temptext = Replace(temptext, ",", ".")
                            Else
                                temptext = temptext
                            End If
                            vin = Val(temptext)
                            If vin < 10 Then
                                TextBoxBatteryFullyChargedVoltage.Text = "10"
                                vin = 10
                            End If

                            If vin > 30 Then
                                TextBoxBatteryFullyChargedVoltage.Text = "30"
                                vin = 30
                            End If
                            TextBoxBatteryFullyChargedVoltageBackup = vin   'Save the value

                            ' The absolute difference from the stored output voltage decides
                            ' whether the message appears. For example, with 14.4 and 13.0 the
                            ' difference is 1.4, so no message, but 11.0 gives 3.4 and the message
                            ' is shown. Programming continues either way.
                            If spanningVoutsetbackup > vin Then
                                spanningverschil = spanningVoutsetbackup - vin
                            Else
                                spanningverschil = vin - spanningVoutsetbackup
                            End If
                            If spanningverschil > 2 Then MsgBox("The difference between the output voltage (setting 20) and the fully charged voltage (setting 91) is more than recommended." & Chr(13) & "Please check these values and change them if needed." & Chr(13) & Chr(13) & "Programming will be continued anyway.", MsgBoxStyle.Information)
                            dacwaarde = vin / SpFactor
                            vh = dacwaarde \ 256
                            vl = dacwaarde - vh * 256
                            If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(128) & ChrW(vh)) = True Then
                                Wacht(trimDelay)
                                If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(129) & ChrW(vl)) = True Then
                                    Wacht(trimDelay)
                                    ' After both bytes are sent, two reply bytes are read back and
                                    ' compared with vh and vl. Only a mismatch aborts, and it sets
                                    ' commRetry to 0 so no retry follows. If the read-back command
                                    ' itself fails, programming carries on.
                                    If CommS(5, 2, 200, "þ" & ChrW(17) & ChrW(31) & ChrW(128) & ChrW(2)) = True Then     'verification before going to next setting
                                        If Recbuf(0) = vh And Recbuf(1) = vl Then       'In verificatie zit enig tijdsvertraging. Evt wordt de ontvangststring niet tijdig gestopt. Daarom zelfs nu nog timeout laten optreden.
                                            'okay, go further
                                        Else
                                            MsgBox("Error during programming setting 91." & Chr(13) & "Please try again." & Chr(13) & Chr(13) & "Programming will be aborted.", MsgBoxStyle.Exclamation)
                                            ExitLoop = True
                                            commRetry = 0       'Don't try again
                                        End If
                                    End If
                                    Wacht(trimDelay)
                                Else
                                    ExitLoop = True
                                End If
                            Else
                                ExitLoop = True
                            End If

                        End If     'If ExitLoop = False Then
                        If ExitLoop = False Then
                            temptext = TextBoxVoutFloat.Text
                            buf5 = InStr(1, temptext, ",")
                            If buf5 > 0 Then
                                temptext = Replace(temptext, ",", ".")
                            Else
                                temptext = temptext
                            End If
                            vin = Val(temptext)
                            If vin < 10 Then
                                TextBoxVoutFloat.Text = "10"
                                vin = 10
                            End If

                            If vin > 30 Then
                                TextBoxVoutFloat.Text = "30"
                                vin = 30
                            End If
                            TextBoxVoutFloatBackup = vin

                            If spanningVoutsetbackup > vin Then
                                spanningverschil = spanningVoutsetbackup - vin
                            Else
                                spanningverschil = vin - spanningVoutsetbackup
                            End If
                            If spanningverschil > 2 Then MsgBox("The difference between the output voltage (setting 20) and the float voltage (setting 90) is more than recommended." & Chr(13) & "Please check these values and change them if needed." & Chr(13) & Chr(13) & "Programming will be continued anyway.", MsgBoxStyle.Information)
                            ' The float voltage is sent twice. Here it uses the two-segment count
                            ' used for the output voltage, and after that it uses the SpFactor
                            ' count with its own read-back.
                            If vin > 20 Then
                                If vin > 28.8 Then
                                    '-----------------------------------------------
                                    btwtemp = (vin - 28.8) * 1000
                                    btw = 336 - CInt(btwtemp / 6.25)
                                    '-----------------------------------------------
                                Else
                                    btwtemp = (28.8 - vin) * 1000
                                    btw = (CInt(btwtemp / 6.25) + 336)
                                End If

                            Else
                                If vin > 14.4 Then
                                    '-----------------------------------------------
                                    btwtemp = (vin - 14.4) * 1000
                                    btw = 2640 - CInt(btwtemp / 6.25)
                                    '-----------------------------------------------
                                Else
                                    btwtemp = (14.4 - vin) * 1000
                                    btw = (CInt(btwtemp / 6.25) + 2640)
                                End If

                            End If
                            vh = btw \ 256
                            vl = btw - vh * 256
                            commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                            If CommS(5, 1, 100, "þ" & ChrW(2) & ChrW(31) & ChrW(130) & ChrW(vh)) = True Then
                                Wacht(trimDelay)
                                commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                                If CommS(5, 1, 100, "þ" & ChrW(2) & ChrW(31) & ChrW(131) & ChrW(vl)) = True Then
                                    Wacht(trimDelay)
                                    If CommS(5, 2, 200, "þ" & ChrW(17) & ChrW(31) & ChrW(130) & ChrW(2)) = True Then     'verification before going to next setting
                                        If Recbuf(0) = vh And Recbuf(1) = vl Then       'In verificatie zit enig tijdsvertraging. Evt wordt de ontvangststring niet tijdig gestopt. Daarom zelfs nu nog timeout laten optreden.
                                            'okay, go further
                                        Else
                                            MsgBox("Error during programming setting 90." & Chr(13) & "Please try again." & Chr(13) & Chr(13) & "Programming will be aborted.", MsgBoxStyle.Exclamation)
                                            ExitLoop = True
                                            commRetry = 0       'Don't try again
                                        End If
                                    End If
                                    Wacht(trimDelay)
                                Else
                                    ExitLoop = True
                                End If
                            Else
                                ExitLoop = True
                            End If
                            ' This second encoding runs inside the same guard as the first,
                            ' without testing ExitLoop again. It is still sent if the first pair
                            ' of commands failed.
                            dacwaarde = vin / SpFactor
                            vh = dacwaarde \ 256
                            vl = dacwaarde - vh * 256
                            If CommS(5, 1, 100, "þ" & ChrW(2) & ChrW(31) & ChrW(134) & ChrW(vh)) = True Then
                                Wacht(trimDelay)
                                If CommS(5, 1, 100, "þ" & ChrW(2) & ChrW(31) & ChrW(135) & ChrW(vl)) = True Then
                                    Wacht(trimDelay)
                                    If CommS(5, 2, 200, "þ" & ChrW(17) & ChrW(31) & ChrW(134) & ChrW(2)) = True Then     'verification before going to next setting
                                        If Recbuf(0) = vh And Recbuf(1) = vl Then       'In verificatie zit enig tijdsvertraging. Evt wordt de ontvangststring niet tijdig gestopt. Daarom zelfs nu nog timeout laten optreden.
                                            'okay, go further
                                        Else
                                            MsgBox("Error during programming setting 90." & Chr(13) & "Please try again." & Chr(13) & Chr(13) & "Programming will be aborted.", MsgBoxStyle.Exclamation)
                                            ExitLoop = True
                                            commRetry = 0       'Don't try again
                                        End If
                                    End If
                                    Wacht(trimDelay)
                                Else
                                    ExitLoop = True
                                End If
                            Else
                                ExitLoop = True
                            End If

                        End If     'If ExitLoop = False Then
                        If ExitLoop = False Then
                            ' The float current is clamped to 1 to 20 and stored in
                            ' TextBoxIoutFloatBackup before sending. A one-byte read-back then
                            ' checks the value the converter holds.
                            If Val(TextBoxIoutFloat.Text) < 1 Then TextBoxIoutFloat.Text = "1"      'Only values between 1 and 20 values are excepted
                            If Val(TextBoxIoutFloat.Text) > 20 Then TextBoxIoutFloat.Text = "20"
                            buf5 = Val(TextBoxIoutFloat.Text)
                            TextBoxIoutFloatBackup = buf5       'Save the value
                            If CommS(5, 1, 100, "þ" & ChrW(2) & ChrW(31) & ChrW(132) & ChrW(buf5)) = True Then
                                Wacht(trimDelay)
                                If CommS(5, 1, 200, "þ" & ChrW(17) & ChrW(31) & ChrW(132) & ChrW(1)) = True Then     'verification before going to next setting
                                    If Recbuf(0) = buf5 Then
                                        'okay, go further
                                    Else
                                        MsgBox("Error during programming setting 92." & Chr(13) & "Please try again." & Chr(13) & Chr(13) & "Programming will be aborted.", MsgBoxStyle.Exclamation)
                                        ExitLoop = True
                                        commRetry = 0       'Don't try again
                                    End If
                                End If
                                Wacht(trimDelay)
                            Else
                                ExitLoop = True
                            End If
                        End If     'If ExitLoop = False Then

                        If ExitLoop = False Then
                            ' The float delay is clamped to 1 to 255, so the value always fits the
                            ' single byte that is sent and read back.
                            If Val(TextBoxDelayFloat.Text) < 1 Then TextBoxDelayFloat.Text = "1"      'Only values between 1 and 255 values are excepted
                            If Val(TextBoxDelayFloat.Text) > 255 Then TextBoxDelayFloat.Text = "255"
                            buf5 = Val(TextBoxDelayFloat.Text)
                            TextBoxDelayFloatBackup = buf5
                            If CommS(5, 1, 100, "þ" & ChrW(2) & ChrW(31) & ChrW(133) & ChrW(buf5)) = True Then
                                Wacht(trimDelay)
                                If CommS(5, 1, 200, "þ" & ChrW(17) & ChrW(31) & ChrW(133) & ChrW(1)) = True Then     'verification before going to next setting
                                    If Recbuf(0) = buf5 Then
                                        'okay, go further
                                    Else
                                        MsgBox("Error during programming setting 93." & Chr(13) & "Please try again." & Chr(13) & Chr(13) & "Programming will be aborted.", MsgBoxStyle.Exclamation)
                                        ExitLoop = True
                                        commRetry = 0       'Don't try again
                                    End If
                                End If
                                Wacht(trimDelay)
                            Else
                                ExitLoop = True
                            End If
                        End If     'If ExitLoop = False Then
                    End If

                    ' Each failed pass lowers commRetry. When it reaches 0 the user is told and
                    ' the retry loop ends with ExitLoop still True, so the outer loop then stops
                    ' monitoring and the form closes. Otherwise the port is closed and the whole
                    ' sequence is sent again.
                    If ExitLoop = True Then
                        If commRetry > 0 Then commRetry = commRetry - 1
                        If commRetry = 0 Then
                            BlockClose = False
                            Me.Cursor = Cursors.Default
                            MsgBox("Settings could not be programmed correctly." & Chr(13) & "Reset the converter and try again.", MsgBoxStyle.Exclamation)
                            Exit Do
                        Else
                            If SerPort.IsOpen = True Then SerPort.Close()
                        End If
                    Else
                        ' After a full pass, the same command as the reset button is sent,
                        ' followed by a 1700 pause and LoadConfig, so the boxes are refilled after
                        ' the converter restarts.
                        commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                        If CommS(2, 0, 300, "þ" & ChrW(57)) = True Then     ' ResetHW
                            Wacht(1700)
                            LoadConfig()
                        End If
                        commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                        ' The upload finishes only when this command is accepted. If it is
                        ' rejected, the port is closed and the whole settings sequence runs again
                        ' without lowering commRetry.
                        If CommS(5, ad, 100, "þ" & ChrW(buf6) & ChrW(31) & ChrW(47) & ChrW(128)) = True Then     ' Read status address 1
                            Wacht(trimDelay)
                            commTimeout = commTimeout + 1   'Set current Comm timeout, to check is to much time is wasted while programming.
                            If CommS(2, 0, 1000, "þ" & ChrW(37)) = True Then     ' Reset commando
                                Wacht(100)
                            End If
                            BlockClose = False
                            Me.Cursor = Cursors.Default
                            Exit Do
                        Else
                            If SerPort.IsOpen = True Then SerPort.Close()
                        End If
                    End If
                Loop
            End If         'Verfiy if we reach the end of commanded bytes to be send to the converter

            ' A requested reset locks the UI and sends the reset command. It waits the same 1700
            ' as after an upload, then calls LoadConfig. Only ButtonReset and the cursor are
            ' restored here, and BlockClose is cleared even if the reset command failed.
            If ConverterReset = True Then

                ConverterReset = False
                GroupBoxHelp.Focus()
                BlockClose = True
                Me.Cursor = Cursors.AppStarting
                ButtonReset.Enabled = False
                Call Wacht(100)
                If CommS(2, 0, 300, "þ" & ChrW(57)) = True Then     'Reset Commando
                    GroupBoxSettings.Enabled = False
                    GroupBoxMonitor.Enabled = False
                    GroupBoxHelp.Enabled = False
                    OpenToolStripButton.Enabled = False
                    SaveToolStripButton.Enabled = False
                    OptionsToolStripButton.Enabled = False
                    LabelGroen.BackColor = Me.BackColor
                    LabelGeel.BackColor = Me.BackColor
                    LabelRood.BackColor = Me.BackColor
                    ' FlashImax is cleared as it is on refresh, so the five-amp override flashing
                    ' stops until reloaded values set it again.
                    FlashImax = False
                    Call Wacht(1700)
                    LoadConfig()
                    ButtonReset.Enabled = True
                    Me.Cursor = Cursors.Default
                End If
                BlockClose = False
            End If

            If RequestSaveConfiguration = True Then
                RequestSaveConfiguration = False
                Me.Cursor = Cursors.AppStarting
                ' The file text is built as one "Name=value" line per control. In MOV mode the
                ' three stored voltages and currents are written from the Mov fields instead of
                ' from the two boxes.
                SaveConfText = ""
                If mov.CheckBoxMOV.Checked = True Then
                    SaveConfText = SaveConfText & "TextBoxVoutSet=" & MovVout1 & ControlChars.NewLine
                    SaveConfText = SaveConfText & "TextBoxVoutSet2=" & MovVout2 & ControlChars.NewLine
                    SaveConfText = SaveConfText & "TextBoxVoutSet3=" & MovVout3 & ControlChars.NewLine
                    SaveConfText = SaveConfText & "TextBoxMaxStroom=" & MovIout1 & ControlChars.NewLine
                    SaveConfText = SaveConfText & "TextBoxMaxStroom2=" & MovIout2 & ControlChars.NewLine
                    SaveConfText = SaveConfText & "TextBoxMaxStroom3=" & MovIout3 & ControlChars.NewLine
                Else
                    SaveConfText = SaveConfText & "TextBoxVoutSet=" & TextBoxVoutSet.Text & ControlChars.NewLine
                    SaveConfText = SaveConfText & "TextBoxMaxStroom=" & TextBoxMaxStroom.Text & ControlChars.NewLine
                End If
                SaveConfText = SaveConfText & "TextBoxMaxInStroom=" & TextBoxMaxInStroom.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxMaxTemp=" & TextBoxMaxTemp.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxOnderspanning=" & TextBoxOnderspanning.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxHyst=" & TextBoxHyst.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxPowerSaveTime=" & TextBoxPowerSaveTime.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxLEDGroen=" & TextBoxLEDGroen.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxLEDGeel=" & TextBoxLEDGeel.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxCurrentthr=" & TextBoxCurrentthr.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxTrilSens=" & TextBoxTrilSens.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxSensorFilterReduction=" & TextBoxSensorFilterReduction.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxTrilInschakelvertraging=" & TextBoxTrilInschakelvertraging.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxTrilUitschakelvertraging=" & TextBoxTrilUitschakelvertraging.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxTrilBlokkeertijd=" & TextBoxTrilBlokkeertijd.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxPin1Uitschakelvertraging=" & TextBoxPin1Uitschakelvertraging.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxPin2Inschakeldrempel=" & TextBoxPin2Inschakeldrempel.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxPin2Hys=" & TextBoxPin2Hys.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxPin2Inschakelvertraging=" & TextBoxPin2Inschakelvertraging.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxPin2Uitschakelvertraging=" & TextBoxPin2Uitschakelvertraging.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxOnOffInputVoltage=" & TextBoxOnOffInputVoltage.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxOnOffInputHys=" & TextBoxOnOffInputHys.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxVProtectVoltage=" & TextBoxVProtectVoltage.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxVProtectCurrent=" & TextBoxVProtectCurrent.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxTProtectCurrent=" & TextBoxTProtectCurrent.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxTProtectTemp1=" & TextBoxTProtectTemp1.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxTProtectTemp2=" & TextBoxTProtectTemp2.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxBatteryFullyChargedVoltage=" & TextBoxBatteryFullyChargedVoltage.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxVoutFloat=" & TextBoxVoutFloat.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxIoutFloat=" & TextBoxIoutFloat.Text & ControlChars.NewLine
                SaveConfText = SaveConfText & "TextBoxDelayFloat=" & TextBoxDelayFloat.Text & ControlChars.NewLine
                ' Check boxes and radio buttons are saved as 1 or 0 with the same control names,
                ' so every state is written explicitly, checked or not.
                If CheckBoxIndicatorFlash.Checked = True Then
                    SaveConfText = SaveConfText & "CheckBoxIndicatorFlash=1" & ControlChars.NewLine
                Else
                    SaveConfText = SaveConfText & "CheckBoxIndicatorFlash=0" & ControlChars.NewLine
                End If
                If mov.CheckBoxMOV.Checked = True Then
                    SaveConfText = SaveConfText & "CheckBoxMOV=1" & ControlChars.NewLine
                Else
                    SaveConfText = SaveConfText & "CheckBoxMOV=0" & ControlChars.NewLine
                End If
                If CheckBoxBraratiaBMS.Checked = True Then
                    SaveConfText = SaveConfText & "CheckBoxBraratiaBMS=1" & ControlChars.NewLine
                Else
                    SaveConfText = SaveConfText & "CheckBoxBraratiaBMS=0" & ControlChars.NewLine
                End If
                If CheckBoxVProtect.Checked = True Then
                    SaveConfText = SaveConfText & "CheckBoxVProtect=1" & ControlChars.NewLine
                Else
                    SaveConfText = SaveConfText & "CheckBoxVProtect=0" & ControlChars.NewLine
                End If
                If CheckBoxTempControl.Checked = True Then
                    SaveConfText = SaveConfText & "CheckBoxTempControl=1" & ControlChars.NewLine
                Else
                    SaveConfText = SaveConfText & "CheckBoxTempControl=0" & ControlChars.NewLine
                End If
                If CheckBoxTProtect.Checked = True Then
                    SaveConfText = SaveConfText & "CheckBoxTProtect=1" & ControlChars.NewLine
                Else
                    SaveConfText = SaveConfText & "CheckBoxTProtect=0" & ControlChars.NewLine
                End If
                If RadioButtonConverterNormalMode.Checked = True Then
                    SaveConfText = SaveConfText & "RadioButtonConverterNormalMode=1" & ControlChars.NewLine
                Else
                    SaveConfText = SaveConfText & "RadioButtonConverterNormalMode=0" & ControlChars.NewLine
                End If
                If RadioButtonConverterDualModeMaster.Checked = True Then
                    SaveConfText = SaveConfText & "RadioButtonConverterDualModeMaster=1" & ControlChars.NewLine
                Else
                    SaveConfText = SaveConfText & "RadioButtonConverterDualModeMaster=0" & ControlChars.NewLine
                End If
                If RadioButtonConverterDualModeSlave.Checked = True Then
                    SaveConfText = SaveConfText & "RadioButtonConverterDualModeSlave=1" & ControlChars.NewLine
                Else
                    SaveConfText = SaveConfText & "RadioButtonConverterDualModeSlave=0" & ControlChars.NewLine
                End If
                If CheckBoxCurrentSource.Checked = True Then
                    SaveConfText = SaveConfText & "CheckBoxCurrentSource=1" & ControlChars.NewLine
                Else
                    SaveConfText = SaveConfText & "CheckBoxCurrentSource=0" & ControlChars.NewLine
                End If
                If CheckBoxDynamicCurrentMaximum.Checked = True Then
                    SaveConfText = SaveConfText & "CheckBoxDynamicCurrentMaximum=1" & ControlChars.NewLine
                Else
                    SaveConfText = SaveConfText & "CheckBoxDynamicCurrentMaximum=0" & ControlChars.NewLine
                End If
                If CheckBoxAlternatorProtection.Checked = True Then
                    SaveConfText = SaveConfText & "CheckBoxAlternatorProtection=1" & ControlChars.NewLine
                Else
                    SaveConfText = SaveConfText & "CheckBoxAlternatorProtection=0" & ControlChars.NewLine
                End If
                If RadioButton74Min.Checked = True Then
                    SaveConfText = SaveConfText & "RadioButton74Min=1" & ControlChars.NewLine
                Else
                    SaveConfText = SaveConfText & "RadioButton74Min=0" & ControlChars.NewLine
                End If
                If RadioButtonAANUITInput.Checked = True Then
                    SaveConfText = SaveConfText & "RadioButtonAANUITInput=1" & ControlChars.NewLine
                Else
                    SaveConfText = SaveConfText & "RadioButtonAANUITInput=0" & ControlChars.NewLine
                End If
                If RadioButtonAANUITTril.Checked = True Then
                    SaveConfText = SaveConfText & "RadioButtonAANUITTril=1" & ControlChars.NewLine
                Else
                    SaveConfText = SaveConfText & "RadioButtonAANUITTril=0" & ControlChars.NewLine
                End If
                If CheckBoxOnOffInputVoltage.Checked = True Then
                    SaveConfText = SaveConfText & "CheckBoxOnOffInputVoltage=1" & ControlChars.NewLine
                Else
                    SaveConfText = SaveConfText & "CheckBoxOnOffInputVoltage=0" & ControlChars.NewLine
                End If
                If CheckBoxPin1.Checked = True Then
                    SaveConfText = SaveConfText & "CheckBoxPin1=1" & ControlChars.NewLine
                Else
                    SaveConfText = SaveConfText & "CheckBoxPin1=0" & ControlChars.NewLine
                End If
                If CheckBoxPin2.Checked = True Then
                    SaveConfText = SaveConfText & "CheckBoxPin2=1" & ControlChars.NewLine
                Else
                    SaveConfText = SaveConfText & "CheckBoxPin2=0" & ControlChars.NewLine
                End If
                If CheckBoxPin2Invert.Checked = True Then
                    SaveConfText = SaveConfText & "CheckBoxPin2Invert=1" & ControlChars.NewLine
                Else
                    SaveConfText = SaveConfText & "CheckBoxPin2Invert=0" & ControlChars.NewLine
                End If
                If CheckBoxPIN1Powerdown.Checked = True Then
                    SaveConfText = SaveConfText & "CheckBoxPIN1Powerdown=1" & ControlChars.NewLine
                Else
                    SaveConfText = SaveConfText & "CheckBoxPIN1Powerdown=0" & ControlChars.NewLine
                End If
                If CheckBoxTProtect.Checked = True Then
                    SaveConfText = SaveConfText & "CheckBoxTProtect=1" & ControlChars.NewLine
                Else
                    SaveConfText = SaveConfText & "CheckBoxTProtect=0" & ControlChars.NewLine
                End If
                If CheckBoxNoise.Checked = True Then
                    SaveConfText = SaveConfText & "CheckBoxNoise=1" & ControlChars.NewLine
                Else
                    SaveConfText = SaveConfText & "CheckBoxNoise=0" & ControlChars.NewLine
                End If
                'Save settings

                If System.IO.Directory.Exists(PathSettingsFiles_Last) Then
                    ' The last folder is offered when it still exists. Otherwise the user is told
                    ' and the dialog opens in PathSettingsFiles.
                    SaveFileDialog1.InitialDirectory = PathSettingsFiles_Last
                Else
                    MsgBox("The Folder that was previously used, does Not exist anymore. The Default folder will be used.", MsgBoxStyle.OkOnly)
                    SaveFileDialog1.InitialDirectory = PathSettingsFiles
                End If
                SaveFileDialog1.Filter = "Settings files (*.txt)|*.txt"
                SaveFileDialog1.Title = "Save settings file As..."
                SaveFileDialog1.FileName = LastFileName
                If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                    OpenToolStripButton.Enabled = False
                    SaveToolStripButton.Enabled = False
                    OptionsToolStripButton.Enabled = False
                    GroupBoxSettings.Enabled = False
                    GroupBoxMonitor.Enabled = False
                    GroupBoxHelp.Enabled = False
                    ButtonRefresh.Enabled = False
                    ButtonSendSettings.Enabled = False
                    ButtonReset.Enabled = False
                    LabelGroen.BackColor = Me.BackColor
                    LabelGeel.BackColor = Me.BackColor
                    LabelRood.BackColor = Me.BackColor
                    ' The folder and file name are remembered only after OK. SaveSetting writes
                    ' the folder to the per-user Visual Basic settings under the product name, so
                    ' the next session starts there.
                    PathSettingsFiles_Last = PathfromPath(SaveFileDialog1.FileName)
                    SaveSetting(Application.ProductName, "Path", "Settings_Last", PathSettingsFiles_Last)
                    LastFileName = NamefromPath(SaveFileDialog1.FileName, False)
                    Try
                        ' The file starts with a title line and a blank line before the settings
                        ' text. The False argument replaces any existing file instead of
                        ' appending.
                        My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, "Converter settings" & ControlChars.NewLine & ControlChars.NewLine & SaveConfText, False)
                        Call Wacht(200)
                    Catch ex As Exception
                        ' A write failure shows the exception text and returns to the UI re-enable
                        ' below, so a failed save never leaves the form locked.
                        MsgBox("File could Not be saved (you probably need To disable write protection On the folder). " & ex.Message)
                    End Try
                Else
                    'Cancel. Do nothing
                End If
                ' The UI is re-enabled and the indicator colors restored whether the dialog was
                ' confirmed or cancelled.
                GroupBoxSettings.Enabled = True
                GroupBoxMonitor.Enabled = True
                GroupBoxHelp.Enabled = True
                ButtonReset.Enabled = True
                ButtonRefresh.Enabled = True
                OpenToolStripButton.Enabled = True
                SaveToolStripButton.Enabled = True
                OptionsToolStripButton.Enabled = True
                LabelGroen.BackColor = Color.Lime
                LabelGeel.BackColor = Color.Yellow
                LabelRood.BackColor = Color.Red
                Me.Cursor = Cursors.Default
            End If
            If RequestOpenSelection = True Then
                RequestOpenSelection = False
                ' OpenSelect 0 tells OpenSelectProcess this came from the dialog, unlike the 1
                ' used when demo mode starts. The dialog's radio buttons decide what the process
                ' then does.
                OpenSelect = 0
                openselection.ShowDialog()
                GroupBoxMonitor.Focus()
                Call OpenSelectProcess()
            End If
            If DemoMode = False Then            'Don't display actual information in DemoMode here.
                ' Polling happens only when TimerStatusFlag is set. The flag is cleared before
                ' Get_Data, so each timer tick gives at most one read.
                If TimerStatusFlag = True Then
                    TimerStatusFlag = False
                    Call Get_Data()
                    Call Wacht(30)
                    If Connected = False Then Exit Do       'Get_data fails, and detect that a converter exits. It will also detect that is does not exists.
                    ' More than two communication failures, so three or more, end monitoring. The
                    ' connection UI is hidden and the port closed, and manual COM selection is set
                    ' for the next connect.
                    If CommFalseCounter > 2 Then
                        MsgBox("Communication lost." & Chr(13) & "Monitoring is stopped." & Chr(13) & "The converter could be in powerdown mode." & Chr(13) & "If not, check the connections, reset the converter and try again.", MsgBoxStyle.Exclamation)
                        Connected = False
                        ToolStripStatusConnect.Visible = False
                        GroupBoxSettings.Visible = False
                        GroupBoxMonitor.Visible = False
                        If SerPort.IsOpen = True Then SerPort.Close()
                        connect.RadioButtonCOMmanual.Checked = True
                        TimerStatus.Enabled = False
                        TimerStatus.Stop()
                        TimerStatusFlag = False
                        Exit Do
                    Else

                        ' After a good read the status timer is restarted at 200 ms, unless
                        ' ExitLoop was set during this pass.
                        TimerStatusFlag = False     'Assumed monitoring will be continued
                        If ExitLoop = False Then
                            TimerStatus.Interval = 200
                            TimerStatus.Enabled = True
                            TimerStatus.Start()
                        End If

                    End If
                End If
            End If
            ' Any branch that set ExitLoop, such as a current mismatch or an upload that ran out
            ' of retries, stops the status timer and leaves the monitoring loop.
            If ExitLoop = True Then
                TimerStatus.Enabled = False
                TimerStatus.Stop()
                TimerStatusFlag = False
                Exit Do
            End If

        Loop

        ' Demo mode returns here, without the closing message and without closing the form.
        If DemoMode = True Then
            Exit Sub
        End If

        Application.DoEvents()
        'Application can be closed now. Only continue when no reset is required.

        BlockClose = False
        ' When ApplicationIsClosing is set the method returns without a message or a second Close.
        If ApplicationIsClosing = True Then           'The are using the application is closing instructions, so don't close!
            Exit Sub
        End If
        ' Only TaalIndex 0 and 1 show the message, and both show the same English text. With any
        ' other value the form closes without a message.
        If TaalIndex = 0 Then
            MsgBox("Monitoring is stopped." & vbNewLine & "The application will be closed.", MsgBoxStyle.Critical)
        Else
            If TaalIndex = 1 Then
                MsgBox("Monitoring is stopped." & vbNewLine & "The application will be closed.", MsgBoxStyle.Critical)
            End If
        End If
        Me.Close()

    End Sub
End Class
End Namespace
