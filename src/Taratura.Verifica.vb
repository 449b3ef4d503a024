Imports System.IO.Ports
Imports System.Math

Namespace Modbus
Partial Public Class Taratura
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows one reading in the box for the given channel (0 to 7) and scale point ("zero", "mezzo"
    ''' or "span"), colours it red or green against the tolerance, stores the outcome in
    ''' esito_tar_zero, esito_tar_mezzo or esito_tar_span, writes a log line and returns the signed
    ''' difference from the reference.
    ''' </summary>
    Function controllo_canale(ByVal valore As Single, ByVal riferimento As Single, ByVal canale As Byte, ByVal punto_scala As String, ByVal limite_err As Short) As Object
        ' errore starts as False and is set only when punto_scala is "zero", "mezzo" or "span".
        ' For any other string it stays False, no box or result array is touched, and the log line
        ' still reports the reading as corretto.
        Dim errore As Boolean
        ' differenza_mis is shared state, so it is cleared before any early use in this call.
        differenza_mis = 0

        ' The two device names tested here are the ones whose readings are shown divided by 1000
        ' further down, and every other device takes the unwrapping path. For those two devices a
        ' zero-point value such as 65531 stays 65531 and is tested against the reference
        ' unchanged.
        If (dispositivo.disp <> "DAT10024" And dispositivo.disp <> "DAT3024ISO") Then
            ' Only zero-point readings are unwrapped: a value above 32767 is taken as negative by
            ' subtracting 65536 (two's complement), e.g. 65531 becomes -5. Mid and span readings
            ' are compared unchanged.
            If (punto_scala = "zero" AndAlso valore > 32767) Then
                ' valore is passed ByVal, so this change stays inside the function. The caller's
                ' variable keeps the raw number, while the display, the tolerance test, the log
                ' line and the returned difference in this call all use the unwrapped one.
                valore = valore - 65536
            End If
        End If

        '#######################Visualizzazione###########################
        Select Case canale
            ' Each channel has three boxes of its own: cont_min_n for zero, cont_mez_n for mid and
            ' cont_max_n for span. A channel outside 0 to 7 matches no case and there is no Case
            ' Else, so no box text changes, and the colour blocks below match nothing either.
            Case 0
                If punto_scala = "zero" Then
                    ' The box is greyed and emptied before the new text is written. The grey lasts
                    ' only until the tolerance block below sets red or green for the same channel
                    ' and scale point in this same call.
                    cont_min_0.BackColor = Color.LightGray
                    cont_min_0.Text = ""
                    ' For DAT10024 and DAT3024ISO the raw value is shown divided by 1000 with
                    ' three decimals, e.g. 12345 shows as "12.345". The tolerance test below still
                    ' uses the raw value.
                    If dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO" Then
                        ' ToString("0.000") uses the current culture, so the decimal separator may
                        ' be a comma rather than a point. Three decimals are always written, so
                        ' 5000 shows as 5.000 (or 5,000) and not as 5.
                        cont_min_0.Text = (valore / 1000).ToString("0.000")
                    Else
                        ' Without a format string the Single is shown as it is. An unwrapped zero
                        ' reading of -5 shows as "-5" and 32767 shows as "32767", with no added
                        ' decimals.
                        cont_min_0.Text = valore.ToString
                    End If
                End If
                ' The mid point follows the same steps in box cont_mez_0. Because the reading is
                ' not unwrapped for this point, a raw 65531 from another device is shown here as
                ' 65531.
                If punto_scala = "mezzo" Then
                    cont_mez_0.BackColor = Color.LightGray
                    cont_mez_0.Text = ""
                    If dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO" Then
                        cont_mez_0.Text = (valore / 1000).ToString("0.000")
                    Else
                        cont_mez_0.Text = valore.ToString
                    End If
                End If
                ' The span point uses box cont_max_0 and is also shown without unwrapping.
                If punto_scala = "span" Then
                    cont_max_0.BackColor = Color.LightGray
                    cont_max_0.Text = ""
                    If dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO" Then
                        cont_max_0.Text = (valore / 1000).ToString("0.000")
                    Else
                        cont_max_0.Text = valore.ToString
                    End If
                End If
            ' Channels 1 to 7 repeat the channel 0 steps exactly and change only the digit at the
            ' end of the box names. A change to how readings are displayed therefore has to be
            ' made in all eight cases and all three scale points.
            Case 1
                If punto_scala = "zero" Then
                    cont_min_1.BackColor = Color.LightGray
                    cont_min_1.Text = ""
                    If dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO" Then
                        cont_min_1.Text = (valore / 1000).ToString("0.000")
                    Else
                        cont_min_1.Text = valore.ToString
                    End If
                End If
                If punto_scala = "mezzo" Then
                    cont_mez_1.BackColor = Color.LightGray
                    cont_mez_1.Text = ""
                    If dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO" Then
                        cont_mez_1.Text = (valore / 1000).ToString("0.000")
                    Else
                        cont_mez_1.Text = valore.ToString
                    End If
                End If
                If punto_scala = "span" Then
                    cont_max_1.BackColor = Color.LightGray
                    cont_max_1.Text = ""
                    If dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO" Then
                        cont_max_1.Text = (valore / 1000).ToString("0.000")
                    Else
                        cont_max_1.Text = valore.ToString
                    End If
                End If
            Case 2
                If punto_scala = "zero" Then
                    cont_min_2.BackColor = Color.LightGray
                    cont_min_2.Text = ""
                    If dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO" Then
                        cont_min_2.Text = (valore / 1000).ToString("0.000")
                    Else
                        cont_min_2.Text = valore.ToString
                    End If
                End If
                If punto_scala = "mezzo" Then
                    cont_mez_2.BackColor = Color.LightGray
                    cont_mez_2.Text = ""
                    If dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO" Then
                        cont_mez_2.Text = (valore / 1000).ToString("0.000")
                    Else
                        cont_mez_2.Text = valore.ToString
                    End If
                End If
                If punto_scala = "span" Then
                    cont_max_2.BackColor = Color.LightGray
                    cont_max_2.Text = ""
                    If dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO" Then
                        cont_max_2.Text = (valore / 1000).ToString("0.000")
                    Else
                        cont_max_2.Text = valore.ToString
                    End If
                End If
            Case 3
                If punto_scala = "zero" Then
                    cont_min_3.BackColor = Color.LightGray
                    cont_min_3.Text = ""
                    If dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO" Then
                        cont_min_3.Text = (valore / 1000).ToString("0.000")
                    Else
                        cont_min_3.Text = valore.ToString
                    End If
                End If
                If punto_scala = "mezzo" Then
                    cont_mez_3.BackColor = Color.LightGray
                    cont_mez_3.Text = ""
                    If dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO" Then
                        cont_mez_3.Text = (valore / 1000).ToString("0.000")
                    Else
                        cont_mez_3.Text = valore.ToString
                    End If
                End If
                If punto_scala = "span" Then
                    cont_max_3.BackColor = Color.LightGray
                    cont_max_3.Text = ""
                    If dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO" Then
                        cont_max_3.Text = (valore / 1000).ToString("0.000")
                    Else
                        cont_max_3.Text = valore.ToString
                    End If
                End If
            Case 4
                If punto_scala = "zero" Then
                    cont_min_4.BackColor = Color.LightGray
                    cont_min_4.Text = ""
                    If dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO" Then
                        cont_min_4.Text = (valore / 1000).ToString("0.000")
                    Else
                        cont_min_4.Text = valore.ToString
                    End If
                End If
                If punto_scala = "mezzo" Then
                    cont_mez_4.BackColor = Color.LightGray
                    cont_mez_4.Text = ""
                    If dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO" Then
                        cont_mez_4.Text = (valore / 1000).ToString("0.000")
                    Else
                        cont_mez_4.Text = valore.ToString
                    End If
                End If
                If punto_scala = "span" Then
                    cont_max_4.BackColor = Color.LightGray
                    cont_max_4.Text = ""
                    If dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO" Then
                        cont_max_4.Text = (valore / 1000).ToString("0.000")
                    Else
                        cont_max_4.Text = valore.ToString
                    End If
                End If
            Case 5
                If punto_scala = "zero" Then
                    cont_min_5.BackColor = Color.LightGray
                    cont_min_5.Text = ""
                    If dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO" Then
                        cont_min_5.Text = (valore / 1000).ToString("0.000")
                    Else
                        cont_min_5.Text = valore.ToString
                    End If
                End If
                If punto_scala = "mezzo" Then
                    cont_mez_5.BackColor = Color.LightGray
                    cont_mez_5.Text = ""
                    If dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO" Then
                        cont_mez_5.Text = (valore / 1000).ToString("0.000")
                    Else
                        cont_mez_5.Text = valore.ToString
                    End If
                End If
                If punto_scala = "span" Then
                    cont_max_5.BackColor = Color.LightGray
                    cont_max_5.Text = ""
                    If dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO" Then
                        cont_max_5.Text = (valore / 1000).ToString("0.000")
                    Else
                        cont_max_5.Text = valore.ToString
                    End If
                End If
            Case 6
                If punto_scala = "zero" Then
                    cont_min_6.BackColor = Color.LightGray
                    cont_min_6.Text = ""
                    If dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO" Then
                        cont_min_6.Text = (valore / 1000).ToString("0.000")
                    Else
                        cont_min_6.Text = valore.ToString
                    End If
                End If
                If punto_scala = "mezzo" Then
                    cont_mez_6.BackColor = Color.LightGray
                    cont_mez_6.Text = ""
                    If dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO" Then
                        cont_mez_6.Text = (valore / 1000).ToString("0.000")
                    Else
                        cont_mez_6.Text = valore.ToString
                    End If
                End If
                If punto_scala = "span" Then
                    cont_max_6.BackColor = Color.LightGray
                    cont_max_6.Text = ""
                    If dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO" Then
                        cont_max_6.Text = (valore / 1000).ToString("0.000")
                    Else
                        cont_max_6.Text = valore.ToString
                    End If
                End If
            Case 7
                If punto_scala = "zero" Then
                    cont_min_7.BackColor = Color.LightGray
                    cont_min_7.Text = ""
                    If dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO" Then
                        cont_min_7.Text = (valore / 1000).ToString("0.000")
                    Else
                        cont_min_7.Text = valore.ToString
                    End If
                End If
                If punto_scala = "mezzo" Then
                    cont_mez_7.BackColor = Color.LightGray
                    cont_mez_7.Text = ""
                    If dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO" Then
                        cont_mez_7.Text = (valore / 1000).ToString("0.000")
                    Else
                        cont_mez_7.Text = valore.ToString
                    End If
                End If
                If punto_scala = "span" Then
                    cont_max_7.BackColor = Color.LightGray
                    cont_max_7.Text = ""
                    If dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO" Then
                        cont_max_7.Text = (valore / 1000).ToString("0.000")
                    Else
                        cont_max_7.Text = valore.ToString
                    End If
                End If
        End Select
        '################################################################

        If Abs(valore - riferimento) > limite_err Then

            ' The result arrays are indexed by channel, so every channel and scale point keeps its
            ' own outcome for the final report.
            If punto_scala = "zero" Then
                ' The tolerance test is strict: with a reference of 0 and limite_err 5, a reading
                ' of 5 or -5 passes and 6 fails. For DAT10024 and DAT3024ISO the raw value is
                ' compared, so the reference and limit must be in raw units, and a limit of 5 is
                ' 0.005 on the display.
                If canale = 0 Then
                    cont_min_0.BackColor = Color.Red
                    esito_tar_zero(canale) = False
                End If
                ' The channel tests are separate Ifs rather than ElseIf, but each compares canale
                ' with a different number, so at most one of them runs per call.
                If canale = 1 Then
                    cont_min_1.BackColor = Color.Red
                    esito_tar_zero(canale) = False
                End If
                If canale = 2 Then
                    cont_min_2.BackColor = Color.Red
                    esito_tar_zero(canale) = False
                End If
                If canale = 3 Then
                    cont_min_3.BackColor = Color.Red
                    esito_tar_zero(canale) = False
                End If
                If canale = 4 Then
                    cont_min_4.BackColor = Color.Red
                    esito_tar_zero(canale) = False
                End If
                If canale = 5 Then
                    cont_min_5.BackColor = Color.Red
                    esito_tar_zero(canale) = False
                End If
                If canale = 6 Then
                    cont_min_6.BackColor = Color.Red
                    esito_tar_zero(canale) = False
                End If
                If canale = 7 Then
                    cont_min_7.BackColor = Color.Red
                    esito_tar_zero(canale) = False
                End If
            End If

            ' Mid readings reach this point without unwrapping. A raw 65531 against a reference of
            ' 0 differs by 65531, which fails for any limit, because a Short can be at most 32767.
            If punto_scala = "mezzo" Then
                If canale = 0 Then
                    cont_mez_0.BackColor = Color.Red
                    esito_tar_mezzo(canale) = False
                End If
                If canale = 1 Then
                    cont_mez_1.BackColor = Color.Red
                    esito_tar_mezzo(canale) = False
                End If
                If canale = 2 Then
                    cont_mez_2.BackColor = Color.Red
                    esito_tar_mezzo(canale) = False
                End If
                If canale = 3 Then
                    cont_mez_3.BackColor = Color.Red
                    esito_tar_mezzo(canale) = False
                End If
                If canale = 4 Then
                    cont_mez_4.BackColor = Color.Red
                    esito_tar_mezzo(canale) = False
                End If
                If canale = 5 Then
                    cont_mez_5.BackColor = Color.Red
                    esito_tar_mezzo(canale) = False
                End If
                If canale = 6 Then
                    cont_mez_6.BackColor = Color.Red
                    esito_tar_mezzo(canale) = False
                End If
                If canale = 7 Then
                    cont_mez_7.BackColor = Color.Red
                    esito_tar_mezzo(canale) = False
                End If
            End If

            ' A failed span reading turns the cont_max box of the channel red and clears that
            ' channel's entry in esito_tar_span. The zero and mid results of the same channel stay
            ' untouched.
            If punto_scala = "span" Then
                If canale = 0 Then
                    cont_max_0.BackColor = Color.Red
                    esito_tar_span(canale) = False
                End If
                If canale = 1 Then
                    cont_max_1.BackColor = Color.Red
                    esito_tar_span(canale) = False
                End If
                If canale = 2 Then
                    cont_max_2.BackColor = Color.Red
                    esito_tar_span(canale) = False
                End If
                If canale = 3 Then
                    cont_max_3.BackColor = Color.Red
                    esito_tar_span(canale) = False
                End If
                If canale = 4 Then
                    cont_max_4.BackColor = Color.Red
                    esito_tar_span(canale) = False
                End If
                If canale = 5 Then
                    cont_max_5.BackColor = Color.Red
                    esito_tar_span(canale) = False
                End If
                If canale = 6 Then
                    cont_max_6.BackColor = Color.Red
                    esito_tar_span(canale) = False
                End If
                If canale = 7 Then
                    cont_max_7.BackColor = Color.Red
                    esito_tar_span(canale) = False
                End If

            End If

        Else
            ' The pass branch also writes True, so each call overwrites the channel's stored
            ' outcome. A channel that failed on one reading and passes on the next ends up marked
            ' as passed, because the last reading decides.
            If punto_scala = "zero" Then
                If canale = 0 Then
                    cont_min_0.BackColor = Color.LawnGreen
                    esito_tar_zero(canale) = True
                End If
                If canale = 1 Then
                    cont_min_1.BackColor = Color.LawnGreen
                    esito_tar_zero(canale) = True
                End If
                If canale = 2 Then
                    cont_min_2.BackColor = Color.LawnGreen
                    esito_tar_zero(canale) = True
                End If
                If canale = 3 Then
                    cont_min_3.BackColor = Color.LawnGreen
                    esito_tar_zero(canale) = True
                End If
                If canale = 4 Then
                    cont_min_4.BackColor = Color.LawnGreen
                    esito_tar_zero(canale) = True
                End If
                If canale = 5 Then
                    cont_min_5.BackColor = Color.LawnGreen
                    esito_tar_zero(canale) = True
                End If
                If canale = 6 Then
                    cont_min_6.BackColor = Color.LawnGreen
                    esito_tar_zero(canale) = True
                End If
                If canale = 7 Then
                    cont_min_7.BackColor = Color.LawnGreen
                    esito_tar_zero(canale) = True
                End If
            End If

            ' The mid-point pass is recorded in esito_tar_mezzo at the same channel index that the
            ' fail branch above would have cleared.
            If punto_scala = "mezzo" Then
                If canale = 0 Then
                    cont_mez_0.BackColor = Color.LawnGreen
                    esito_tar_mezzo(canale) = True
                End If
                If canale = 1 Then
                    cont_mez_1.BackColor = Color.LawnGreen
                    esito_tar_mezzo(canale) = True
                End If
                If canale = 2 Then
                    cont_mez_2.BackColor = Color.LawnGreen
                    esito_tar_mezzo(canale) = True
                End If
                If canale = 3 Then
                    cont_mez_3.BackColor = Color.LawnGreen
                    esito_tar_mezzo(canale) = True
                End If
                If canale = 4 Then
                    cont_mez_4.BackColor = Color.LawnGreen
                    esito_tar_mezzo(canale) = True
                End If
                If canale = 5 Then
                    cont_mez_5.BackColor = Color.LawnGreen
                    esito_tar_mezzo(canale) = True
                End If
                If canale = 6 Then
                    cont_mez_6.BackColor = Color.LawnGreen
                    esito_tar_mezzo(canale) = True
                End If
                If canale = 7 Then
                    cont_mez_7.BackColor = Color.LawnGreen
                    esito_tar_mezzo(canale) = True
                End If
            End If

            ' The span pass is recorded in esito_tar_span. Together with the zero and mid arrays,
            ' this gives three independent results per channel.
            If punto_scala = "span" Then
                If canale = 0 Then
                    cont_max_0.BackColor = Color.LawnGreen
                    esito_tar_span(canale) = True
                End If
                If canale = 1 Then
                    cont_max_1.BackColor = Color.LawnGreen
                    esito_tar_span(canale) = True
                End If
                If canale = 2 Then
                    cont_max_2.BackColor = Color.LawnGreen
                    esito_tar_span(canale) = True
                End If
                If canale = 3 Then
                    cont_max_3.BackColor = Color.LawnGreen
                    esito_tar_span(canale) = True
                End If
                If canale = 4 Then
                    cont_max_4.BackColor = Color.LawnGreen
                    esito_tar_span(canale) = True
                End If
                If canale = 5 Then
                    cont_max_5.BackColor = Color.LawnGreen
                    esito_tar_span(canale) = True
                End If
                If canale = 6 Then
                    cont_max_6.BackColor = Color.LawnGreen
                    esito_tar_span(canale) = True
                End If
                If canale = 7 Then
                    cont_max_7.BackColor = Color.LawnGreen
                    esito_tar_span(canale) = True
                End If

            End If

        End If

        ' errore is read back from the stored outcome, not recomputed, so the log line always
        ' matches the colour just set.
        If punto_scala = "zero" Then
            If esito_tar_zero(canale) = False Then
                errore = True
            Else
                errore = False
            End If
        End If

        ' Only one of these three blocks can match, because each compares punto_scala with a
        ' different string. The outcome read back is always the one set earlier in this call for
        ' the same scale point.
        If punto_scala = "mezzo" Then
            If esito_tar_mezzo(canale) = False Then
                errore = True
            Else
                errore = False
            End If

        End If

        If punto_scala = "span" Then
            If esito_tar_span(canale) = False Then
                errore = True
            Else
                errore = False
            End If
        End If

        ' Positive when the reading is above the reference. The value is computed after the
        ' zero-point unwrapping, e.g. a raw 65531 against a reference of 0 gives -5.
        differenza_mis = valore - riferimento

        ' The logged number is valore after unwrapping but before any division by 1000. For
        ' DAT10024 and DAT3024ISO the log therefore shows 12345 while the box shows 12.345. The &
        ' operator formats the number with the current culture.
        If errore = True Then
            Tara_log.AppendText("Valore misurato: " & valore & " errato" & vbCrLf)
        Else
            Tara_log.AppendText("Valore misurato: " & valore & " corretto" & vbCrLf)
        End If

        ' The function is declared As Object, so the caller receives the difference boxed and has
        ' to convert it back. The same value stays in differenza_mis until the next call sets it
        ' to zero.
        Return differenza_mis
    End Function

    ''' <summary>
    ''' Reads the auxiliary supply of channels 0 to 3 with the multimeter and marks it pass or fail
    ''' in esito_vaux. Any other channel is measured but nothing is shown or stored.
    ''' </summary>
    Sub controlla_vaux(ByVal canale As Byte)

        ' The multimeter is put in remote voltage mode before each reading. The two 200 ms pauses
        ' let the setting and the reading settle, so one call takes at least 400 ms.
        Conf_mult("REM", "VOLT")
        delay(200)
        ' misura_multimetro is shared state. This method reads it after GetMult and the second
        ' pause, then overwrites it with the value divided by 1000, so after the call it holds the
        ' scaled reading and not the raw one.
        GetMult()
        delay(200)
        ' The reading is scaled down by 1000 before the limit test, e.g. 15000 becomes 15, which
        ' is inside the window.
        misura_multimetro = misura_multimetro / 1000

        ' The four channel blocks differ only in the text box and the esito_vaux index. They are
        ' separate Ifs on different numbers, so at most one runs. For channel 4 and above, the
        ' scaled reading is simply left in misura_multimetro.
        If canale = 0 Then
            ' The display is rounded to three decimals, but the limit test uses the unrounded
            ' value.
            Txt_val_aux0.Text = Math.Round(misura_multimetro, 3).ToString
            ' The pass window is 13 to 17 inclusive. Exactly 13 or 17 passes, while 12.999 fails.
            If misura_multimetro < 13 Or misura_multimetro > 17 Then
                ' A scaled reading of 17.2 lands here: the box turns red and esito_vaux(0) becomes
                ' False. Like the calibration results, this outcome is overwritten on every call
                ' for the channel.
                Txt_val_aux0.BackColor = Color.Red
                esito_vaux(0) = False
            Else
                ' Any value from 13 to 17 inclusive lands here, such as 15 from a raw 15000, and
                ' sets esito_vaux(0) to True.
                Txt_val_aux0.BackColor = Color.LawnGreen
                esito_vaux(0) = True
            End If
        End If

        If canale = 1 Then
            ' Channel 1 uses the same rounding for display and the same 13 to 17 window as channel
            ' 0.
            Txt_val_aux1.Text = Math.Round(misura_multimetro, 3).ToString
            If misura_multimetro < 13 Or misura_multimetro > 17 Then
                Txt_val_aux1.BackColor = Color.Red
                esito_vaux(1) = False
            Else
                Txt_val_aux1.BackColor = Color.LawnGreen
                esito_vaux(1) = True
            End If
        End If

        If canale = 2 Then
            Txt_val_aux2.Text = Math.Round(misura_multimetro, 3).ToString
            If misura_multimetro < 13 Or misura_multimetro > 17 Then
                Txt_val_aux2.BackColor = Color.Red
                esito_vaux(2) = False
            Else
                Txt_val_aux2.BackColor = Color.LawnGreen
                esito_vaux(2) = True
            End If
        End If

        If canale = 3 Then
            ' Channel 3 is the last channel handled, with the same window and the same rule of
            ' showing a rounded value but testing the unrounded one.
            Txt_val_aux3.Text = Math.Round(misura_multimetro, 3).ToString
            If misura_multimetro < 13 Or misura_multimetro > 17 Then
                Txt_val_aux3.BackColor = Color.Red
                esito_vaux(3) = False
            Else
                Txt_val_aux3.BackColor = Color.LawnGreen
                esito_vaux(3) = True
            End If
        End If


    End Sub

    ''' <summary>
    ''' Runs zero calibration for one channel by calling that channel's button handler directly, so
    ''' it does exactly what a click on Zero0 to Zero7 does. A channel outside 0 to 7 does nothing.
    ''' </summary>
    Sub tara_zero(ByVal canale As Byte)
        ' The handlers get the form as sender and EventArgs.Empty as arguments, so any code in
        ' them that looks at sender sees the form rather than a button. The handler runs to
        ' completion before tara_zero returns.
        If canale = 0 Then
            Zero0_Click(Me, EventArgs.Empty)
        End If
        If canale = 1 Then
            Zero1_Click(Me, EventArgs.Empty)
        End If
        If canale = 2 Then
            Zero2_Click(Me, EventArgs.Empty)
        End If
        If canale = 3 Then
            Zero3_Click(Me, EventArgs.Empty)
        End If
        If canale = 4 Then
            Zero4_Click(Me, EventArgs.Empty)
        End If
        If canale = 5 Then
            Zero5_Click(Me, EventArgs.Empty)
        End If
        If canale = 6 Then
            Zero6_Click(Me, EventArgs.Empty)
        End If
        If canale = 7 Then
            Zero7_Click(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Runs span calibration the same way through Span0 to Span7. A channel outside 0 to 7 does
    ''' nothing.
    ''' </summary>
    Sub tara_span(ByVal canale As Byte)
        ' As in tara_zero, the sender is the form itself, and the span handler finishes before
        ' this method returns.
        If canale = 0 Then
            Span0_Click(Me, EventArgs.Empty)
        End If
        If canale = 1 Then
            Span1_Click(Me, EventArgs.Empty)
        End If
        If canale = 2 Then
            Span2_Click(Me, EventArgs.Empty)
        End If
        If canale = 3 Then
            Span3_Click(Me, EventArgs.Empty)
        End If
        If canale = 4 Then
            Span4_Click(Me, EventArgs.Empty)
        End If
        If canale = 5 Then
            Span5_Click(Me, EventArgs.Empty)
        End If
        If canale = 6 Then
            Span6_Click(Me, EventArgs.Empty)
        End If
        If canale = 7 Then
            Span7_Click(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Builds and sends a request for one channel's register. The register is 14 plus the channel,
    ''' e.g. channel 3 reads register 17.
    ''' </summary>
    Sub assegna_reg_canale_lettura(ByVal canale As Byte)
        ' ind_reg is shared and is assigned only for channels 0 to 7. Any other channel keeps the
        ' value from the previous call, so the request below goes to whichever register was read
        ' last.
        If canale = 0 Then
            ind_reg = 14
        End If
        If canale = 1 Then
            ind_reg = 15
        End If
        If canale = 2 Then
            ind_reg = 16
        End If
        If canale = 3 Then
            ind_reg = 17
        End If
        If canale = 4 Then
            ind_reg = 18
        End If
        If canale = 5 Then
            ind_reg = 19
        End If
        If canale = 6 Then
            ind_reg = 20
        End If
        If canale = 7 Then
            ind_reg = 21
        End If

        ' Every field of comando must be set before crea_comando builds the frame. The frame
        ' addresses unit 1 with function code 4, the Modbus "read input registers" request,
        ' starting at ind_reg (high byte 0) for a count of one register.
        comando.indirizzo_ter = 1
        comando.funzion_ter = 4
        comando.start_hi_ter = 0
        ' start_low_ter takes the whole register number. Registers 14 to 21 fit in one byte, which
        ' is why start_hi_ter can stay 0.
        comando.start_low_ter = ind_reg
        comando.n_reg_hi_ter = 0
        ' The register count is split into high and low bytes the same way: 0 and 1 give a count
        ' of one, so each call asks for a single channel value.
        comando.n_reg_low_ter = 1
        crea_comando()

        ' seriale() runs in both modes. In TCP mode the built frame is also passed to invia_tcp
        ' first.
        If abilita_tcp = False Then
            ' When abilita_tcp is False, the serial routine is the only send step.
            seriale()
        Else
            ' In TCP mode, comando.vettore_crc is read only after crea_comando has run and is
            ' handed to invia_tcp before seriale is called. Both steps run one after the other in
            ' this same call.
            Call invia_tcp(comando.vettore_crc)
            seriale()
        End If
        ' A fixed one-second wait follows every request, so each channel read takes at least one
        ' second.
        delay(1000)
    End Sub
End Class
End Namespace
