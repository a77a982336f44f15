' Polls a connected converter over the serial port for one monitoring cycle and paints its status,
' temperatures, voltages and currents onto the form's monitor labels. A first request returns a
' reply whose length and byte layout depend on ConverterType: 22 bytes for the newer family and 19
' for the older one. The code decodes that reply's status flag bits, then scales raw 16-bit
' readings with per-type factors and stored zero and correction values. Several types, some only
' from a given software version, then send a second request for current-limit, CAN temperature,
' mode and error detail. Form fields such as Commfalsecounter, StroomFout, MaxStroomSetInTS and
' typeC5 carry state between calls, so one poll shapes the next. Before returning True, leftover
' serial bytes are read and dropped.
Namespace RenteRa
Partial Public Class main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when a full poll succeeded. It returns False when there is no connection, when
    ''' a request gets no valid reply, or when an exception is thrown. Each reply is read from the
    ''' shared Recbuf array after CommS reports success, and labels are written directly, so it has
    ''' to run on the form's UI thread.
    ''' </summary>
    Private Function Get_Data() As Boolean
        'copy data received from serial port to apropriate variables
        Dim result As Boolean
        Dim Recv_Length As Byte
        Dim ByteNr As Byte
        Dim temp As Integer
        Dim IoutTemp, IinStatic, IoutStatic As Integer
        Dim IinTemp As Integer
        Dim Nulcorrectie As Integer
        Dim Iin1VIMON As Double
        Dim Iuit As Double
        Dim Iin1ISMONcorr, Iin2ISMONcorr, Iin3ISMONcorr, Iin4ISMONcorr, Iin5ISMONcorr As Double
        Dim IinISDisplayTemp As Double
        Dim VoutDisplayTemp, VinDisplayTemp As Double
        ' Temperatures arrive as raw bytes and are reinterpreted as signed values: a byte above
        ' 127 has 256 subtracted, so 200 becomes -56 while 100 stays 100.
        Dim temperature1, temperature2, temperature3, temperature As SByte
        Dim IoutDisplay As Double
        ' Set from status bit 0 below; it gates the per-channel current calculations and decides
        ' whether a reduced current limit or a small older-type current is shown as present.
        Dim UinActive As Boolean = False
        Dim tempval As Boolean

        ' Without a connection nothing is sent, and the function returns its default False,
        ' leaving all labels as they were.
        If Connected = False Then
            result = False
            Exit Function
        Else
            Try
                Dim RecieveLenght As Byte
                ' The newer family (TS1600, TS16002, TS800C2, TS800C3, TSEV1000, TS4002, TS100)
                ' sends a 22-byte reply and all other types send 19. The same seven-type test
                ' repeats throughout, and most byte offsets in the newer reply sit two positions
                ' higher than in the older one.
                If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Or ConverterType = "TS100" Then
                    RecieveLenght = 22
                Else
                    RecieveLenght = 19
                End If
                ' First request of the cycle. A failed reply increments Commfalsecounter and
                ' returns False before any label changes, so the screen keeps the previous poll's
                ' values.
                If Not CommS(2, RecieveLenght, 300, "þÐ") Then
                    Commfalsecounter += 1
                    Return False
                End If
                ' Any successful first reply resets the counter, so Commfalsecounter only counts
                ' consecutive failed polls.
                Commfalsecounter = 0
                Dim converterStatus As Byte
                ' The status flags are always the last byte of the reply: index 21 of 22, or 18 of
                ' 19.
                If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Or ConverterType = "TS100" Then
                    converterStatus = Recbuf(21)
                Else
                    converterStatus = Recbuf(18)
                End If
                'Bepaal welke fouten worden gezonden
                If (converterStatus And &H1) > 0 Then 'spanning in UT
                    ' Bit 0 marks voltage present on the output. Its delay value goes to
                    ' LabelUitschakelvertraging, and UinActive is raised for the current
                    ' calculations further down.
                    Me.LabelSpanningUIT.BackColor = System.Drawing.Color.Green
                    Me.LabelSpanningUIT.ForeColor = System.Drawing.Color.White
                    'indien converter type TS1600, 800 of 400 dan is upTimer in recBuf(15) anders in RecBuf(13)
                    If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Or ConverterType = "TS100" Then
                        ' An empty format pattern prints the byte in its default form, so 5 shows
                        ' as "5".
                        LabelUitschakelvertraging.Text = Format(Recbuf(15), "")
                    Else
                        LabelUitschakelvertraging.Text = Format(Recbuf(13), "")
                    End If
                    UinActive = True
                Else
                    Me.LabelSpanningUIT.BackColor = Me.GroupBoxMonitor.BackColor
                    Me.LabelSpanningUIT.ForeColor = Me.LabelSpanningIN.ForeColor
                    Me.LabelUitschakelvertraging.Text = "-"
                    UinActive = False
                End If
                ' Bit 1 marks the converter as blocked and shows the block timer in red. Otherwise
                ' the label falls back to a dash and the group box colours.
                If (converterStatus And &H2) > 0 Then 'Var of TS is geblokkeerd via info1
                    'indien converter type TS1600, 800 of 400 dan is blokkeerTimer in recBuf(16) anders in RecBuf(14)
                    If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Or ConverterType = "TS100" Then
                        LabelBlokkeer.Text = Format(Recbuf(16), "")
                    Else
                        LabelBlokkeer.Text = Format(Recbuf(14), "")
                    End If
                    LabelBlokkeer.BackColor = System.Drawing.Color.Red
                    LabelBlokkeer.ForeColor = System.Drawing.Color.White
                Else
                    LabelBlokkeer.Text = "-"
                    LabelBlokkeer.BackColor = Me.GroupBoxMonitor.BackColor
                    LabelBlokkeer.ForeColor = Me.LabelSpanningIN.ForeColor
                End If

                If (converterStatus And &H4) > 0 Then 'Te hoge temperatuur
                    Me.LabelTemperatuur.BackColor = System.Drawing.Color.Red
                    Me.LabelTemperatuur.ForeColor = System.Drawing.Color.White
                Else
                    Me.LabelTemperatuur.BackColor = Me.GroupBoxMonitor.BackColor
                    Me.LabelTemperatuur.ForeColor = Me.LabelSpanningIN.ForeColor
                End If

                ' Bit 3 is signalled on the input voltage label, not the output label, by turning
                ' it yellow.
                If (converterStatus And &H8) > 0 Then 'Spanning Ut te hoog
                    Me.LabelSpanningIN.BackColor = System.Drawing.Color.Yellow
                Else
                    Me.LabelSpanningIN.BackColor = Me.GroupBoxMonitor.BackColor
                End If

                ' Bit 5 makes the pin 2 block notice visible in red. The text is only rewritten
                ' when CheckBoxBraratiaBMS is checked; otherwise the label keeps whatever text it
                ' already had.
                If (converterStatus And &H20) > 0 Then 'Block pin 2 connected to ground
                    LabelPin2BlockActive.Visible = True
                    LabelPin2BlockActive.ForeColor = System.Drawing.Color.Red
                    If CheckBoxBraratiaBMS.Checked Then LabelPin2BlockActive.Text = "Converter is blocked"

                Else
                    ' Without bit 5, the label stays visible only in BMS mode, where it reads
                    ' "Converter not blocked"; otherwise it is hidden.
                    If CheckBoxBraratiaBMS.Checked Then
                        LabelPin2BlockActive.Visible = True
                    Else
                        LabelPin2BlockActive.Visible = False
                    End If
                    LabelPin2BlockActive.ForeColor = LabelIndex7Text.ForeColor
                    If CheckBoxBraratiaBMS.Checked Then
                        LabelPin2BlockActive.Text = "Converter not blocked"
                    End If
                End If

                ' Bit 4 means different things per family. For these six types it is a current
                ' fault tracked in StroomFout, while the older types and TS100 store it in vib.
                If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Then 'Stroom/vermogen fout
                    If (converterStatus And &H10) > 0 Then 'Stroom fout
                        ' StroomFout changes the LabelIuit colour only on a transition, so a fault
                        ' already shown is not repainted on every poll. The error code decoding
                        ' after the second request also reads this flag.
                        If Not StroomFout Then
                            StroomFout = True
                            LabelIuit.BackColor = System.Drawing.Color.Red
                        End If
                    Else
                        If StroomFout Then
                            StroomFout = False
                            LabelIuit.BackColor = Me.GroupBoxMonitor.BackColor
                        End If
                    End If
                Else 'Spanning 'hoog te hoog of te laag' fout
                    If (converterStatus And &H10) > 0 Then 'Spanning fout
                        vib = True
                    Else
                        vib = False
                    End If
                End If

                ' Bit 6 is only honoured when a CAN temperature sensor is configured, and it turns
                ' LabelTemperatuur4 red.
                If CanTempConfigured Then
                    If (converterStatus And &H40) > 0 Then 'Temperature can error
                        'temp sensor can king niet is weg
                        LabelTemperatuur4.BackColor = System.Drawing.Color.Red
                        LabelTemperatuur4.ForeColor = System.Drawing.Color.White
                    Else
                        ' While the label reads "no signal" its colours are left alone, so this
                        ' branch does not undo the yellow that is set when the second reply
                        ' reports no reading.
                        If LabelTemperatuur4.Text = "no signal" Then
                            'do nothing because label is doing the blinking of die text
                        Else
                            LabelTemperatuur4.BackColor = LabelTemperatuur3.BackColor
                            LabelTemperatuur4.ForeColor = LabelTemperatuur3.ForeColor
                        End If
                    End If
                End If

                'indien converter type TS1600, 800 of 400 dan is inschakelTimer in recBuf(14) anders in RecBuf(12)
                If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Or ConverterType = "TS100" Then
                    ' Switch-on delay is byte 14 in the 22-byte layout and byte 12 in the 19-byte
                    ' layout.
                    LabelInschakelvertraging.Text = Format(Recbuf(14), "")
                Else
                    LabelInschakelvertraging.Text = Format(Recbuf(12), "")
                End If
                'temperaturen overzetten naar variabelen
                'indien converter type TS1600, 800 of 400 dan is temperatuur2 in recBuf(18) 19 20  anders in RecBuf(16) 17
                If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Or ConverterType = "TS100" Then
                    ' The newer family reports three separate temperatures, each sign-converted; a
                    ' raw 251 becomes -5.
                    If Recbuf(18) > 127 Then temperature2 = Recbuf(18) - 256 Else temperature2 = Recbuf(18)
                    If Recbuf(19) > 127 Then temperature = Recbuf(19) - 256 Else temperature = Recbuf(19)
                    If Recbuf(20) > 127 Then temperature3 = Recbuf(20) - 256 Else temperature3 = Recbuf(20)
                    LabelTemperatuur2.Text = Format(temperature2, "0")
                    LabelTemperatuur.Text = Format(temperature, "0")
                    LabelTemperatuur3.Text = Format(temperature3, "0")
                Else 'typeE 800/800C/400/200
                    If Recbuf(16) > 127 Then temperature1 = Recbuf(16) - 256 Else temperature1 = Recbuf(16)
                    If Recbuf(17) > 127 Then temperature = Recbuf(17) - 256 Else temperature = Recbuf(17)
                    ' The older family reports two temperatures, but only the higher one is
                    ' displayed: with raw bytes 30 and 45 the label shows 45.
                    If temperature1 > temperature Then
                        temperature = temperature1
                    End If
                    LabelTemperatuur.Text = Format(temperature, "0")
                End If

                'daarnaast de spanningen en stromen overzetten naar variabelen
                If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Or ConverterType = "TS100" Then
                    ' Newer-family currents are built per measuring channel. Each comes from a
                    ' big-endian byte pair minus a stored zero offset, is scaled and clamped at
                    ' zero, and is summed into Iuit.
                    If ConverterType = "TS100" Then
                        Iuit = 0
                        ' TS100 has one channel with a fixed factor of 0.035 and no UinActive
                        ' gate. Raw 600 with ISMONcorr1 at 100 gives 500 * 0.035 = 17.5.
                        Iin1ISMONcorr = (Recbuf(0) * 256 + Recbuf(1) - ISMONcorr1)
                        Iin1ISMONcorr = Iin1ISMONcorr * 0.035
                        If Iin1ISMONcorr < 0 Then Iin1ISMONcorr = 0
                        Iuit = Iuit + Iin1ISMONcorr
                    Else
                        If ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Then
                            Iuit = 0
                            Iin1ISMONcorr = 0
                            Iin2ISMONcorr = 0
                            Iin3ISMONcorr = 0
                            ' The scale factor is stroomfactor_byte1 divided by 1000, so a stored
                            ' 171 means 0.171 per count.
                            IinISDisplayTemp = stroomfactor_byte1 / 1000
                            ' Channels are only computed when output voltage is present. Otherwise
                            ' they stay at the zero set above and Iuit remains 0.
                            If UinActive Then Iin1ISMONcorr = (Recbuf(0) * 256 + Recbuf(1) - ISMONcorr1) * IinISDisplayTemp
                            If Iin1ISMONcorr < 0 Then Iin1ISMONcorr = 0
                            Iuit = Iuit + Iin1ISMONcorr
                            IinISDisplayTemp = stroomfactor_byte2 / 1000
                            ' Extra channels count only when MaxStroomSetInTS reaches their
                            ' threshold: 16 for the second and 24 for the third. That field is
                            ' updated from the second reply, so a change in the limit takes effect
                            ' on the next poll.
                            If MaxStroomSetInTS >= 16 Then
                                If UinActive Then Iin2ISMONcorr = (Recbuf(2) * 256 + Recbuf(3) - ISMONcorr2) * IinISDisplayTemp
                            End If
                            If Iin2ISMONcorr < 0 Then Iin2ISMONcorr = 0
                            Iuit = Iuit + Iin2ISMONcorr
                            IinISDisplayTemp = stroomfactor_byte3 / 1000
                            If MaxStroomSetInTS >= 24 Then
                                If UinActive Then Iin3ISMONcorr = (Recbuf(4) * 256 + Recbuf(5) - ISMONcorr3) * IinISDisplayTemp
                            End If
                            If Iin3ISMONcorr < 0 Then Iin3ISMONcorr = 0
                            Iuit = Iuit + Iin3ISMONcorr
                        ElseIf ConverterType = "TS4002" Then
                            Iuit = 0
                            Iin1ISMONcorr = 0
                            Iin2ISMONcorr = 0
                            IinISDisplayTemp = stroomfactor_byte1 / 1000
                            If UinActive Then Iin1ISMONcorr = (Recbuf(0) * 256 + Recbuf(1) - ISMONcorr1) * IinISDisplayTemp
                            If Iin1ISMONcorr < 0 Then Iin1ISMONcorr = 0
                            Iuit = Iuit + Iin1ISMONcorr
                            IinISDisplayTemp = stroomfactor_byte2 / 1000
                            ' TS4002 uses only two channels, and the second one counts from a
                            ' limit of 12.
                            If MaxStroomSetInTS >= 12 Then
                                If UinActive Then Iin2ISMONcorr = (Recbuf(2) * 256 + Recbuf(3) - ISMONcorr2) * IinISDisplayTemp
                            End If
                            If Iin2ISMONcorr < 0 Then Iin2ISMONcorr = 0
                            Iuit = Iuit + Iin2ISMONcorr
                        ElseIf ConverterType = "TS1600" Or ConverterType = "TS16002" Then
                            Iuit = 0
                            Iin1ISMONcorr = 0
                            Iin2ISMONcorr = 0
                            Iin3ISMONcorr = 0
                            Iin4ISMONcorr = 0
                            Iin5ISMONcorr = 0
                            ' TS1600 and TS16002 use a fixed 0.171 per count. Bytes 2 and 88 give
                            ' 600; with ISMONcorr1 at 100 that is 500 * 0.171 = 85.5.
                            If UinActive Then Iin1ISMONcorr = (Recbuf(0) * 256 + Recbuf(1) - ISMONcorr1) * 0.171
                            If Iin1ISMONcorr < 0 Then Iin1ISMONcorr = 0
                            Iuit = Iuit + Iin1ISMONcorr

                            If MaxStroomSetInTS >= 16 Then
                                If UinActive Then Iin2ISMONcorr = (Recbuf(2) * 256 + Recbuf(3) - ISMONcorr2) * 0.171
                            End If
                            If Iin2ISMONcorr < 0 Then Iin2ISMONcorr = 0
                            Iuit = Iuit + Iin2ISMONcorr

                            If MaxStroomSetInTS >= 24 Then
                                If UinActive Then Iin3ISMONcorr = (Recbuf(4) * 256 + Recbuf(5) - ISMONcorr3) * 0.171
                            End If
                            If Iin3ISMONcorr < 0 Then Iin3ISMONcorr = 0
                            Iuit = Iuit + Iin3ISMONcorr
                        End If
                        ' Channels four and five (bytes 6 to 9) exist only on TS1600 and TS16002,
                        ' counting from limits of 32 and 40. With all five active, Iuit is their
                        ' sum.
                        If ConverterType = "TS1600" Or ConverterType = "TS16002" Then
                            If MaxStroomSetInTS >= 32 Then
                                If UinActive Then Iin4ISMONcorr = (Recbuf(6) * 256 + Recbuf(7) - ISMONcorr4) * 0.171
                            End If
                            If Iin4ISMONcorr < 0 Then Iin4ISMONcorr = 0
                            Iuit = Iuit + Iin4ISMONcorr

                            If MaxStroomSetInTS >= 40 Then
                                If UinActive Then Iin5ISMONcorr = (Recbuf(8) * 256 + Recbuf(9) - ISMONcorr5) * 0.171
                            End If
                            If Iin5ISMONcorr < 0 Then Iin5ISMONcorr = 0
                            Iuit = Iuit + Iin5ISMONcorr

                        End If
                    End If
                Else 'for 200/400/800
                    ' Older types compute one output current and one input current from bytes 0 to
                    ' 3. They use zero offsets NulcorrectieUIT1 and NulcorrectieIN1 and round to
                    ' whole amps with CInt.
                    Nulcorrectie = NulcorrectieUIT1
                    If ConverterType = "TS800" Then
                        ' The count above zero is turned into volts against a 2.048 reference over
                        ' 1024 steps, then divided by 10 and by the per-type factor. For example,
                        ' 1024 counts give 2.048 / 10 / 0.0018 = 113.8, stored as 114.
                        IoutTemp = CInt((Recbuf(0) * 256 + Recbuf(1) - Nulcorrectie) / 1024 * 2.048 / 10 / 0.0018)
                    End If
                    If ConverterType = "TS800C" Then
                        IoutTemp = CInt((Recbuf(0) * 256 + Recbuf(1) - Nulcorrectie) / 1024 * 2.048 / 10 / 0.0018)
                    End If
                    If ConverterType = "TS400" Then
                        IoutTemp = CInt((Recbuf(0) * 256 + Recbuf(1) - Nulcorrectie) / 1024 * 2.048 / 10 / 0.00165)
                    End If
                    If ConverterType = "TS200" Then
                        IoutTemp = CInt((Recbuf(0) * 256 + Recbuf(1) - Nulcorrectie) / 1024 * 2.048 / 10 / 0.002)
                    End If
                    If ConverterType = "TS200" Then
                        IoutTemp = CInt((Recbuf(0) * 256 + Recbuf(1) - Nulcorrectie) / 1024 * 2.048 / 10 / 0.005)
                    End If

                    ' A reading below its zero offset gives a negative result, which is clamped to
                    ' 0.
                    If IoutTemp < 0 Then IoutTemp = 0
                    Nulcorrectie = NulcorrectieIN1
                    ' Input current uses divisor 20 and 0.00123 for every older type. For example,
                    ' 1024 counts above zero give 2.048 / 20 / 0.00123 = 83.3, stored as 83.
                    IinTemp = CInt((Recbuf(2) * 256 + Recbuf(3) - Nulcorrectie) / 1024 * 2.048 / 20 / 0.00123)
                    If IinTemp < 0 Then IinTemp = 0
                End If

                If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Or ConverterType = "TS100" Then
                    ' For the newer family, input voltage comes from bytes 12 and 13, and TSEV1000
                    ' divides by 0.13 instead of 0.0636. For the other types, raw 1024 gives 1024
                    ' / 1024 * 2 / 0.0636 = 31.4. VinCorrectie is then applied as parts per
                    ' thousand, so a value of 10 raises 31.4 by 1% to about 31.8.
                    If ConverterType = "TSEV1000" Then
                        'ISMON 4 is the input voltage sensor
                        'bepaal Vin abc/b=0.13*2 b=abc*2/0.13
                        'abc is in formule &H400/1024/1
                        VinDisplayTemp = ((Recbuf(12) * 256 + Recbuf(13)) / 1024 * 2 / 0.13)
                        'now add offset
                        VinDisplayTemp = VinDisplayTemp + (VinCorrectie / 1000 * VinDisplayTemp)

                    Else
                        'ISMON 4 is the input voltage sensor
                        'bepaal Vin abc/b=0.0636*2 b=abc*2/0.0636
                        'abc is in formule &H400/1024/1
                        VinDisplayTemp = ((Recbuf(12) * 256 + Recbuf(13)) / 1024 * 2 / 0.0636)
                        'now add offset
                        VinDisplayTemp = VinDisplayTemp + (VinCorrectie / 1000 * VinDisplayTemp)
                    End If

                    ' ISMON 5 is the output voltage sensor
                    ' bepaal Vout abc/b=0.0636*2 b=abc*2/0.0636
                    ' abc is in formule &H400/1024/1
                    If ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
                        ' TS800C3, TSEV1000 and TS16002 scale the output voltage by SpFactor
                        ' alone, without VoutCorrectie.
                        VoutDisplayTemp = (Recbuf(10) * 256 + Recbuf(11)) * SpFactor
                    Else
                        ' Other newer types use the same 0.0636 formula as the input voltage, then
                        ' apply VoutCorrectie in parts per thousand.
                        VoutDisplayTemp = ((Recbuf(10) * 256 + Recbuf(11)) / 1024 * 2 / 0.0636)
                        VoutDisplayTemp = VoutDisplayTemp + (VoutCorrectie / 1000 * VoutDisplayTemp)
                    End If
                End If

                'All other types
                'ISMON 4 is the input voltage sensor
                'Bepaal Vin abc/b=0.0636*2 b=abc*2/0.0636
                'abc is in formule &H400/1024/1
                If ConverterType = "TS800" Then
                    ' Older types read Vin from bytes 6 and 7 and Vout from bytes 4 and 5, against
                    ' a 2.048 reference. A raw 512 gives 512 / 1024 * 2.048 / 0.0636 = 16.1 before
                    ' correction.
                    VinDisplayTemp = ((Recbuf(6) * 256 + Recbuf(7)) / 1024 * 2.048 / 0.0636)
                    'now add offset
                    VinDisplayTemp = VinDisplayTemp + (VinCorrectie / 1000 * VinDisplayTemp)
                    VoutDisplayTemp = ((Recbuf(4) * 256 + Recbuf(5)) / 1024 * 2.048 / 0.0636)
                    VoutDisplayTemp = VoutDisplayTemp + (VoutCorrectie / 1000 * VoutDisplayTemp)
                End If
                If ConverterType = "TS800C" Then
                    VinDisplayTemp = ((Recbuf(6) * 256 + Recbuf(7)) / 1024 * 2.048 / 0.0636)
                    'now add offset
                    VinDisplayTemp = VinDisplayTemp + (VinCorrectie / 1000 * VinDisplayTemp)
                    VoutDisplayTemp = ((Recbuf(4) * 256 + Recbuf(5)) / 1024 * 2.048 / 0.0636)
                    VoutDisplayTemp = VoutDisplayTemp + (VoutCorrectie / 1000 * VoutDisplayTemp)
                End If
                If ConverterType = "TS400" Then
                    VinDisplayTemp = ((Recbuf(6) * 256 + Recbuf(7)) / 1024 * 2.048 / 0.0636)
                    'now add offset
                    VinDisplayTemp = VinDisplayTemp + (VinCorrectie / 1000 * VinDisplayTemp)
                    ' TS400 and TS200 divide the output reading by 0.0645 rather than 0.0636.
                    VoutDisplayTemp = ((Recbuf(4) * 256 + Recbuf(5)) / 1024 * 2.048 / 0.0645)
                    VoutDisplayTemp = VoutDisplayTemp + (VoutCorrectie / 1000 * VoutDisplayTemp)
                End If
                If ConverterType = "TS200" Then
                    VinDisplayTemp = ((Recbuf(6) * 256 + Recbuf(7)) / 1024 * 2.048 / 0.0636)
                    'now add offset
                    VinDisplayTemp = VinDisplayTemp + (VinCorrectie / 1000 * VinDisplayTemp)
                    VoutDisplayTemp = ((Recbuf(4) * 256 + Recbuf(5)) / 1024 * 2.048 / 0.0645)
                    VoutDisplayTemp = VoutDisplayTemp + (VoutCorrectie / 1000 * VoutDisplayTemp)
                End If

                ' Output voltage precision follows the SpFactor types: two decimals there and one
                ' elsewhere.
                If ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
                    LabelSpanningUIT.Text = Format(VoutDisplayTemp, "0.00")
                Else
                    LabelSpanningUIT.Text = Format(VoutDisplayTemp, "0.0")
                End If
                LabelSpanningIN.Text = Format(VinDisplayTemp, "0.0")

                ' TS800 and TS800C add a second current pair from bytes 8 to 11 with their own
                ' zero offsets. The input factor 0.00098 differs from the one used for bytes 2 and
                ' 3.
                If ConverterType = "TS800" Then
                    Nulcorrectie = NulcorrectieUIT2
                    'De IOut calculation via ISMON2
                    IoutStatic = CInt((Recbuf(8) * 256 + Recbuf(9) - Nulcorrectie) / 1024 * 2.048 / 10 / 0.0018)
                    If IoutStatic < 0 Then IoutStatic = 0
                    Nulcorrectie = NulcorrectieIN2
                    IinStatic = CInt((Recbuf(10) * 256 + Recbuf(11) - Nulcorrectie) / 1024 * 2.048 / 20 / 0.00098)
                    If IinStatic < 0 Then IinStatic = 0
                End If

                If ConverterType = "TS800C" Then
                    Nulcorrectie = NulcorrectieUIT2
                    'De IOut calculation via ISMON2
                    IoutStatic = CInt((Recbuf(8) * 256 + Recbuf(9) - Nulcorrectie) / 1024 * 2.048 / 10 / 0.0018)
                    If IoutStatic < 0 Then IoutStatic = 0
                    Nulcorrectie = NulcorrectieIN2
                    IinStatic = CInt((Recbuf(10) * 256 + Recbuf(11) - Nulcorrectie) / 1024 * 2.048 / 20 / 0.00098)
                    If IinStatic < 0 Then IinStatic = 0
                End If

                ' TS400, TS200 and TS100 have no second pair, so both parts are 0 and the sums
                ' below equal the first readings.
                If ConverterType = "TS400" Then
                    ' VIMON is connected to switching frequency of uc
                    IoutStatic = 0
                    IinStatic = 0
                End If
                If ConverterType = "TS200" Then
                    ' ISMON signals not connected
                    IoutStatic = 0
                    IinStatic = 0
                End If
                If ConverterType = "TS100" Then
                    ' ISMON signals not connected
                    IoutStatic = 0
                    IinStatic = 0
                End If

                ' While the pointer is over the current display, the per-channel values are shown
                ' split instead of summed.
                If MouseIoutActive Then
                    If ConverterType = "TS1600" Or ConverterType = "TS16002" Then
                        LabelIuitHover.Visible = True
                        ' Each channel is printed rounded to whole amps and separated by slashes,
                        ' for example 86/86/0/0/0 when two channels carry current.
                        LabelIuitHover.Text = Format(Iin1ISMONcorr, "0") & "/" & Format(Iin2ISMONcorr, "0") & "/" & Format(Iin3ISMONcorr, "0") & "/" & Format(Iin4ISMONcorr, "0") & "/" & Format(Iin5ISMONcorr, "0")
                        LabelIuit.Text = Format(Iuit, "0.0")
                    End If

                    If ConverterType = "TS800C2" Then
                        LabelIuitHover.Visible = True
                        LabelIuitHover.Text = Format(Iin1ISMONcorr, "0") & "/" & Format(Iin2ISMONcorr, "0") & "/" & Format(Iin3ISMONcorr, "0")
                        LabelIuit.Text = Format(Iuit, "0.0")
                    End If

                    ' TS800C3 and TSEV1000 only update the hover text here; their LabelIuit is
                    ' written from the signed value in the second reply.
                    If ConverterType = "TS800C3" Then
                        LabelIuitHover.Visible = True
                        LabelIuitHover.Text = Format(Iin1ISMONcorr, "0") & "/" & Format(Iin2ISMONcorr, "0") & "/" & Format(Iin3ISMONcorr, "0")
                    End If
                    If ConverterType = "TSEV1000" Then
                        LabelIuitHover.Visible = True
                        LabelIuitHover.Text = Format(Iin1ISMONcorr, "0") & "/" & Format(Iin2ISMONcorr, "0") & "/" & Format(Iin3ISMONcorr, "0")
                    End If
                    If ConverterType = "TS4002" Then
                        LabelIuitHover.Visible = True
                        LabelIuitHover.Text = Format(Iin1ISMONcorr, "0") & "/" & Format(Iin2ISMONcorr, "0")
                        LabelIuit.Text = Format(Iuit, "0.0")
                    End If
                    ' Older types show the first and second reading separated by a slash, for
                    ' example 114.0/0.0.
                    If ConverterType = "TS800" Then
                        LabelIuit.Text = Format(IoutTemp, "0.0") & "/" & Format(IoutStatic, "0.0")
                        LabelIin.Text = Format(IinTemp, "0.0") & "/" & Format(IinStatic, "0.0")
                    End If

                    If ConverterType = "TS800C" Then
                        LabelIuit.Text = Format(IoutTemp, "0.0") & "/" & Format(IoutStatic, "0.0")
                        LabelIin.Text = Format(IinTemp, "0.0") & "/" & Format(IinStatic, "0.0")
                    End If

                    If ConverterType = "TS400" Then
                        LabelIuit.Text = Format(IoutTemp, "0.0")
                        LabelIin.Text = Format(IinTemp, "0.0")
                    End If

                    If ConverterType = "TS200" Then
                        LabelIuit.Text = Format(IoutTemp, "0.0")
                        LabelIin.Text = Format(IinTemp, "0.0")
                    End If

                    If ConverterType = "TS100" Then
                        LabelIuit.Text = Format(Iuit, "0.0")
                        LabelIin.Text = Format(IinTemp, "0.0")
                    End If

                Else 'Niet hover
                    ' Without hover, each older-type current is the sum of its two parts.
                    ' Iin1VIMON is formed for every type but only displayed for the older ones.
                    Iin1VIMON = IinTemp + IinStatic
                    If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Or ConverterType = "TS100" Then
                        ' The newer family hides the breakdown and keeps the Iuit sum from the
                        ' channel calculation.
                        LabelIuitHover.Visible = False
                    Else
                        Iuit = IoutTemp + IoutStatic
                    End If


                    If (ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Or ConverterType = "TS100") Then
                        ' TS800C3, TSEV1000 and TS16002 are left out here because their LabelIuit
                        ' is set from the second reply.
                        If ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
                            'not filled
                        Else
                            LabelIuit.Text = Format(Iuit, "0.0")
                        End If
                    Else
                        ' Older-type readings under 5 A are not shown as numbers. They show "-.-"
                        ' when output voltage is present and "0" when it is not; for example, 3 A
                        ' with bit 0 set shows "-.-".
                        If Iuit < 5 Then
                            If UinActive Then
                                LabelIuit.Text = "-.-"
                            Else
                                LabelIuit.Text = "0"
                            End If
                        Else
                            LabelIuit.Text = Format(Iuit, "0.0")
                        End If
                        If Iin1VIMON < 5 Then
                            If UinActive Then
                                LabelIin.Text = "-.-"
                            Else
                                LabelIin.Text = "0"
                            End If
                        Else
                            LabelIin.Text = Format(Iin1VIMON, "0.0")
                        End If
                    End If ' end if <5A
                End If ' end if mouseHover

                ' TS800 from software version 16 sends a second request with a 4-byte reply, with
                ' Wacht(20) coming first. Earlier versions fall through to the common drain and
                ' return True.
                If ConverterType = "TS800" Then 'monitor current reduction on screen
                    If Not SoftwareversieNummer < 16 Then
                        Wacht(20)
                        If CommS(2, 4, 300, "þÏ") Then
                            'we have current reduction info
                            LabelCurrentReduction.Text = "maximum set to " & Format(Recbuf(1), "") & " A"
                            ' The limit in byte 1 is only flagged when it differs from
                            ' MaxStroomConfigured and output voltage is present. For example, 30
                            ' against a configured 40 shows "maximum set to 30 A".
                            If Recbuf(1) = MaxStroomConfigured Then
                                LabelCurrentReduction.Visible = False
                            Else
                                If UinActive Then
                                    LabelCurrentReduction.Visible = True
                                Else
                                    LabelCurrentReduction.Visible = False
                                End If
                            End If
                            ' Bytes still waiting on the port are read and discarded, so they are
                            ' not left in the input buffer when the next request is sent.
                            If SerPort.IsOpen Then
                                Recv_Length = SerPort.BytesToRead
                                For ByteNr = 1 To Recv_Length
                                    temp = SerPort.ReadByte()
                                Next ByteNr
                            End If
                            Return True
                        Else
                            ' A failed second reply counts as a failed poll, even though the
                            ' labels from the first reply were already updated.
                            Commfalsecounter += 1
                            Return False
                        End If
                    End If
                End If

                ' TS800C from version 13 also gets a CAN temperature in byte 0 of the second
                ' reply, besides the limit in byte 1.
                If ConverterType = "TS800C" Then 'monitor current reduction on screen
                    If Not SoftwareversieNummer < 13 Then
                        Wacht(20)
                        If CommS(2, 4, 300, "þÏ") Then
                            'we have current reduction/Can/temp info
                            If Recbuf(0) > 127 Then
                                temperature3 = Recbuf(0) - 256
                            Else
                                temperature3 = Recbuf(0)
                            End If
                            ' A value of -101 (raw 155) is treated as no reading. It shows "no
                            ' signal" on yellow when a CAN sensor is configured, and a dash
                            ' otherwise.
                            If temperature3 = -101 Then
                                If CanTempConfigured Then
                                    LabelTemperatuur4.Text = "no signal"
                                    LabelTemperatuur4.BackColor = System.Drawing.Color.Yellow
                                Else
                                    LabelTemperatuur4.Text = "-"
                                    LabelTemperatuur4.BackColor = LabelTemperatuur3.BackColor
                                End If
                            Else
                                LabelTemperatuur4.Text = Format(temperature3, "")
                            End If

                            LabelCurrentReduction.Text = "maximum set to " & Format(Recbuf(1), "") & " A"
                            If Recbuf(1) = MaxStroomConfigured Then
                                LabelCurrentReduction.Visible = False
                            Else
                                If UinActive Then
                                    LabelCurrentReduction.Visible = True
                                Else
                                    LabelCurrentReduction.Visible = False
                                End If
                            End If
                            If SerPort.IsOpen Then
                                Recv_Length = SerPort.BytesToRead
                                For ByteNr = 1 To Recv_Length
                                    temp = SerPort.ReadByte()
                                Next ByteNr
                            End If
                            Return True
                        Else
                            Commfalsecounter += 1
                            Return False
                        End If
                    End If
                End If

                ' Every newer type except TS100 sends a second request. The reply is 8 bytes for
                ' TS800C3, TSEV1000 and TS16002, and 4 bytes for TS800C2, TS1600 and TS4002.
                If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Then
                    'wait for 20 millisec to request the data for the movmode
                    If ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
                        Wacht(20)
                        tempval = CommS(2, 8, 300, "þÏ")
                    Else
                        Wacht(20)
                        tempval = CommS(2, 4, 300, "þÏ")
                    End If
                    ' Byte 0 is the CAN temperature, byte 1 the active current limit, byte 2 the
                    ' mode and byte 3 the error bits. Bytes 4 to 7 of the longer reply carry the
                    ' signed output current, mode flags and the DCM value.
                    If tempval Then
                        '12 is the version where the Can monitoring is introduced
                        If ConverterType = "TS16002" Then
                            If Not SoftwareversieNummer < 12 Then
                                ' From version 12 on, TS16002 shows byte 7 scaled to 0 to 2048, so
                                ' 128 gives 128 / 255 * 2048 = 1028. LabelDCMA shows the same
                                ' fraction of the typed maximum current, so 128 with 40 in
                                ' TextBoxMaxStroom gives 20.
                                LabelDCM.Text = Format((Recbuf(7) / 255 * 2048), "0")
                                'recbuf(7)/255 is percentage of Imax
                                temp = Val(TextBoxMaxStroom.Text)
                                Dim ImaxADCMText As Double
                                ImaxADCMText = (Recbuf(7) / 255) * temp
                                ' The amp figure never drops below 8: byte 7 at 20 with 40 typed
                                ' would give 3.1, which is shown as 8.
                                If ImaxADCMText < 8 Then ImaxADCMText = 8
                                LabelDCMA.Text = Format(ImaxADCMText, "0")
                            Else
                                LabelDCM.Text = "-"
                            End If
                        Else
                            LabelDCM.Text = "-"
                        End If
                        'voor alle TS dezelfde temperatuur
                        If Recbuf(0) > 127 Then
                            ' Same signed conversion and -101 check as for TS800C.
                            temperature3 = Recbuf(0) - 256
                        Else
                            temperature3 = Recbuf(0)
                        End If
                        If temperature3 = -101 Then
                            If CanTempConfigured Then
                                LabelTemperatuur4.Text = "no signal"
                                LabelTemperatuur4.BackColor = System.Drawing.Color.Yellow
                            Else
                                LabelTemperatuur4.Text = "-"
                                LabelTemperatuur4.BackColor = LabelTemperatuur3.BackColor
                            End If
                        Else
                            LabelTemperatuur4.Text = Format(temperature3, "")
                        End If
                        'bepaal reduction monitor via recbuf(1)

                        LabelCurrentReduction.Text = "maximum set to " & Format(Recbuf(1), "") & " A"
                        ' MaxStroomSetInTS is updated from byte 1 here, and on the next poll it
                        ' decides how many current channels are summed. With 24 reported, TS1600
                        ' sums channels one to three.
                        If Recbuf(1) = MaxStroomConfigured Then
                            LabelCurrentReduction.Visible = False
                            MaxStroomSetInTS = MaxStroomConfigured
                        Else
                            If UinActive Then
                                LabelCurrentReduction.Visible = True
                            Else
                                LabelCurrentReduction.Visible = False
                            End If
                            MaxStroomSetInTS = Recbuf(1)
                        End If

                        'Als er een fout aanwezig is kijk dan welke?
                        If StroomFout Then
                            ' An error code replaces the unit label only while it still reads "A",
                            ' so a code shown once is kept until StroomFout clears. The checks run
                            ' from bit 0 upward and later matches overwrite earlier ones, so the
                            ' highest set bit wins; byte 3 at 5 gives "Error: #3".
                            If LabelIUitEenheid.Text = "A" Then
                                Dim foutcode As String = ""
                                If (Recbuf(3) And &H1) > 0 Then
                                    foutcode = "Error: #1"
                                End If
                                If (Recbuf(3) And &H2) > 0 Then
                                    foutcode = "Error: #2"
                                End If
                                If (Recbuf(3) And &H4) > 0 Then
                                    foutcode = "Error: #3"
                                End If
                                If (Recbuf(3) And &H8) > 0 Then
                                    foutcode = "Error: #4"
                                End If
                                If (Recbuf(3) And &H10) > 0 Then
                                    foutcode = "Error: #5"
                                End If
                                LabelIUitEenheid.Text = foutcode
                            End If
                        Else
                            If LabelIUitEenheid.Text = "A" Then
                                'there is no error and eenheidText has still the not needed information
                            Else
                                ' When the fault clears, the unit text returns to "A", which lets
                                ' the next fault be decoded again.
                                LabelIUitEenheid.Text = "A"
                            End If
                        End If
                        If ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
                            ' A value in byte 2 above 0 shows the mode label. Values 1 to 3 set
                            ' its text, and any other nonzero value leaves the previous text
                            ' visible.
                            If Recbuf(2) > 0 Then 'Movmode processing
                                LabelMovMode.Visible = True
                                Select Case Recbuf(2)
                                    Case 1
                                        LabelMovMode.Text = "mode 1"
                                    Case 2
                                        LabelMovMode.Text = "mode 2"
                                    Case 3
                                        LabelMovMode.Text = "mode 3"
                                End Select
                            Else
                                LabelMovMode.Visible = False
                            End If
                            If ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS16002" Then
                                'read ISMON1/Iout signal and show in the Iut cell
                                LabelFloatMode.Visible = True
                                ' Bytes 4 and 5 hold a 16-bit two's-complement current in
                                ' hundredths of an amp. Bytes 0 and 200 give 2.00, while bytes 255
                                ' and 156 give 65436, which becomes 65436 - 65536 = -100, shown as
                                ' -1.00.
                                IoutTemp = Recbuf(4) * 256 + Recbuf(5)
                                If IoutTemp < 32768 Then 'the top bit is 0, so plus
                                    IoutDisplay = IoutTemp
                                    IoutDisplay *= 0.01
                                Else
                                    IoutTemp = IoutTemp - 65535 - 1
                                    IoutDisplay = IoutTemp
                                    IoutDisplay *= 0.01
                                End If
                                LabelIuit.Text = Format(IoutDisplay, "0.00")
                                'the modes of the c3
                                If (Recbuf(6) And &H1) > 0 Then
                                    ' Bit 0 of byte 6 colours the float mode label green;
                                    ' otherwise the label takes the group box colour.
                                    LabelFloatMode.BackColor = System.Drawing.Color.Green
                                Else
                                    'no passivemode active
                                    LabelFloatMode.BackColor = GroupBoxMonitor.BackColor
                                End If
                                If (Recbuf(6) And &H8) > 0 Then 'bit 3
                                    ' Bit 3 of byte 6 sets typeC5 and rewrites the status strip
                                    ' type once, on the first poll where the bit appears. Clearing
                                    ' the bit resets typeC5 but leaves that text.
                                    If Not typeC5 Then
                                        typeC5 = True
                                        'update version forever
                                        ToolStripStatusConverterType.Text = "TS800C5"
                                    End If
                                Else
                                    typeC5 = False
                                End If
                            End If
                        End If

                        If SerPort.IsOpen Then
                            Recv_Length = SerPort.BytesToRead
                            For ByteNr = 1 To Recv_Length
                                temp = SerPort.ReadByte()
                            Next ByteNr
                        End If
                        Return True
                    Else
                        Commfalsecounter += 1
                        Return False
                    End If
                End If

                ' TS400 from version 16 reads only the limit in byte 1 and shows it the same way
                ' as TS800.
                If ConverterType = "TS400" Then 'monitor Restap on screen
                    If Not SoftwareversieNummer < 16 Then
                        Wacht(20)
                        If CommS(2, 4, 300, "þÏ") Then
                            'we have restap-reduction info
                            LabelCurrentReduction.Text = "maximum set to " & Format(Recbuf(1), "") & " A"
                            If Recbuf(1) = MaxStroomConfigured Then
                                LabelCurrentReduction.Visible = False
                            Else
                                If UinActive Then
                                    LabelCurrentReduction.Visible = True
                                Else
                                    LabelCurrentReduction.Visible = False
                                End If
                            End If
                            If SerPort.IsOpen Then
                                Recv_Length = SerPort.BytesToRead
                                For ByteNr = 1 To Recv_Length
                                    temp = SerPort.ReadByte()
                                Next ByteNr
                            End If
                            Return True
                        Else
                            Commfalsecounter += 1
                            Return False
                        End If
                    End If
                End If

                'All Other types
                If SerPort.IsOpen Then
                    ' TS200, TS100 and versions below the thresholds above end here: the port is
                    ' drained and the function returns True.
                    Recv_Length = SerPort.BytesToRead
                    For ByteNr = 1 To Recv_Length
                        temp = SerPort.ReadByte()
                    Next ByteNr
                End If
                Return True
            Catch ex As Exception
                ' Any exception jumps to the handler, which drains the port and returns False.
                GoTo errorhandler
            End Try

            Exit Function
errorhandler:
            'also close buffer when not active
            If SerPort.IsOpen Then
                Recv_Length = SerPort.BytesToRead
                For ByteNr = 1 To Recv_Length
                    temp = SerPort.ReadByte()
                Next ByteNr
            End If

            Return result

        End If

    End Function
End Class
End Namespace
