' Validates the maximum output current and maximum temperature fields of the main form as the user
' types. Each TextChanged handler stops at once while IgnoreChange is set, enables the send and
' refresh buttons outside demo mode, and then clamps the text according to ConverterType. The
' current handler applies a fixed ceiling for each model first and then a ceiling computed from
' TextBoxVoutSet and TextBoxOnderspanning. Any clamp is marked by painting the box red and
' starting TimerImax. Assigning Text inside a TextChanged handler raises the event again, so every
' clamped value is checked once more by a nested call.
Namespace RenteRa
Partial Public Class main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Caps are applied in sequence: the fixed per-model maximum, then the lower bound of 0, then
    ''' the voltage-dependent ceiling. A later step can only lower the value that an earlier step
    ''' left.
    ''' </summary>
    Private Sub TextBoxMaxStroom_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxMaxStroom.TextChanged

        'format 0 to 100

        Dim Imaxdac As Integer

        ' While IgnoreChange is True, none of the button, MOV or clamping logic below runs.
        If IgnoreChange Then Exit Sub

        If DemoMode = False Then
            'enable send settings button
            ButtonSendSettings.Enabled = True
            ButtonRefresh.Enabled = True
        End If


        '-----------------------------------------
        'multiple output voltage (MOV) mode currents
        '-----------------------------------------
        If ComboBoxMode.SelectedIndex = 1 Then MovIout2 = TextBoxMaxStroom.Text
        ' In mode index 1 or 2, the text is stored as typed. When a clamp below rewrites Text, the
        ' nested call comes back through here and stores the clamped value.
        If ComboBoxMode.SelectedIndex = 2 Then MovIout3 = TextBoxMaxStroom.Text

        'imax calculosity

        TextBoxMaxStroom.ForeColor = TextBoxMaxInStroom.ForeColor
        ' Each pass starts from the normal colours of TextBoxMaxInStroom. Red survives only when
        ' this pass sets it again after the point where any nested call has reset it.
        TextBoxMaxStroom.BackColor = TextBoxMaxInStroom.BackColor

        ' FlashImax is cleared on every pass. Only the tolerated-overshoot branch of the TS800C,
        ' TS800C2, TS800C3 and TSEV1000 models sets it again.
        FlashImax = False

        If ConverterType = "TS1600" Or ConverterType = "TS16002" Then
            ' Val reads the leading numeric part of the text, so empty or non-numeric input counts
            ' as 0 and passes every upper cap.
            If Val(TextBoxMaxStroom.Text) > 100 Then
                TextBoxMaxStroom.Text = "100"
                ' Clamps start TimerImax at 1000 ms. The tolerated overshoot further down uses 500
                ' ms instead.
                TimerImax.Interval = 1000
                TimerImax.Enabled = True
                TimerImax.Start()

                TextBoxMaxStroom.ForeColor = Color.White
                TextBoxMaxStroom.BackColor = Color.Red
            End If
        End If

        If ConverterType = "TS800" Then
            ' When ButtonMaxOutCurrentSet is visible, a TS800 skips the 50 cap both here and in
            ' the computed block further down.
            If ButtonMaxOutCurrentSet.Visible = True Then
                'do nothing, unlimited

            Else
                If Val(TextBoxMaxStroom.Text) > 50 Then
                    TextBoxMaxStroom.Text = "50"
                    TimerImax.Interval = 1000
                    TimerImax.Enabled = True
                    TimerImax.Start()

                    TextBoxMaxStroom.ForeColor = Color.White
                    TextBoxMaxStroom.BackColor = Color.Red

                End If
            End If

        End If

        If ConverterType = "TS800C" Then
            If Val(TextBoxMaxStroom.Text) > 50 Then
                TextBoxMaxStroom.Text = "50"
                TimerImax.Interval = 1000
                TimerImax.Enabled = True
                TimerImax.Start()

                TextBoxMaxStroom.ForeColor = Color.White
                TextBoxMaxStroom.BackColor = Color.Red

            End If
        End If

        If ConverterType = "TS800C2" Or ConverterType = "TS800C3" Then
            If Val(TextBoxMaxStroom.Text) > 50 Then
                TextBoxMaxStroom.Text = "50"
                TimerImax.Interval = 1000
                TimerImax.Enabled = True
                TimerImax.Start()

                TextBoxMaxStroom.ForeColor = Color.White
                TextBoxMaxStroom.BackColor = Color.Red

                ' In this block the MOV value is stored again right after the clamp to 50.
                If ComboBoxMode.SelectedIndex = 1 Then MovIout2 = TextBoxMaxStroom.Text
                If ComboBoxMode.SelectedIndex = 2 Then MovIout3 = TextBoxMaxStroom.Text

            End If
        End If

        If ConverterType = "TSEV1000" Then
            If Val(TextBoxMaxStroom.Text) > 50 Then
                TextBoxMaxStroom.Text = "50"
                TimerImax.Interval = 1000
                TimerImax.Enabled = True
                TimerImax.Start()

                TextBoxMaxStroom.ForeColor = Color.White
                TextBoxMaxStroom.BackColor = Color.Red

                If ComboBoxMode.SelectedIndex = 1 Then MovIout2 = TextBoxMaxStroom.Text
                If ComboBoxMode.SelectedIndex = 2 Then MovIout3 = TextBoxMaxStroom.Text

            End If
        End If


        If ConverterType = "TS4002" Then
            If Val(TextBoxMaxStroom.Text) > 25 Then
                TextBoxMaxStroom.Text = "25"
                TimerImax.Interval = 1000
                TimerImax.Enabled = True
                TimerImax.Start()

                TextBoxMaxStroom.ForeColor = Color.White
                TextBoxMaxStroom.BackColor = Color.Red

            End If
        End If

        If ConverterType = "TS400" Then
            If Val(TextBoxMaxStroom.Text) > 25 Then
                TextBoxMaxStroom.Text = "25"
                TimerImax.Interval = 1000
                TimerImax.Enabled = True
                TimerImax.Start()

                TextBoxMaxStroom.ForeColor = Color.White
                TextBoxMaxStroom.BackColor = Color.Red

            End If
        End If

        If ConverterType = "TS200" Then
            If Val(TextBoxMaxStroom.Text) > 25 Then
                TextBoxMaxStroom.Text = "25"
                TimerImax.Interval = 1000
                TimerImax.Enabled = True
                TimerImax.Start()


                TextBoxMaxStroom.ForeColor = Color.White
                TextBoxMaxStroom.BackColor = Color.Red

            End If
        End If

        ' For every model a negative entry becomes 0, so the fixed upper caps and this step
        ' together hold the text at 0 or above.
        If Val(TextBoxMaxStroom.Text) < 0 Then
            TextBoxMaxStroom.Text = "0"
            TimerImax.Interval = 1000
            TimerImax.Enabled = True
            TimerImax.Start()


            TextBoxMaxStroom.ForeColor = Color.White
            TextBoxMaxStroom.BackColor = Color.Red

        End If

        ' Imaxdac is an Integer, so each Double result is rounded to the nearest whole number when
        ' it is assigned, with halves going to the even neighbour. When TextBoxVoutSet is 20 or
        ' below, only the cap of 100 limits the first formula. For example, 12 and 10 give 110 -
        ' 6.8 = 103.2, which becomes 103 and is then capped to 100.
        If ConverterType = "TS1600" Or ConverterType = "TS16002" Then
            ' With TextBoxVoutSet 14 and TextBoxOnderspanning 10 the limit is 110 - 4 * 3.4 = 96.4,
            ' which becomes 96.
            Imaxdac = 110 - ((Val(TextBoxVoutSet.Text) - Val(TextBoxOnderspanning.Text)) * 3.4)
            ' Above 20 V the second formula replaces the first. If TextBoxOnderspanning is also
            ' below 20, the third formula replaces the second. For example, 24 and 22 give 80 -
            ' 6.4 = 73.6, which becomes 74, while 24 and 18 give 73 - 8.4 = 64.6, which becomes
            ' 65.
            If (Val(TextBoxVoutSet.Text)) > 20 Then
                Imaxdac = 80 - ((Val(TextBoxVoutSet.Text) - Val(TextBoxOnderspanning.Text)) * 3.2)
                If Imaxdac < 0 Then Imaxdac = 0

                If Val(TextBoxOnderspanning.Text) < 20 Then
                    Imaxdac = 73 - ((Val(TextBoxVoutSet.Text) - Val(TextBoxOnderspanning.Text)) * 1.4)
                    If Imaxdac < 0 Then Imaxdac = 0
                End If

            End If
            If Imaxdac > 100 Then Imaxdac = 100

            If Val(TextBoxMaxStroom.Text) > Imaxdac Then
                ' Format with an empty pattern writes the integer as plain text. The assignment
                ' re-enters this handler, which then finds the value within range.
                TextBoxMaxStroom.Text = Format(Imaxdac, "")
                TimerImax.Interval = 1000
                TimerImax.Enabled = True
                TimerImax.Start()


                TextBoxMaxStroom.ForeColor = Color.White
                TextBoxMaxStroom.BackColor = Color.Red
            End If

        End If

        If ConverterType = "TS800" Then
            ' The formulas follow the same pattern as above with smaller coefficients. For
            ' example, 14 and 10 give 56 - 7.5 = 48.5, which rounds to 48. For the above-20
            ' formulas, 24 and 22 give 30 - 1.5 = 28.5, which becomes 28, and 24 and 18 give 30 -
            ' 3.6 = 26.4, which becomes 26.
            Imaxdac = 56 - ((Val(TextBoxVoutSet.Text) - Val(TextBoxOnderspanning.Text)) * 1.875)
            If (Val(TextBoxVoutSet.Text)) > 20 Then
                Imaxdac = 30 - ((Val(TextBoxVoutSet.Text) - Val(TextBoxOnderspanning.Text)) * 0.75)
                If Imaxdac < 0 Then Imaxdac = 0

                If Val(TextBoxOnderspanning.Text) < 20 Then
                    Imaxdac = 30 - ((Val(TextBoxVoutSet.Text) - Val(TextBoxOnderspanning.Text)) * 0.6)
                    If Imaxdac < 0 Then Imaxdac = 0
                End If

            End If

            If ButtonMaxOutCurrentSet.Visible = True Then
                'do nothing, unlimited

            Else
                ' The ceiling is computed even when the button is visible, but it is only applied
                ' in this branch.
                If Imaxdac > 50 Then Imaxdac = 50

                If Val(TextBoxMaxStroom.Text) > Imaxdac Then
                    TextBoxMaxStroom.Text = Format(Imaxdac, "")
                    TimerImax.Interval = 1000
                    TimerImax.Enabled = True
                    TimerImax.Start()


                    TextBoxMaxStroom.ForeColor = Color.White
                    TextBoxMaxStroom.BackColor = Color.Red
                End If
            End If

        End If

        If ConverterType = "TS800C" Then
            ' This block uses the same ceiling as the TS800, with no unlimited option. An entry
            ' above the ceiling is not always cut back; see the tolerance test below.
            Imaxdac = 56 - ((Val(TextBoxVoutSet.Text) - Val(TextBoxOnderspanning.Text)) * 1.875)
            If (Val(TextBoxVoutSet.Text)) > 20 Then
                Imaxdac = 30 - ((Val(TextBoxVoutSet.Text) - Val(TextBoxOnderspanning.Text)) * 0.75)
                If Imaxdac < 0 Then Imaxdac = 0

                If Val(TextBoxOnderspanning.Text) < 20 Then
                    Imaxdac = 30 - ((Val(TextBoxVoutSet.Text) - Val(TextBoxOnderspanning.Text)) * 0.6)
                    If Imaxdac < 0 Then Imaxdac = 0
                End If

            End If

            ' The fixed check earlier in this handler has already cut anything above 50 down to
            ' 50. The 5-unit tolerance below therefore only matters when the computed ceiling is
            ' under 50.
            If Imaxdac > 50 Then Imaxdac = 50

            If Val(TextBoxMaxStroom.Text) > Imaxdac Then

                TextBoxMaxStroom.ForeColor = Color.White
                TextBoxMaxStroom.BackColor = Color.Red

                'give maxout current the ability to exceed
                'limited max limits by 5 amps to force warranty acknowled
                If Val(TextBoxMaxStroom.Text) <= Imaxdac + 5 Then
                    FlashImax = True
                    ' WarningImax is never cleared in this handler. After the first overshoot the
                    ' message box no longer appears from here, but the box still turns red and the
                    ' faster timer still starts.
                    If WarningImax = False Then
                        MsgBox("Warning!" & vbCr & "The maximum current is set higher than advised." & vbCr & "This higher setting may result in product damage." & vbCr & "The warranties provided by the manufacturer do not apply if this setting is used.", MsgBoxStyle.Exclamation)
                        WarningImax = True
                    End If

                    ' The 500 ms interval marks an accepted overshoot, as distinct from the 1000
                    ' ms interval used when a value is replaced.
                    TimerImax.Interval = 500
                    TimerImax.Enabled = True
                    TimerImax.Start()

                Else
                    TimerImax.Interval = 1000
                    TimerImax.Enabled = True
                    TimerImax.Start()
                    ' Here the replacement comes after the colours are set, unlike the plain
                    ' clamps elsewhere.
                    TextBoxMaxStroom.Text = Format(Imaxdac, "")
                End If

            End If

        End If

        'TS800c2
        If ConverterType = "TS800C2" Or ConverterType = "TS800C3" Then
            ' This block mirrors the TS800C logic for these two model names, including the
            ' tolerance and the one-time warning.
            Imaxdac = 56 - ((Val(TextBoxVoutSet.Text) - Val(TextBoxOnderspanning.Text)) * 1.875)
            If (Val(TextBoxVoutSet.Text)) > 20 Then
                Imaxdac = 30 - ((Val(TextBoxVoutSet.Text) - Val(TextBoxOnderspanning.Text)) * 0.75)
                If Imaxdac < 0 Then Imaxdac = 0

                If Val(TextBoxOnderspanning.Text) < 20 Then
                    Imaxdac = 30 - ((Val(TextBoxVoutSet.Text) - Val(TextBoxOnderspanning.Text)) * 0.6)
                    If Imaxdac < 0 Then Imaxdac = 0
                End If

            End If

            ' As for the TS800C, the earlier fixed check has already limited the text to 50 before
            ' this point.
            If Imaxdac > 50 Then Imaxdac = 50

            If Val(TextBoxMaxStroom.Text) > Imaxdac Then

                TextBoxMaxStroom.ForeColor = Color.White
                TextBoxMaxStroom.BackColor = Color.Red

                'give maxout current the ability to exceed
                'limited max limits by 5 amps to force warranty acknowled
                If Val(TextBoxMaxStroom.Text) <= Imaxdac + 5 Then
                    FlashImax = True
                    If WarningImax = False Then
                        MsgBox("Warning!" & vbCr & "The maximum current is set higher than advised." & vbCr & "This higher setting may result in product damage." & vbCr & "The warranties provided by the manufacturer do not apply if this setting is used.", MsgBoxStyle.Exclamation)
                        WarningImax = True
                    End If

                    TimerImax.Interval = 500
                    TimerImax.Enabled = True
                    TimerImax.Start()

                Else
                    TimerImax.Interval = 1000
                    TimerImax.Enabled = True
                    TimerImax.Start()
                    TextBoxMaxStroom.Text = Format(Imaxdac, "")

                End If
            End If
        End If

        'TSEV1000
        If ConverterType = "TSEV1000" Then
            ' TSEV1000 uses the same ceiling formulas, tolerance and warning as the TS800C family.
            Imaxdac = 56 - ((Val(TextBoxVoutSet.Text) - Val(TextBoxOnderspanning.Text)) * 1.875)
            If (Val(TextBoxVoutSet.Text)) > 20 Then
                Imaxdac = 30 - ((Val(TextBoxVoutSet.Text) - Val(TextBoxOnderspanning.Text)) * 0.75)
                If Imaxdac < 0 Then Imaxdac = 0

                If Val(TextBoxOnderspanning.Text) < 20 Then
                    Imaxdac = 30 - ((Val(TextBoxVoutSet.Text) - Val(TextBoxOnderspanning.Text)) * 0.6)
                    If Imaxdac < 0 Then Imaxdac = 0
                End If

            End If

            ' The earlier fixed check for this model has already cut values above 50 to 50.
            If Imaxdac > 50 Then Imaxdac = 50

            If Val(TextBoxMaxStroom.Text) > Imaxdac Then

                TextBoxMaxStroom.ForeColor = Color.White
                TextBoxMaxStroom.BackColor = Color.Red

                'give maxout current the ability to exceed
                'limited max limits by 5 amps to force warranty acknowled
                If Val(TextBoxMaxStroom.Text) <= Imaxdac + 5 Then
                    FlashImax = True
                    If WarningImax = False Then
                        MsgBox("Warning!" & vbCr & "The maximum current is set higher than advised." & vbCr & "This higher setting may result in product damage." & vbCr & "The warranties provided by the manufacturer do not apply if this setting is used.", MsgBoxStyle.Exclamation)
                        WarningImax = True
                    End If

                    TimerImax.Interval = 500
                    TimerImax.Enabled = True
                    TimerImax.Start()

                Else
                    TimerImax.Interval = 1000
                    TimerImax.Enabled = True
                    TimerImax.Start()
                    TextBoxMaxStroom.Text = Format(Imaxdac, "")

                End If
            End If
        End If

        If ConverterType = "TS400" Then
            ' The coefficients are half those of the TS800. For example, 14 and 10 give 28 - 3.75
            ' = 24.25, which becomes 24. Above 20 V, 24 and 18 give 15 - 1.8 = 13.2, which becomes
            ' 13.
            Imaxdac = 28 - ((Val(TextBoxVoutSet.Text) - Val(TextBoxOnderspanning.Text)) * 0.9375)
            If (Val(TextBoxVoutSet.Text)) > 20 Then
                Imaxdac = 15 - ((Val(TextBoxVoutSet.Text) - Val(TextBoxOnderspanning.Text)) * 0.375)
                If Imaxdac < 0 Then Imaxdac = 0

                If Val(TextBoxOnderspanning.Text) < 20 Then
                    Imaxdac = 15 - ((Val(TextBoxVoutSet.Text) - Val(TextBoxOnderspanning.Text)) * 0.3)
                    If Imaxdac < 0 Then Imaxdac = 0
                End If

            End If

            ' The cap of 25 matches the fixed TS400 cap applied earlier in this handler.
            If Imaxdac > 25 Then Imaxdac = 25

            If Val(TextBoxMaxStroom.Text) > Imaxdac Then
                TextBoxMaxStroom.Text = Format(Imaxdac, "")
                TimerImax.Interval = 1000
                TimerImax.Enabled = True
                TimerImax.Start()


                TextBoxMaxStroom.ForeColor = Color.White
                TextBoxMaxStroom.BackColor = Color.Red

            End If
        End If

        ' TS4002 repeats the TS400 ceiling exactly, with no overshoot tolerance.
        If ConverterType = "TS4002" Then
            Imaxdac = 28 - ((Val(TextBoxVoutSet.Text) - Val(TextBoxOnderspanning.Text)) * 0.9375)
            If (Val(TextBoxVoutSet.Text)) > 20 Then
                Imaxdac = 15 - ((Val(TextBoxVoutSet.Text) - Val(TextBoxOnderspanning.Text)) * 0.375)
                If Imaxdac < 0 Then Imaxdac = 0

                If Val(TextBoxOnderspanning.Text) < 20 Then
                    Imaxdac = 15 - ((Val(TextBoxVoutSet.Text) - Val(TextBoxOnderspanning.Text)) * 0.3)
                    If Imaxdac < 0 Then Imaxdac = 0
                End If

            End If

            If Imaxdac > 25 Then Imaxdac = 25

            If Val(TextBoxMaxStroom.Text) > Imaxdac Then
                TextBoxMaxStroom.Text = Format(Imaxdac, "")
                TimerImax.Interval = 1000
                TimerImax.Enabled = True
                TimerImax.Start()


                TextBoxMaxStroom.ForeColor = Color.White
                TextBoxMaxStroom.BackColor = Color.Red
            End If

        End If
    End Sub

    ''' <summary>
    ''' The temperature limit is clamped to a range that depends on the model. For the models listed
    ''' below, a label showing the limit plus 25 is kept in step with the text.
    ''' </summary>
    Private Sub TextBoxMaxTemp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxMaxTemp.TextChanged

        If IgnoreChange Then Exit Sub

        If DemoMode = False Then
            'enable send settings button
            ButtonSendSettings.Enabled = True
            ButtonRefresh.Enabled = True
        End If

        ' The listed models allow 0 to 65 and every other model allows 0 to 60. Non-numeric text
        ' reads as 0, passes both checks and is left as typed.
        If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Then
            If Val(TextBoxMaxTemp.Text) > 65 Then TextBoxMaxTemp.Text = "65"
            If Val(TextBoxMaxTemp.Text) < 0 Then TextBoxMaxTemp.Text = "0"
        Else
            If Val(TextBoxMaxTemp.Text) > 60 Then TextBoxMaxTemp.Text = "60"
            If Val(TextBoxMaxTemp.Text) < 0 Then TextBoxMaxTemp.Text = "0"
        End If

        If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Then
            ' The label is updated before the Vout-dependent cap below. If that cap rewrites the
            ' text, the nested call recomputes the label. For example, an entry of 65 with
            ' TextBoxVoutSet at 24 first shows 90, and after the nested call it shows 87.
            LabelTempTS1600max.Text = Format(Val(TextBoxMaxTemp.Text) + 25, "")
        End If

        If ConverterType = "TS1600" Or ConverterType = "TS16002" Or ConverterType = "TS800C2" Or ConverterType = "TS800C3" Or ConverterType = "TSEV1000" Or ConverterType = "TS4002" Then
            ' Above 20 V the listed models lose the top 3 degrees of their range, capping at 62.
            If Val(TextBoxVoutSet.Text) > 20 Then
                If Val(TextBoxMaxTemp.Text) > 62 Then TextBoxMaxTemp.Text = "62"
            End If
        Else
            ' The other models are capped at 58 above 20 V. Their label is never updated here.
            If Val(TextBoxVoutSet.Text) > 20 Then
                If Val(TextBoxMaxTemp.Text) > 58 Then TextBoxMaxTemp.Text = "58"
            End If
        End If

    End Sub

End Class
End Namespace
