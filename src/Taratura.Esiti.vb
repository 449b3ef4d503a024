' Reports per-channel calibration results on the form, checks a device reply against the last
' command, and writes calibration values into device registers. Results are held in shared
' per-channel flags (esito_tar_low, esito_tar_int, esito_tar_hi). visualizza_esito_tar paints
' these flags green or red, and b_riprendi_Click reads them to untick the channels that passed
' before it calls start_taratura again. Register writes share the comando structure: its fields
' are filled in, crea_comando builds the frame, seriale sends it (after invia_tcp when abilita_tcp
' is set), and a fixed pause follows. The remaining handlers switch between the two calibrator
' port selectors and set a name on the Device form by clicking that form's write button.
Imports System.IO.Ports

Namespace Modbus
Partial Public Class Taratura
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Colours one indicator from one result flag. livello "low" reads esito_tar_low into ch_loN,
    ''' "medio" reads esito_tar_int into ch_intN, and "high" reads esito_tar_hi into ch_hiN, where N
    ''' is canale. A set flag gives LawnGreen and a clear flag gives Red. Example: canale 3,
    ''' "medio", esito_tar_int(3) False turns ch_int3 red. Any other livello text, or a canale above
    ''' 7, matches no branch and leaves every control unchanged.
    ''' </summary>
    Public Sub visualizza_esito_tar(ByVal canale As Byte, ByVal livello As String)
        Select Case livello
            ' Each If below tests one channel number, so at most one of the eight indicators in
            ' this level changes per call.
            Case "low"
                If canale = 0 Then
                    If esito_tar_low(canale) Then
                        ch_lo0.BackColor = Color.LawnGreen
                    Else
                        ch_lo0.BackColor = Color.Red
                    End If
                End If
                If canale = 1 Then
                    If esito_tar_low(canale) Then
                        ch_lo1.BackColor = Color.LawnGreen
                    Else
                        ch_lo1.BackColor = Color.Red
                    End If
                End If
                If canale = 2 Then
                    If esito_tar_low(canale) Then
                        ch_lo2.BackColor = Color.LawnGreen
                    Else
                        ch_lo2.BackColor = Color.Red
                    End If
                End If
                If canale = 3 Then
                    If esito_tar_low(canale) Then
                        ch_lo3.BackColor = Color.LawnGreen
                    Else
                        ch_lo3.BackColor = Color.Red
                    End If
                End If
                If canale = 4 Then
                    If esito_tar_low(canale) Then
                        ch_lo4.BackColor = Color.LawnGreen
                    Else
                        ch_lo4.BackColor = Color.Red
                    End If
                End If
                If canale = 5 Then
                    If esito_tar_low(canale) Then
                        ch_lo5.BackColor = Color.LawnGreen
                    Else
                        ch_lo5.BackColor = Color.Red
                    End If
                End If
                If canale = 6 Then
                    If esito_tar_low(canale) Then
                        ch_lo6.BackColor = Color.LawnGreen
                    Else
                        ch_lo6.BackColor = Color.Red
                    End If
                End If
                If canale = 7 Then
                    If esito_tar_low(canale) Then
                        ch_lo7.BackColor = Color.LawnGreen
                    Else
                        ch_lo7.BackColor = Color.Red
                    End If
                End If
            ' The "medio" level is backed by the esito_tar_int flags and the ch_int controls, so
            ' callers must pass "medio" to show intermediate results.
            Case "medio"
                If canale = 0 Then
                    If esito_tar_int(canale) Then
                        ch_int0.BackColor = Color.LawnGreen
                    Else
                        ch_int0.BackColor = Color.Red
                    End If
                End If
                If canale = 1 Then
                    If esito_tar_int(canale) Then
                        ch_int1.BackColor = Color.LawnGreen
                    Else
                        ch_int1.BackColor = Color.Red
                    End If
                End If
                If canale = 2 Then
                    If esito_tar_int(canale) Then
                        ch_int2.BackColor = Color.LawnGreen
                    Else
                        ch_int2.BackColor = Color.Red
                    End If
                End If
                If canale = 3 Then
                    If esito_tar_int(canale) Then
                        ch_int3.BackColor = Color.LawnGreen
                    Else
                        ch_int3.BackColor = Color.Red
                    End If
                End If
                If canale = 4 Then
                    If esito_tar_int(canale) Then
                        ch_int4.BackColor = Color.LawnGreen
                    Else
                        ch_int4.BackColor = Color.Red
                    End If
                End If
                If canale = 5 Then
                    If esito_tar_int(canale) Then
                        ch_int5.BackColor = Color.LawnGreen
                    Else
                        ch_int5.BackColor = Color.Red
                    End If
                End If
                If canale = 6 Then
                    If esito_tar_int(canale) Then
                        ch_int6.BackColor = Color.LawnGreen
                    Else
                        ch_int6.BackColor = Color.Red
                    End If
                End If
                If canale = 7 Then
                    If esito_tar_int(canale) Then
                        ch_int7.BackColor = Color.LawnGreen
                    Else
                        ch_int7.BackColor = Color.Red
                    End If
                End If
            ' The high level mirrors the two branches above, using esito_tar_hi and the ch_hi
            ' controls.
            Case "high"
                If canale = 0 Then
                    If esito_tar_hi(canale) Then
                        ch_hi0.BackColor = Color.LawnGreen
                    Else
                        ch_hi0.BackColor = Color.Red
                    End If
                End If
                If canale = 1 Then
                    If esito_tar_hi(canale) Then
                        ch_hi1.BackColor = Color.LawnGreen
                    Else
                        ch_hi1.BackColor = Color.Red
                    End If
                End If
                If canale = 2 Then
                    If esito_tar_hi(canale) Then
                        ch_hi2.BackColor = Color.LawnGreen
                    Else
                        ch_hi2.BackColor = Color.Red
                    End If
                End If
                If canale = 3 Then
                    If esito_tar_hi(canale) Then
                        ch_hi3.BackColor = Color.LawnGreen
                    Else
                        ch_hi3.BackColor = Color.Red
                    End If
                End If
                If canale = 4 Then
                    If esito_tar_hi(canale) Then
                        ch_hi4.BackColor = Color.LawnGreen
                    Else
                        ch_hi4.BackColor = Color.Red
                    End If
                End If
                If canale = 5 Then
                    If esito_tar_hi(canale) Then
                        ch_hi5.BackColor = Color.LawnGreen
                    Else
                        ch_hi5.BackColor = Color.Red
                    End If
                End If
                If canale = 6 Then
                    If esito_tar_hi(canale) Then
                        ch_hi6.BackColor = Color.LawnGreen
                    Else
                        ch_hi6.BackColor = Color.Red
                    End If
                End If
                If canale = 7 Then
                    If esito_tar_hi(canale) Then
                        ch_hi7.BackColor = Color.LawnGreen
                    Else
                        ch_hi7.BackColor = Color.Red
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the last received reply as a hex string and compares it with comando.messaggio. The
    ''' result is returned and also stored in the shared taratura_corretta, so other code can read
    ''' the outcome after the call. The function declares no return type, so the Boolean is returned
    ''' as Object.
    ''' </summary>
    Public Function compara_domanda_risposta()
        Dim indice As Integer
        Dim risposta As String
        ' The flag is cleared first so that a mismatch reports False even when an earlier call had
        ' set it to True.
        taratura_corretta = False
        risposta = ""
        ' The loop reads exactly entries 0 to 7 of dati_ricevuti. Any entries beyond the eighth
        ' take no part in the comparison.
        indice = 0
        Do
            ' Val gives 0 for text that is not a number, so an empty or garbled entry becomes byte
            ' 00 instead of raising an error. dati_ricevuti must hold at least eight entries.
            ' Every byte gets a leading space, so the string starts with a space, e.g. bytes 1, 6,
            ' 0 give " 01 06 00" when dectohex pads to two digits.
            risposta = risposta & " " & dectohex(CInt(Val(dati_ricevuti(indice))), 2)
            indice = indice + 1
        Loop Until indice = 8
        ' The test is plain string equality. comando.messaggio must therefore use the same layout:
        ' a leading space, single spaces between bytes, two digits per byte, and the same letter
        ' case that dectohex produces. Any difference in that layout counts as a mismatch.
        If comando.messaggio = risposta Then
            taratura_corretta = True
        End If
        Return taratura_corretta
    End Function

    ''' <summary>
    ''' Resume handler. It sets riprendi, fixes the channel count for the DAT30xx models, and then
    ''' reviews each channel's result flags for the selected model. A channel whose required levels
    ''' all passed has its checkbox unticked. A channel with a failure keeps its checkbox as it was,
    ''' so a box the operator left unticked stays unticked. Only after this does it call
    ''' start_taratura.
    ''' </summary>
    Private Sub b_riprendi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles b_riprendi.Click

        riprendi = True
        ' Only the DAT3015, DAT3016, DAT3017 and DAT3018 models get n_analog_i set here: 8 for
        ' DAT3017 and DAT3018, 4 for the others. Every other model keeps whatever n_analog_i
        ' already held.
        Select Case dispositivo.disp
            Case "DAT3017-V", "DAT3017-I", "DAT3018"
                dispositivo.n_analog_i = 8
            Case "DAT3015-V", "DAT3015-I", "DAT3016"
                dispositivo.n_analog_i = 4
        End Select
        ' Models differ in which levels count. DAT10016/DAT3016 and DAT10018/DAT3018 use low,
        ' intermediate and high. DAT10015, DAT10017 and DAT3017 use low only, and so does DAT3015.
        ' DAT10014 and DAT10019/DAT3019 use low and intermediate. DAT10024/DAT3024ISO use all
        ' three and loop over outputs.
        Select Case dispositivo.disp
            Case "DAT10016", "DAT3016"
                ' This branch handles only checkboxes 0 to 3, so any channel index above 3 reached
                ' by the loop changes no checkbox.
                For indice As Integer = 0 To dispositivo.n_analog_i - 1
                    If Not esito_tar_low(indice) Or Not esito_tar_int(indice) Or Not esito_tar_hi(indice) Then
                        If indice = 0 And Me.Check_canale_0.Checked Then
                            Me.Check_canale_0.Checked = True
                        End If
                        If indice = 1 And Me.Check_canale_1.Checked Then
                            Me.Check_canale_1.Checked = True
                        End If
                        If indice = 2 And Me.Check_canale_2.Checked Then
                            Me.Check_canale_2.Checked = True
                        End If
                        If indice = 3 And Me.Check_canale_3.Checked Then
                            Me.Check_canale_3.Checked = True
                        End If

                    ElseIf esito_tar_low(indice) And esito_tar_int(indice) And esito_tar_hi(indice) Then
                        If indice = 0 And Me.Check_canale_0.Checked Then
                            Me.Check_canale_0.Checked = False
                        End If
                        If indice = 1 And Me.Check_canale_1.Checked Then
                            Me.Check_canale_1.Checked = False
                        End If
                        If indice = 2 And Me.Check_canale_2.Checked Then
                            Me.Check_canale_2.Checked = False
                        End If
                        If indice = 3 And Me.Check_canale_3.Checked Then
                            Me.Check_canale_3.Checked = False
                        End If
                    End If

                Next
            Case "DAT10018", "DAT3018"
                ' Up to eight channels are covered here, matching the count of 8 set above for
                ' DAT3018.
                For indice As Integer = 0 To dispositivo.n_analog_i - 1
                    If Not esito_tar_low(indice) Or Not esito_tar_int(indice) Or Not esito_tar_hi(indice) Then
                        If indice = 0 And Me.Check_canale_0.Checked Then
                            Me.Check_canale_0.Checked = True
                        End If
                        If indice = 1 And Me.Check_canale_1.Checked Then
                            Me.Check_canale_1.Checked = True
                        End If
                        If indice = 2 And Me.Check_canale_2.Checked Then
                            Me.Check_canale_2.Checked = True
                        End If
                        If indice = 3 And Me.Check_canale_3.Checked Then
                            Me.Check_canale_3.Checked = True
                        End If
                        If indice = 4 And Me.Check_canale_4.Checked Then
                            Me.Check_canale_4.Checked = True
                        End If
                        If indice = 5 And Me.Check_canale_5.Checked Then
                            Me.Check_canale_5.Checked = True
                        End If
                        If indice = 6 And Me.Check_canale_6.Checked Then
                            Me.Check_canale_6.Checked = True
                        End If
                        If indice = 7 And Me.Check_canale_7.Checked Then
                            Me.Check_canale_7.Checked = True
                        End If

                    ElseIf esito_tar_low(indice) And esito_tar_int(indice) Or esito_tar_hi(indice) Then
                        If indice = 0 And Me.Check_canale_0.Checked Then
                            Me.Check_canale_0.Checked = False
                        End If
                        If indice = 1 And Me.Check_canale_1.Checked Then
                            Me.Check_canale_1.Checked = False
                        End If
                        If indice = 2 And Me.Check_canale_2.Checked Then
                            Me.Check_canale_2.Checked = False
                        End If
                        If indice = 3 And Me.Check_canale_3.Checked Then
                            Me.Check_canale_3.Checked = False
                        End If
                        If indice = 4 And Me.Check_canale_4.Checked Then
                            Me.Check_canale_4.Checked = False
                        End If
                        If indice = 5 And Me.Check_canale_5.Checked Then
                            Me.Check_canale_5.Checked = False
                        End If
                        If indice = 6 And Me.Check_canale_6.Checked Then
                            Me.Check_canale_6.Checked = False
                        End If
                        If indice = 7 And Me.Check_canale_7.Checked Then
                            Me.Check_canale_7.Checked = False
                        End If
                    End If

                Next
            Case "DAT10015", "DAT10017-I", "DAT10017-V", "DAT3017-V", "DAT3017-I"
                ' For these models only the low-level flag decides, so esito_tar_int and
                ' esito_tar_hi are not read in this branch.
                For indice As Integer = 0 To dispositivo.n_analog_i - 1
                    If Not esito_tar_low(indice) Then
                        If indice = 0 And Me.Check_canale_0.Checked Then
                            Me.Check_canale_0.Checked = True
                        End If
                        If indice = 1 And Me.Check_canale_1.Checked Then
                            Me.Check_canale_1.Checked = True
                        End If
                        If indice = 2 And Me.Check_canale_2.Checked Then
                            Me.Check_canale_2.Checked = True
                        End If
                        If indice = 3 And Me.Check_canale_3.Checked Then
                            Me.Check_canale_3.Checked = True
                        End If
                        If indice = 4 And Me.Check_canale_4.Checked Then
                            Me.Check_canale_4.Checked = True
                        End If
                        If indice = 5 And Me.Check_canale_5.Checked Then
                            Me.Check_canale_5.Checked = True
                        End If
                        If indice = 6 And Me.Check_canale_6.Checked Then
                            Me.Check_canale_6.Checked = True
                        End If
                        If indice = 7 And Me.Check_canale_7.Checked Then
                            Me.Check_canale_7.Checked = True
                        End If

                    ElseIf esito_tar_low(indice) Then
                        If indice = 0 And Me.Check_canale_0.Checked Then
                            Me.Check_canale_0.Checked = False
                        End If
                        If indice = 1 And Me.Check_canale_1.Checked Then
                            Me.Check_canale_1.Checked = False
                        End If
                        If indice = 2 And Me.Check_canale_2.Checked Then
                            Me.Check_canale_2.Checked = False
                        End If
                        If indice = 3 And Me.Check_canale_3.Checked Then
                            Me.Check_canale_3.Checked = False
                        End If
                        If indice = 4 And Me.Check_canale_4.Checked Then
                            Me.Check_canale_4.Checked = False
                        End If
                        If indice = 5 And Me.Check_canale_5.Checked Then
                            Me.Check_canale_5.Checked = False
                        End If
                        If indice = 6 And Me.Check_canale_6.Checked Then
                            Me.Check_canale_6.Checked = False
                        End If
                        If indice = 7 And Me.Check_canale_7.Checked Then
                            Me.Check_canale_7.Checked = False
                        End If
                    End If

                Next
            Case "DAT3015-V", "DAT3015-I"
                ' Same rule as the branch above, limited to checkboxes 0 to 3 to match the count
                ' of 4 set above for DAT3015.
                For indice As Integer = 0 To dispositivo.n_analog_i - 1
                    If Not esito_tar_low(indice) Then
                        If indice = 0 And Me.Check_canale_0.Checked Then
                            Me.Check_canale_0.Checked = True
                        End If
                        If indice = 1 And Me.Check_canale_1.Checked Then
                            Me.Check_canale_1.Checked = True
                        End If
                        If indice = 2 And Me.Check_canale_2.Checked Then
                            Me.Check_canale_2.Checked = True
                        End If
                        If indice = 3 And Me.Check_canale_3.Checked Then
                            Me.Check_canale_3.Checked = True
                        End If

                    ElseIf esito_tar_low(indice) Then
                        If indice = 0 And Me.Check_canale_0.Checked Then
                            Me.Check_canale_0.Checked = False
                        End If
                        If indice = 1 And Me.Check_canale_1.Checked Then
                            Me.Check_canale_1.Checked = False
                        End If
                        If indice = 2 And Me.Check_canale_2.Checked Then
                            Me.Check_canale_2.Checked = False
                        End If
                        If indice = 3 And Me.Check_canale_3.Checked Then
                            Me.Check_canale_3.Checked = False
                        End If
                    End If

                Next
            Case "DAT10014"
                ' DAT10014 is judged on the low and intermediate levels only, and this branch does
                ' not read esito_tar_hi.
                For indice As Integer = 0 To dispositivo.n_analog_i - 1
                    If Not esito_tar_low(indice) Or Not esito_tar_int(indice) Then
                        If indice = 0 And Me.Check_canale_0.Checked Then
                            Me.Check_canale_0.Checked = True
                        End If
                        If indice = 1 And Me.Check_canale_1.Checked Then
                            Me.Check_canale_1.Checked = True
                        End If
                        If indice = 2 And Me.Check_canale_2.Checked Then
                            Me.Check_canale_2.Checked = True
                        End If
                        If indice = 3 And Me.Check_canale_3.Checked Then
                            Me.Check_canale_3.Checked = True
                        End If
                        If indice = 4 And Me.Check_canale_4.Checked Then
                            Me.Check_canale_4.Checked = True
                        End If
                        If indice = 5 And Me.Check_canale_5.Checked Then
                            Me.Check_canale_5.Checked = True
                        End If
                        If indice = 6 And Me.Check_canale_6.Checked Then
                            Me.Check_canale_6.Checked = True
                        End If
                        If indice = 7 And Me.Check_canale_7.Checked Then
                            Me.Check_canale_7.Checked = True
                        End If

                    ElseIf esito_tar_low(indice) And esito_tar_int(indice) Then
                        If indice = 0 And Me.Check_canale_0.Checked Then
                            Me.Check_canale_0.Checked = False
                        End If
                        If indice = 1 And Me.Check_canale_1.Checked Then
                            Me.Check_canale_1.Checked = False
                        End If
                        If indice = 2 And Me.Check_canale_2.Checked Then
                            Me.Check_canale_2.Checked = False
                        End If
                        If indice = 3 And Me.Check_canale_3.Checked Then
                            Me.Check_canale_3.Checked = False
                        End If
                        If indice = 4 And Me.Check_canale_4.Checked Then
                            Me.Check_canale_4.Checked = False
                        End If
                        If indice = 5 And Me.Check_canale_5.Checked Then
                            Me.Check_canale_5.Checked = False
                        End If
                        If indice = 6 And Me.Check_canale_6.Checked Then
                            Me.Check_canale_6.Checked = False
                        End If
                        If indice = 7 And Me.Check_canale_7.Checked Then
                            Me.Check_canale_7.Checked = False
                        End If
                    End If

                Next
            Case "DAT10019", "DAT3019"
                ' DAT10019/DAT3019 are judged on the low and intermediate levels. After the
                ' channel loop, two extra test boxes are handled as well.
                For indice As Integer = 0 To dispositivo.n_analog_i - 1
                    If Not esito_tar_low(indice) Or Not esito_tar_int(indice) Then
                        If indice = 0 And Me.Check_canale_0.Checked Then
                            Me.Check_canale_0.Checked = True
                        End If
                        If indice = 1 And Me.Check_canale_1.Checked Then
                            Me.Check_canale_1.Checked = True
                        End If
                        If indice = 2 And Me.Check_canale_2.Checked Then
                            Me.Check_canale_2.Checked = True
                        End If
                        If indice = 3 And Me.Check_canale_3.Checked Then
                            Me.Check_canale_3.Checked = True
                        End If
                        If indice = 4 And Me.Check_canale_4.Checked Then
                            Me.Check_canale_4.Checked = True
                        End If
                        If indice = 5 And Me.Check_canale_5.Checked Then
                            Me.Check_canale_5.Checked = True
                        End If
                        If indice = 6 And Me.Check_canale_6.Checked Then
                            Me.Check_canale_6.Checked = True
                        End If
                        If indice = 7 And Me.Check_canale_7.Checked Then
                            Me.Check_canale_7.Checked = True
                        End If

                    ElseIf esito_tar_low(indice) And esito_tar_int(indice) Then
                        If indice = 0 And Me.Check_canale_0.Checked Then
                            Me.Check_canale_0.Checked = False
                        End If
                        If indice = 1 And Me.Check_canale_1.Checked Then
                            Me.Check_canale_1.Checked = False
                        End If
                        If indice = 2 And Me.Check_canale_2.Checked Then
                            Me.Check_canale_2.Checked = False
                        End If
                        If indice = 3 And Me.Check_canale_3.Checked Then
                            Me.Check_canale_3.Checked = False
                        End If
                        If indice = 4 And Me.Check_canale_4.Checked Then
                            Me.Check_canale_4.Checked = False
                        End If
                        If indice = 5 And Me.Check_canale_5.Checked Then
                            Me.Check_canale_5.Checked = False
                        End If
                        If indice = 6 And Me.Check_canale_6.Checked Then
                            Me.Check_canale_6.Checked = False
                        End If
                        If indice = 7 And Me.Check_canale_7.Checked Then
                            Me.Check_canale_7.Checked = False
                        End If
                    End If

                Next
                ' LawnGreen is the pass colour used for indicators in this form, so each of these
                ' two tests is unticked once its own control shows as passed. A test that has not
                ' passed keeps its tick.
                If chk_contr_consumi.BackColor = Color.LawnGreen Then
                    chk_contr_consumi.Checked = False
                End If
                If Test_out_init.BackColor = Color.LawnGreen Then
                    Test_out_init.Checked = False
                End If
            Case "DAT10024", "DAT3024ISO"
                ' Output models iterate over n_analog_o, not n_analog_i, and only checkboxes 0 to
                ' 3 are handled.
                For indice As Integer = 0 To dispositivo.n_analog_o - 1
                    If Not esito_tar_low(indice) Or Not esito_tar_int(indice) Or Not esito_tar_hi(indice) Then
                        If indice = 0 And Me.Check_canale_0.Checked Then
                            Me.Check_canale_0.Checked = True
                        End If
                        If indice = 1 And Me.Check_canale_1.Checked Then
                            Me.Check_canale_1.Checked = True
                        End If
                        If indice = 2 And Me.Check_canale_2.Checked Then
                            Me.Check_canale_2.Checked = True
                        End If
                        If indice = 3 And Me.Check_canale_3.Checked Then
                            Me.Check_canale_3.Checked = True
                        End If

                    ElseIf esito_tar_low(indice) And esito_tar_int(indice) And esito_tar_hi(indice) Then
                        If indice = 0 And Me.Check_canale_0.Checked Then
                            Me.Check_canale_0.Checked = False
                        End If
                        If indice = 1 And Me.Check_canale_1.Checked Then
                            Me.Check_canale_1.Checked = False
                        End If
                        If indice = 2 And Me.Check_canale_2.Checked Then
                            Me.Check_canale_2.Checked = False
                        End If
                        If indice = 3 And Me.Check_canale_3.Checked Then
                            Me.Check_canale_3.Checked = False
                        End If
                    End If

                Next

        End Select
        ' Check_cjc stays ticked only for DAT10016, DAT10018, DAT3016 and DAT3018, and only when
        ' esito_giunto is clear and the box was already ticked. Every other case unticks it,
        ' including every other model, a set esito_giunto, or a box that was already unticked.
        If (dispositivo.disp = "DAT10016" Or dispositivo.disp = "DAT10018" _
                Or dispositivo.disp = "DAT3016" Or dispositivo.disp = "DAT3018") _
            And Not esito_giunto And _
        Check_cjc.Checked Then
            Check_cjc.Checked = True
        Else
            Check_cjc.Checked = False
        End If

        ' start_taratura runs last, so it sees the checkbox states just adjusted above.
        start_taratura()

    End Sub

    ''' <summary>
    ''' Writes one value into one holding register of the unit at address 1, using Modbus function 6
    ''' (write single register). The register is reg + canale * 2, so each channel owns a pair of
    ''' registers. Example: reg 10 and canale 3 give register 16. The high byte of the register
    ''' address is always 0.
    ''' </summary>
    Public Sub scrivi_tar_reg(ByVal canale As Byte, ByVal reg As Byte, ByVal valoret As Single)

        comando.indirizzo_ter = 1
        comando.funzion_ter = 6
        comando.start_hi_ter = 0
        comando.start_low_ter = reg + canale * 2
        ' The value is rounded, then split into a high and a low byte, e.g. 1000 gives 3 and 232,
        ' and 1023.6 gives 4 and 0.
        comando.n_reg_hi_ter = CInt(Int(CInt(valoret) / 256))
        ' Int floors the quotient, so the low byte always stays in the range 0 to 255. Example: -1
        ' gives a high byte of -1 and a low byte of 255.
        comando.n_reg_low_ter = CInt(valoret) - comando.n_reg_hi_ter * 256
        ' crea_comando must run after all the field assignments, because the sending step below
        ' uses the command it builds from them.
        crea_comando()

        ' seriale runs in both branches. With abilita_tcp set, the built frame comando.vettore_crc
        ' is first sent through invia_tcp.
        If (Not abilita_tcp) Then
            seriale()
        Else
            invia_tcp(comando.vettore_crc)
            seriale()
        End If
        ' The fixed delay(500) before returning spaces out consecutive calls. For example, writing
        ' several channels in a loop leaves this gap between each pair of writes.
        delay(500)

    End Sub
    ''' <summary>
    ''' Same single-register write as scrivi_tar_reg, except the caller passes the full register
    ''' address in reg and no channel offset is added. The byte split and the send path are
    ''' identical. The pauses are shorter, and one of them comes before the frame is built.
    ''' </summary>
    Public Sub set_reg_out10024(ByVal reg As Byte, ByVal valoret As Single)

        comando.indirizzo_ter = 1
        comando.funzion_ter = 6
        comando.start_hi_ter = 0
        comando.start_low_ter = reg
        ' Same rounding and high/low byte split as in scrivi_tar_reg. For example, 1000 gives 3
        ' and 232.
        comando.n_reg_hi_ter = CInt(Int(CInt(valoret) / 256))
        comando.n_reg_low_ter = CInt(valoret) - comando.n_reg_hi_ter * 256
        delay(100)  'metto la pausa per non perdere il corretto funzionamento del dispositivo
        crea_comando()

        If (Not abilita_tcp) Then
            seriale()
        Else
            invia_tcp(comando.vettore_crc)
            seriale()
        End If
        delay(150)  'metto la pausa per non perdere il corretto funzionamento del dispositivo
    End Sub

    ''' <summary>
    ''' Shows valoret as signed decimal text in the zero box of channels 0 to 3 (val_tz_N). Negative
    ''' values keep their minus sign, and a canale above 3 changes nothing.
    ''' </summary>
    Public Sub visualizza_zero_10024(ByVal canale As Byte, ByVal valoret As Int16)
        If canale = 0 Then
            val_tz_0.Text = ""
            val_tz_0.Text = valoret.ToString()
        End If
        If canale = 1 Then
            val_tz_1.Text = ""
            val_tz_1.Text = valoret.ToString()
        End If
        If canale = 2 Then
            val_tz_2.Text = ""
            val_tz_2.Text = valoret.ToString()
        End If
        If canale = 3 Then
            val_tz_3.Text = ""
            val_tz_3.Text = valoret.ToString()
        End If
    End Sub
    ''' <summary>
    ''' Span counterpart of visualizza_zero_10024. It writes to val_ts_N for channels 0 to 3 and
    ''' ignores any higher channel.
    ''' </summary>
    Public Sub visualizza_span_10024(ByVal canale As Byte, ByVal valoret As Int16)
        If canale = 0 Then
            val_ts_0.Text = ""
            val_ts_0.Text = valoret.ToString()
        End If
        If canale = 1 Then
            val_ts_1.Text = ""
            val_ts_1.Text = valoret.ToString()
        End If
        If canale = 2 Then
            val_ts_2.Text = ""
            val_ts_2.Text = valoret.ToString()
        End If
        If canale = 3 Then
            val_ts_3.Text = ""
            val_ts_3.Text = valoret.ToString()
        End If
    End Sub
    ''' <summary>
    ''' Choosing the MCAL200 calibrator unticks the CALYS1200 choice and enables only the MCAL COM
    ''' port list, so just one calibrator port can be picked at a time.
    ''' </summary>
    Private Sub scelta_mcal200_click(ByVal sender As Object, ByVal e As EventArgs) Handles scelta_mcal200.Click
        Me.scelta_calys1200.Checked = False
        Me.cmb_com_calys.Enabled = False
        Me.cmb_com_mcal.Enabled = True
    End Sub

    ''' <summary>
    ''' Mirror of the handler above: it selects CALYS1200, unticks MCAL200 and swaps which COM port
    ''' list is enabled.
    ''' </summary>
    Private Sub scelta_calys1200_Click(ByVal sender As Object, ByVal e As EventArgs) Handles scelta_calys1200.Click
        Me.scelta_mcal200.Checked = False
        Me.cmb_com_calys.Enabled = True
        Me.cmb_com_mcal.Enabled = False
    End Sub

    ''' <summary>
    ''' Puts a fixed string into the Device form's name box and clicks its write button. The write
    ''' therefore goes through the Device form's own handler, using the text just set.
    ''' </summary>
    Private Sub set_stringa_prog_Click(ByVal sender As Object, ByVal e As EventArgs) Handles set_stringa_prog.Click
        Device.name_dev.Text = ""
        Device.name_dev.Text = "<:-)"
        Device.wrt_name.PerformClick()

    End Sub

    ''' <summary>
    ''' Derives the four-digit part name from the selected DAT30xx model, for example "DAT3017-V"
    ''' and "DAT3017-I" both give "3017". It then writes the name through the Device form's write
    ''' button. For any model not listed, nome_pezzo_temp keeps its initial value and that value is
    ''' what gets written.
    ''' </summary>
    Private Sub set_nome_pezzo_3000_Click(ByVal sender As Object, ByVal e As EventArgs) Handles set_nome_pezzo_3000.Click
        Dim nome_pezzo_temp As String
        nome_pezzo_temp = ""
        Select Case dispositivo.disp
            Case "DAT3017-V", "DAT3017-I"
                nome_pezzo_temp = "3017"
            Case "DAT3015-V", "DAT3015-I"
                nome_pezzo_temp = "3015"
            Case "DAT3016"
                nome_pezzo_temp = "3016"
            Case "DAT3018"
                nome_pezzo_temp = "3018"
        End Select
        Device.name_dev.Text = ""
        Device.name_dev.Text = nome_pezzo_temp
        Device.wrt_name.PerformClick()
    End Sub

End Class
End Namespace
