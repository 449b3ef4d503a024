Namespace Modbus
''' <summary>
''' Settings window for the per-channel offset and scaling registers of an analog input module.
''' Offsets are shown in engineering units that depend on the channel type. The four scaling values
''' per channel are shown and written as raw signed 16-bit integers.
''' </summary>
Public Class Scalatura

    ''' <summary>
    ''' Fills every box with a default, hides what the current device does not use, and applies the
    ''' language. It reads dispositivo, so that must already describe the connected module when the
    ''' form loads.
    ''' </summary>
    Private Sub Scalatura_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Puts the form's bottom-right corner at the bottom-right of the primary screen's working
        ' area. This only takes effect because the designer sets StartPosition to Manual.
        Me.Location = New System.Drawing.Point(System.Windows.Forms.SystemInformation.WorkingArea.Right - Me.Width, System.Windows.Forms.SystemInformation.WorkingArea.Bottom - Me.Height)

        ' Defaults are set for all eight channels, including the Panel1 boxes that stay hidden on
        ' four-channel modules. wrt_off and wrt_scale convert every box to Single, so hidden boxes
        ' must still hold numbers.
        Offset0.Text = "0"
        ' Offset boxes hold engineering units, so "0" is valid for every type: whatever factor
        ' wrt_off applies, it gives register value 0.
        Offset1.Text = "0"
        Offset2.Text = "0"
        Offset3.Text = "0"
        Offset4.Text = "0"
        Offset5.Text = "0"
        Offset6.Text = "0"
        Offset7.Text = "0"

        ' Zero0–Zero7 show the real zero register of each channel. Like the other three scaling
        ' columns, this one is read and written as a plain signed 16-bit integer, so these boxes
        ' have no unit and no decimal formatting.
        Zero0.Text = "0"
        Zero1.Text = "0"
        Zero2.Text = "0"
        Zero3.Text = "0"
        Zero4.Text = "0"
        Zero5.Text = "0"
        Zero6.Text = "0"
        Zero7.Text = "0"

        ' Span defaults are 1, while zeros and offsets default to 0.
        span0.Text = "1"
        span1.Text = "1"
        span2.Text = "1"
        span3.Text = "1"
        span4.Text = "1"
        span5.Text = "1"
        span6.Text = "1"
        span7.Text = "1"

        ' fisico_zero0–7 hold the third register of each channel's four-register scaling block,
        ' the physical zero. wrt_scale places it at bytes 4–5 of that channel's eight-byte part of
        ' the frame.
        fisico_zero0.Text = "0"
        fisico_zero1.Text = "0"
        fisico_zero2.Text = "0"
        fisico_zero3.Text = "0"
        fisico_zero4.Text = "0"
        fisico_zero5.Text = "0"
        fisico_zero6.Text = "0"
        fisico_zero7.Text = "0"

        ' fisico_span0–7 hold the fourth register of each block, the physical span. It is written
        ' at bytes 6–7 of the channel's part of the frame and read back from the last two bytes of
        ' its block in the reply.
        fisico_span0.Text = "1"
        fisico_span1.Text = "1"
        fisico_span2.Text = "1"
        fisico_span3.Text = "1"
        fisico_span4.Text = "1"
        fisico_span5.Text = "1"
        fisico_span6.Text = "1"
        fisico_span7.Text = "1"


        ' For "DAT3019" only the offset column stays usable. The scaling boxes, their copy
        ' buttons, their labels and Write Scale are hidden, and aggiorna_scalature skips the
        ' scaling part of the reply.
        If dispositivo.disp = "DAT3019" Then
            ' Hiding changes only what is shown. The boxes keep the defaults set above, so
            ' wrt_scale's conversions would still succeed, but with its button hidden that handler
            ' cannot be clicked from this form.
            Zero0.Visible = False
            Zero1.Visible = False
            Zero2.Visible = False
            Zero3.Visible = False
            Zero4.Visible = False
            Zero5.Visible = False
            Zero6.Visible = False
            Zero7.Visible = False

            span0.Visible = False
            span1.Visible = False
            span2.Visible = False
            span3.Visible = False
            span4.Visible = False
            span5.Visible = False
            span6.Visible = False
            span7.Visible = False

            fisico_zero0.Visible = False
            fisico_zero1.Visible = False
            fisico_zero2.Visible = False
            fisico_zero3.Visible = False
            fisico_zero4.Visible = False
            fisico_zero5.Visible = False
            fisico_zero6.Visible = False
            fisico_zero7.Visible = False

            fisico_span0.Visible = False
            fisico_span1.Visible = False
            fisico_span2.Visible = False
            fisico_span3.Visible = False
            fisico_span4.Visible = False
            fisico_span5.Visible = False
            fisico_span6.Visible = False
            fisico_span7.Visible = False

            ' same_offset is not in this list, so the offset copy button stays usable on this
            ' module, while the four copy buttons for the scaling columns are hidden with their
            ' boxes.
            samezerof.Visible = False
            same_span.Visible = False
            same_zer.Visible = False
            same_zero_span.Visible = False

            wrt_scale.Visible = False

            ' Label2–Label5 are the four scaling column headings whose texts are set in the
            ' language block below.
            Label2.Visible = False
            Label3.Visible = False
            Label4.Visible = False
            Label5.Visible = False

        End If

        ' Panel1 holds channels 4–7. Any count other than 4 or 8 leaves it as the designer set it,
        ' which is visible.
        If (dispositivo.n_analog_i) = 4 Then

            ' Hiding Panel1 hides channels 4–7 as a group, but their boxes still exist with their
            ' defaults, and wrt_off and wrt_scale both still convert their text.
            Panel1.Visible = False

        ElseIf (dispositivo.n_analog_i) = 8 Then

            ' Only the container is shown here. Boxes inside it keep their own Visible setting, so
            ' on DAT3019 the hidden scaling boxes of channels 4–7 stay hidden.
            Panel1.Visible = True

        End If
        
        ' Italian is checked first. If neither flag is set, the designer's English text stays.
        If lingua_i = True Then

            ' Both language branches set the same five tooltips, five captions and four labels. A
            ' control added to only one branch keeps its designer text in the other language.
            ToolTip3.SetToolTip(Me.same_offset, "Imposta l'offset di tutti i canali come il canale 0")
            ToolTip3.SetToolTip(Me.same_zer, "Imposta lo zero reale di ingresso di tutti i canali come il canale 0")
            ToolTip3.SetToolTip(Me.same_span, "Imposta il fondo scala reale di ingresso di tutti i canali come il canale 0")
            ToolTip3.SetToolTip(Me.samezerof, "Imposta lo zero scalato di ingresso di tutti i canali come il canale 0")
            ToolTip3.SetToolTip(Me.same_zero_span, "Imposta il fondo scala scalato di ingresso di tutti i canali come il canale 0")

            Me.Text = "Scalatura"
            wrt_off.Text = "Scrivi Offset"
            wrt_scale.Text = "Scrivi Scalatura"
            Button1.Text = "<- Indietro"
            read_par.Text = "Leggi parametri"

            ' Label5 gets the scaled zero heading and Label4 the scaled span heading, so the label
            ' numbers run in reverse for these two columns. The English branch keeps the same
            ' pairing.
            Label2.Text = "Zero reale Ingresso"
            Label3.Text = "Span reale Ingresso"
            Label5.Text = "Zero fisico scalato"
            Label4.Text = "Span fisico scalato"


        ElseIf lingua_e = True Then

            ' This branch is reached only when lingua_i is False, so if both flags are True the
            ' Italian texts are used.
            ToolTip3.SetToolTip(Me.same_offset, "Set the offset of all channels as channel 0")
            ToolTip3.SetToolTip(Me.same_zer, "Set the real zero input of all channels as channel 0")
            ToolTip3.SetToolTip(Me.same_span, "Set the real span of all channels as channel 0")
            ToolTip3.SetToolTip(Me.samezerof, "Set the scaled zero of all channels as channel 0")
            ToolTip3.SetToolTip(Me.same_zero_span, "Set the scaled span of all channels as channel 0")

            Me.Text = "Scaling"
            wrt_off.Text = "Write Offset"
            wrt_scale.Text = "Write Scale"
            Button1.Text = "<- Back"
            read_par.Text = "Read parameters"

            Label2.Text = "Real Zero of Input"
            Label3.Text = "Real Span of Input"
            Label5.Text = "Scaled Physical Zero"
            Label4.Text = "Scaled Physical Span"

        End If

    End Sub

    ''' <summary>
    ''' Reads offsets and scaling from the module and shows them. Every exit before crea_comando
    ''' leaves the boxes unchanged.
    ''' </summary>
    Private Sub read_par_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles read_par.Click
        ' problema is cleared here, so the later check only sees a problem raised during this
        ' read.
        evento_scalatura = True
        problema = False

        ' inizializza runs before any comando field is assigned here. Both write handlers keep the
        ' same order and call it before filling the header and data fields.
        inizializza()
        ' Function code 4 reads input registers.
        comando.funzion_ter = 4

        ' This handler never assigns comando.indirizzo_ter, the start register or the register
        ' count itself. The values checked below and sent afterwards therefore come from what
        ' inizializza and identifica_dispositivo leave in comando. The write handlers instead take
        ' the address from Device.true_add.
        identifica_dispositivo()

        ' Unicast addresses run from 1 to 247. Address 0 is broadcast and gets no reply.
        If comando.indirizzo_ter < 1 Or comando.indirizzo_ter > 247 Then

            ' When neither language flag is set no message appears, but the handler still exits
            ' and nothing is sent.
            If (lingua_i) Then
                MsgBox("Errore: indirizzo deve essere incluso tra 1 e 247", MsgBoxStyle.Exclamation)
            ElseIf (lingua_e) Then
                MsgBox("Error: address must be from 1 up to 247", MsgBoxStyle.Exclamation)
            End If

            Exit Sub
        End If

        ' Only the serial path checks the port. stop_misura is set when the port is closed.
        If abilita_tcp = False Then
            ' Form1's serial port is the shared connection. This form only checks that it is open
            ' and never opens or closes it.
            If Form1.SerialPort1.IsOpen = False Then
                If lingua_i Then
                    MsgBox("Porta Com non aperta", MsgBoxStyle.Information)
                ElseIf lingua_e Then
                    MsgBox("Port not open", MsgBoxStyle.Information)
                End If
                stop_misura = True
                Exit Sub
            End If
            ' This check sits inside the serial branch, so in TCP mode problema is not consulted
            ' before the frame is built.
            If problema Then
                Exit Sub
            End If
        End If

        ' crea_comando runs only after every comando field for this request is set.
        ' comando.vettore_crc is read after it and passed to invia_tcp in TCP mode.
        crea_comando()
        ' In TCP mode the frame goes out through invia_tcp, and seriale() is still called
        ' afterwards, as in serial mode.
        If abilita_tcp = False Then
            ' seriale is called in both modes and always after crea_comando, and
            ' aggiorna_scalature runs only once it returns.
            seriale()
        Else
            invia_tcp(comando.vettore_crc)
            seriale()
        End If

        ' Called unconditionally after the exchange. It reads dati_ricevuti as the exchange left
        ' it.
        aggiorna_scalature()

    End Sub

    ''' <summary>
    ''' Decodes the reply in dati_ricevuti into the boxes. Bytes 0–2 come before the data (address,
    ''' function, byte count), so the first register is bytes 3 (high) and 4 (low), and value = high
    ''' * 256 + low. Eight offset registers fill bytes 3–18. From byte 19 each channel has four
    ''' registers: real zero, real span, physical zero, physical span. Channel k therefore starts at
    ''' byte 19 + 8k, and channel 7 ends at byte 82. This matches the write side, where offsets sit
    ''' at 30–37 and scaling starts at 38.
    ''' </summary>
    Private Sub aggiorna_scalature()
        ' All 40 locals are Single, because in VB.NET the closing As clause of a comma list
        ' applies to every name in it. Single holds any 16-bit value exactly and lets the offset
        ' divisions below produce fractions such as 30.0 or −2.00.
        Dim valore_offset0, valore_offset1, valore_offset2, valore_offset3, _
            valore_offset4, valore_offset5, valore_offset6, valore_offset7, _
            zero_reale0, span_reale0, zero_fisico0, span_fisico0, zero_reale1, span_reale1, zero_fisico1, span_fisico1, _
            zero_reale2, span_reale2, zero_fisico2, span_fisico2, zero_reale3, span_reale3, zero_fisico3, span_fisico3, _
            zero_reale4, span_reale4, zero_fisico4, span_fisico4, zero_reale5, span_reale5, zero_fisico5, span_fisico5, _
            zero_reale6, span_reale6, zero_fisico6, span_fisico6, zero_reale7, span_reale7, zero_fisico7, span_fisico7 As Single

        ' i runs from 0 to 2n − 1, but only even values match a branch. i is the byte distance of
        ' channel i/2's offset register from byte 3. With 4 channels i stops at 7, so channels 4–7
        ' are never reached.
        For i = 0 To (dispositivo.n_analog_i * 2) - 1

            ' Each offset branch reads bytes i + 3 and i + 4, so channel c uses bytes 3 + 2c and 4
            ' + 2c. Channel 3 (i = 6), for example, reads bytes 9 and 10. Val turns each reply
            ' element into a number before the high byte is multiplied by 256.
            If (i = 0) Then
                ' Example: bytes 1 and 44 give 300, which type 3 shows as 30.0. Bytes 255 and 56
                ' give 65336, which becomes −200 and shows as −2.00 for type 1.
                valore_offset0 = Val(dati_ricevuti(i + 3)) * 256 + Val(dati_ricevuti(i + 4))
                ' Values above 32767 are taken as two's-complement negatives.
                If valore_offset0 > 32767 Then valore_offset0 = valore_offset0 - 65536
                ' The offset unit depends on tipo. Types 1 and 2 are in hundredths and types 3 and
                ' 8–22 in tenths. Types 5 and 6 are in thousandths, but only on the three listed
                ' modules. Every other type is shown raw. wrt_off multiplies by the same factors,
                ' so both tables must change together.
                Select Case tipo(0)
                    Case 1, 2
                        valore_offset0 = valore_offset0 / 100
                    Case 3, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22
                        valore_offset0 = valore_offset0 / 10
                    Case 5, 6
                        ' The module name is matched against exact strings. Under VB's default
                        ' binary comparison this match is case-sensitive, and any other spelling
                        ' takes the raw path for types 5 and 6.
                        If dispositivo.disp = "DAT10015" Or dispositivo.disp = "DAT10017-I" Or dispositivo.disp = "DAT10017-V" Then
                            valore_offset0 = valore_offset0 / 1000
                        End If
                End Select

                ' formato is read right after this call, so formattazione must run before
                ' ToString.
                formattazione(tipo(0))
                ' Each channel calls formattazione with its own type just before ToString, so one
                ' channel's format never carries over into the next box, even when the channels
                ' have different types.
                Offset0.Text = valore_offset0.ToString(formato)
            End If

            ' Channels 1–3 repeat channel 0's steps with only the channel index changed. A change
            ' to the unit table or the sign handling must be repeated in every branch here and in
            ' wrt_off.
            If (i = 2) Then
                valore_offset1 = Val(dati_ricevuti(i + 3)) * 256 + Val(dati_ricevuti(i + 4))
                If valore_offset1 > 32767 Then valore_offset1 = valore_offset1 - 65536
                Select Case tipo(1)
                    Case 1, 2
                        valore_offset1 = valore_offset1 / 100
                    Case 3, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22
                        valore_offset1 = valore_offset1 / 10
                    Case 5, 6
                        If dispositivo.disp = "DAT10015" Or dispositivo.disp = "DAT10017-I" Or dispositivo.disp = "DAT10017-V" Then
                            valore_offset1 = valore_offset1 / 1000
                        End If
                End Select

                formattazione(tipo(1))
                Offset1.Text = valore_offset1.ToString(formato)
            End If

            If (i = 4) Then
                valore_offset2 = Val(dati_ricevuti(i + 3)) * 256 + Val(dati_ricevuti(i + 4))
                If valore_offset2 > 32767 Then valore_offset2 = valore_offset2 - 65536
                Select Case tipo(2)
                    Case 1, 2
                        valore_offset2 = valore_offset2 / 100
                    Case 3, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22
                        valore_offset2 = valore_offset2 / 10
                    Case 5, 6
                        If dispositivo.disp = "DAT10015" Or dispositivo.disp = "DAT10017-I" Or dispositivo.disp = "DAT10017-V" Then
                            valore_offset2 = valore_offset2 / 1000
                        End If
                End Select

                formattazione(tipo(2))
                Offset2.Text = valore_offset2.ToString(formato)
            End If

            If (i = 6) Then
                valore_offset3 = Val(dati_ricevuti(i + 3)) * 256 + Val(dati_ricevuti(i + 4))
                If valore_offset3 > 32767 Then valore_offset3 = valore_offset3 - 65536
                Select Case tipo(3)
                    Case 1, 2
                        valore_offset3 = valore_offset3 / 100
                    Case 3, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22
                        valore_offset3 = valore_offset3 / 10
                    Case 5, 6
                        If dispositivo.disp = "DAT10015" Or dispositivo.disp = "DAT10017-I" Or dispositivo.disp = "DAT10017-V" Then
                            valore_offset3 = valore_offset3 / 1000
                        End If
                End Select

                formattazione(tipo(3))
                Offset3.Text = valore_offset3.ToString(formato)
            End If

            ' With four channels the loop already stops at i = 7. The guard matters for any other
            ' count, such as 6, where i reaches 8 and 10 but channels 4 and 5 are still left
            ' untouched.
            If (dispositivo.n_analog_i = 8) Then
                ' Channel 4 reads bytes 11 and 12. Channel 7 (i = 14) reads bytes 17 and 18, the
                ' last offset bytes before the scaling block at 19.
                If (i = 8) Then
                    valore_offset4 = Val(dati_ricevuti(i + 3)) * 256 + Val(dati_ricevuti(i + 4))
                    If valore_offset4 > 32767 Then valore_offset4 = valore_offset4 - 65536
                    ' Channels 4–7 take their type from tipo2(0..3), not from tipo.
                    Select Case tipo2(0)
                        Case 1, 2
                            valore_offset4 = valore_offset4 / 100
                        Case 3, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22
                            valore_offset4 = valore_offset4 / 10
                        Case 5, 6
                            If dispositivo.disp = "DAT10015" Or dispositivo.disp = "DAT10017-I" Or dispositivo.disp = "DAT10017-V" Then
                                valore_offset4 = valore_offset4 / 1000
                            End If
                    End Select

                    formattazione(tipo2(0))
                    Offset4.Text = valore_offset4.ToString(formato)
                End If

                If (i = 10) Then
                    valore_offset5 = Val(dati_ricevuti(i + 3)) * 256 + Val(dati_ricevuti(i + 4))
                    If valore_offset5 > 32767 Then valore_offset5 = valore_offset5 - 65536
                    Select Case tipo2(1)
                        Case 1, 2
                            valore_offset5 = valore_offset5 / 100
                        Case 3, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22
                            valore_offset5 = valore_offset5 / 10
                        Case 5, 6
                            If dispositivo.disp = "DAT10015" Or dispositivo.disp = "DAT10017-I" Or dispositivo.disp = "DAT10017-V" Then
                                valore_offset5 = valore_offset5 / 1000
                            End If
                    End Select

                    formattazione(tipo2(1))
                    Offset5.Text = valore_offset5.ToString(formato)
                End If

                If (i = 12) Then
                    valore_offset6 = Val(dati_ricevuti(i + 3)) * 256 + Val(dati_ricevuti(i + 4))
                    If valore_offset6 > 32767 Then valore_offset6 = valore_offset6 - 65536
                    Select Case tipo2(2)
                        Case 1, 2
                            valore_offset6 = valore_offset6 / 100
                        Case 3, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22
                            valore_offset6 = valore_offset6 / 10
                        Case 5, 6
                            If dispositivo.disp = "DAT10015" Or dispositivo.disp = "DAT10017-I" Or dispositivo.disp = "DAT10017-V" Then
                                valore_offset6 = valore_offset6 / 1000
                            End If
                    End Select

                    formattazione(tipo2(2))
                    Offset6.Text = valore_offset6.ToString(formato)
                End If

                If (i = 14) Then
                    valore_offset7 = Val(dati_ricevuti(i + 3)) * 256 + Val(dati_ricevuti(i + 4))
                    If valore_offset7 > 32767 Then valore_offset7 = valore_offset7 - 65536
                    Select Case tipo2(3)
                        Case 1, 2
                            valore_offset7 = valore_offset7 / 100
                        Case 3, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22
                            valore_offset7 = valore_offset7 / 10
                        Case 5, 6
                            If dispositivo.disp = "DAT10015" Or dispositivo.disp = "DAT10017-I" Or dispositivo.disp = "DAT10017-V" Then
                                valore_offset7 = valore_offset7 / 1000
                            End If
                    End Select

                    formattazione(tipo2(3))
                    Offset7.Text = valore_offset7.ToString(formato)
                End If
            End If
        Next

        ' Scaling registers are shown as raw integers with no type-dependent divisor.
        If dispositivo.disp <> "DAT3019" Then
            ' The second loop uses the first loop's bound and even-i pattern. It is skipped
            ' entirely on DAT3019, so there the reply is decoded only up to byte 18.
            For i = 0 To (dispositivo.n_analog_i * 2) - 1

                If (i = 0) Then

                    ' Channel 0 uses bytes 19–26. Each later branch adds i to a base that grows by
                    ' 6, so channel k starts at 19 + 8k. For example, i = 2 starts at 27 and i =
                    ' 14 at 75.
                    zero_reale0 = Val(dati_ricevuti(i + 19)) * 256 + Val(dati_ricevuti(i + 20))
                    If zero_reale0 > 32767 Then zero_reale0 = zero_reale0 - 65536
                    Zero0.Text = zero_reale0.ToString
                    ' Each register read moves two bytes on, so one channel's block covers eight
                    ' bytes. For example, bytes 15 and 160 give 15 × 256 + 160 = 4000, shown as
                    ' "4000".
                    span_reale0 = Val(dati_ricevuti(i + 21)) * 256 + Val(dati_ricevuti(i + 22))
                    If span_reale0 > 32767 Then span_reale0 = span_reale0 - 65536
                    span0.Text = span_reale0.ToString
                    zero_fisico0 = Val(dati_ricevuti(i + 23)) * 256 + Val(dati_ricevuti(i + 24))
                    If zero_fisico0 > 32767 Then zero_fisico0 = zero_fisico0 - 65536
                    fisico_zero0.Text = zero_fisico0.ToString
                    span_fisico0 = Val(dati_ricevuti(i + 25)) * 256 + Val(dati_ricevuti(i + 26))
                    If span_fisico0 > 32767 Then span_fisico0 = span_fisico0 - 65536
                    fisico_span0.Text = span_fisico0.ToString


                End If

                If (i = 2) Then
                    ' Channel 1's block occupies bytes 27–34, with its physical span at 33–34,
                    ' just before channel 2's block begins at byte 35.
                    zero_reale1 = Val(dati_ricevuti(i + 25)) * 256 + Val(dati_ricevuti(i + 26))
                    If zero_reale1 > 32767 Then zero_reale1 = zero_reale1 - 65536
                    Zero1.Text = zero_reale1.ToString
                    span_reale1 = Val(dati_ricevuti(i + 27)) * 256 + Val(dati_ricevuti(i + 28))
                    If span_reale1 > 32767 Then span_reale1 = span_reale1 - 65536
                    span1.Text = span_reale1.ToString
                    zero_fisico1 = Val(dati_ricevuti(i + 29)) * 256 + Val(dati_ricevuti(i + 30))
                    If zero_fisico1 > 32767 Then zero_fisico1 = zero_fisico1 - 65536
                    fisico_zero1.Text = zero_fisico1.ToString
                    span_fisico1 = Val(dati_ricevuti(i + 31)) * 256 + Val(dati_ricevuti(i + 32))
                    If span_fisico1 > 32767 Then span_fisico1 = span_fisico1 - 65536
                    fisico_span1.Text = span_fisico1.ToString

                End If

                If (i = 4) Then
                    zero_reale2 = Val(dati_ricevuti(i + 31)) * 256 + Val(dati_ricevuti(i + 32))
                    If zero_reale2 > 32767 Then zero_reale2 = zero_reale2 - 65536
                    Zero2.Text = zero_reale2.ToString
                    span_reale2 = Val(dati_ricevuti(i + 33)) * 256 + Val(dati_ricevuti(i + 34))
                    If span_reale2 > 32767 Then span_reale2 = span_reale2 - 65536
                    span2.Text = span_reale2.ToString
                    zero_fisico2 = Val(dati_ricevuti(i + 35)) * 256 + Val(dati_ricevuti(i + 36))
                    If zero_fisico2 > 32767 Then zero_fisico2 = zero_fisico2 - 65536
                    fisico_zero2.Text = zero_fisico2.ToString
                    span_fisico2 = Val(dati_ricevuti(i + 37)) * 256 + Val(dati_ricevuti(i + 38))
                    If span_fisico2 > 32767 Then span_fisico2 = span_fisico2 - 65536
                    fisico_span2.Text = span_fisico2.ToString

                End If

                If (i = 6) Then
                    zero_reale3 = Val(dati_ricevuti(i + 37)) * 256 + Val(dati_ricevuti(i + 38))
                    If zero_reale3 > 32767 Then zero_reale3 = zero_reale3 - 65536
                    Zero3.Text = zero_reale3.ToString
                    span_reale3 = Val(dati_ricevuti(i + 39)) * 256 + Val(dati_ricevuti(i + 40))
                    If span_reale3 > 32767 Then span_reale3 = span_reale3 - 65536
                    span3.Text = span_reale3.ToString
                    zero_fisico3 = Val(dati_ricevuti(i + 41)) * 256 + Val(dati_ricevuti(i + 42))
                    If zero_fisico3 > 32767 Then zero_fisico3 = zero_fisico3 - 65536
                    fisico_zero3.Text = zero_fisico3.ToString
                    span_fisico3 = Val(dati_ricevuti(i + 43)) * 256 + Val(dati_ricevuti(i + 44))
                    If span_fisico3 > 32767 Then span_fisico3 = span_fisico3 - 65536
                    fisico_span3.Text = span_fisico3.ToString

                End If

                If (dispositivo.n_analog_i = 8) Then
                    If (i = 8) Then
                        ' Channel 4 (i = 8) starts at 43 + 8 = 51, which is 19 + 8 × 4, and its
                        ' block runs to byte 58.
                        zero_reale4 = Val(dati_ricevuti(i + 43)) * 256 + Val(dati_ricevuti(i + 44))
                        If zero_reale4 > 32767 Then zero_reale4 = zero_reale4 - 65536
                        Zero4.Text = zero_reale4.ToString
                        span_reale4 = Val(dati_ricevuti(i + 45)) * 256 + Val(dati_ricevuti(i + 46))
                        If span_reale4 > 32767 Then span_reale4 = span_reale4 - 65536
                        span4.Text = span_reale4.ToString
                        zero_fisico4 = Val(dati_ricevuti(i + 47)) * 256 + Val(dati_ricevuti(i + 48))
                        If zero_fisico4 > 32767 Then zero_fisico4 = zero_fisico4 - 65536
                        fisico_zero4.Text = zero_fisico4.ToString
                        span_fisico4 = Val(dati_ricevuti(i + 49)) * 256 + Val(dati_ricevuti(i + 50))
                        If span_fisico4 > 32767 Then span_fisico4 = span_fisico4 - 65536
                        fisico_span4.Text = span_fisico4.ToString

                    End If

                    If (i = 10) Then
                        zero_reale5 = Val(dati_ricevuti(i + 49)) * 256 + Val(dati_ricevuti(i + 50))
                        If zero_reale5 > 32767 Then zero_reale5 = zero_reale5 - 65536
                        Zero5.Text = zero_reale5.ToString
                        span_reale5 = Val(dati_ricevuti(i + 51)) * 256 + Val(dati_ricevuti(i + 52))
                        If span_reale5 > 32767 Then span_reale5 = span_reale5 - 65536
                        span5.Text = span_reale5.ToString
                        zero_fisico5 = Val(dati_ricevuti(i + 53)) * 256 + Val(dati_ricevuti(i + 54))
                        If zero_fisico5 > 32767 Then zero_fisico5 = zero_fisico5 - 65536
                        fisico_zero5.Text = zero_fisico5.ToString
                        span_fisico5 = Val(dati_ricevuti(i + 55)) * 256 + Val(dati_ricevuti(i + 56))
                        If span_fisico5 > 32767 Then span_fisico5 = span_fisico5 - 65536
                        fisico_span5.Text = span_fisico5.ToString

                    End If

                    If (i = 12) Then
                        zero_reale6 = Val(dati_ricevuti(i + 55)) * 256 + Val(dati_ricevuti(i + 56))
                        If zero_reale6 > 32767 Then zero_reale6 = zero_reale6 - 65536
                        Zero6.Text = zero_reale6.ToString
                        span_reale6 = Val(dati_ricevuti(i + 57)) * 256 + Val(dati_ricevuti(i + 58))
                        If span_reale6 > 32767 Then span_reale6 = span_reale6 - 65536
                        span6.Text = span_reale6.ToString
                        zero_fisico6 = Val(dati_ricevuti(i + 59)) * 256 + Val(dati_ricevuti(i + 60))
                        If zero_fisico6 > 32767 Then zero_fisico6 = zero_fisico6 - 65536
                        fisico_zero6.Text = zero_fisico6.ToString
                        span_fisico6 = Val(dati_ricevuti(i + 61)) * 256 + Val(dati_ricevuti(i + 62))
                        If span_fisico6 > 32767 Then span_fisico6 = span_fisico6 - 65536
                        fisico_span6.Text = span_fisico6.ToString

                    End If

                    If (i = 14) Then
                        ' Channel 7 (i = 14) starts at 61 + 14 = 75. Its physical span comes from
                        ' bytes 81 and 82, the highest bytes this method reads.
                        zero_reale7 = Val(dati_ricevuti(i + 61)) * 256 + Val(dati_ricevuti(i + 62))
                        If zero_reale7 > 32767 Then zero_reale7 = zero_reale7 - 65536
                        Zero7.Text = zero_reale7.ToString
                        span_reale7 = Val(dati_ricevuti(i + 63)) * 256 + Val(dati_ricevuti(i + 64))
                        If span_reale7 > 32767 Then span_reale7 = span_reale7 - 65536
                        span7.Text = span_reale7.ToString
                        zero_fisico7 = Val(dati_ricevuti(i + 65)) * 256 + Val(dati_ricevuti(i + 66))
                        If zero_fisico7 > 32767 Then zero_fisico7 = zero_fisico7 - 65536
                        fisico_zero7.Text = zero_fisico7.ToString
                        span_fisico7 = Val(dati_ricevuti(i + 67)) * 256 + Val(dati_ricevuti(i + 68))
                        If span_fisico7 > 32767 Then span_fisico7 = span_fisico7 - 65536
                        fisico_span7.Text = span_fisico7.ToString

                    End If

                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' Writes the eight offset registers at address 30 in one frame. Text boxes are converted
    ''' implicitly to Single, so empty or non-numeric text raises an exception here before anything
    ''' is sent.
    ''' </summary>
    Private Sub wrt_off_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wrt_off.Click
        ' Conversion runs from Offset0 to Offset7, so the first box that cannot become a Single
        ' ends the click before inizializza, and comando is neither reset nor sent.
        Dim d(8) As Single

        d(0) = Offset0.Text
        d(1) = Offset1.Text
        d(2) = Offset2.Text
        d(3) = Offset3.Text
        d(4) = Offset4.Text
        d(5) = Offset5.Text
        d(6) = Offset6.Text
        d(7) = Offset7.Text

        '2)durante la scrittura converto d(i) sulla base del tipo
        For r = 0 To (dispositivo.n_analog_i) - 1
            ' This is the inverse of the divisors in aggiorna_scalature. For example, −2.5 entered
            ' for a type 1 channel becomes −250.
            If r < 4 Then
                ' Only d(0) to d(n − 1) are scaled. On four-channel modules d(4)–d(7) keep the
                ' values converted from the hidden boxes but are never encoded below.
                Select Case tipo(r)
                    Case 1, 2
                        d(r) = d(r) * 100
                    Case 3, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22
                        ' For a type 3 channel, an entry of 12.5 becomes 125 here, and
                        ' aggiorna_scalature's division by 10 turns it back into 12.5 when it is
                        ' read.
                        d(r) = d(r) * 10
                    Case 5, 6
                        If dispositivo.disp = "DAT10015" Or dispositivo.disp = "DAT10017-I" Or dispositivo.disp = "DAT10017-V" Then
                            d(r) = d(r) * 1000
                        End If
                End Select
            Else
                ' This inner check keeps tipo2 from being consulted for channel counts other than
                ' 8, where r could still go past 3.
                If dispositivo.n_analog_i = 8 Then
                    ' Channels 4–7 use tipo2(r − 4).
                    Select Case tipo2(r - 4)
                        Case 1, 2
                            d(r) = d(r) * 100
                        Case 3, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22
                            d(r) = d(r) * 10
                        Case 5, 6
                            If dispositivo.disp = "DAT10015" Or dispositivo.disp = "DAT10017-I" Or dispositivo.disp = "DAT10017-V" Then
                                d(r) = d(r) * 1000
                            End If
                    End Select
                End If
            End If
        Next

        ' Because inizializza comes after all conversions, a conversion error stops the click
        ' before comando is reset or filled.
        inizializza()
        With comando
            ' The target address is the text of Device.true_add. Val gives 0 for non-numeric text,
            ' and the range check below rejects 0.
            .indirizzo_ter = Val(Device.true_add.Text)
            ' Function code 16 writes multiple registers.
            .funzion_ter = 16
            ' The start register is split into high and low bytes as in the Modbus request, so 0
            ' and 30 give register 30, the first of the eight offset registers.
            .start_hi_ter = 0
            ' The frame always covers 8 registers (16 bytes), even on four-channel modules. For
            ' those modules, bytes 8–15 are not assigned below.
            .start_low_ter = 30
            ' Register count and byte count must agree: 8 registers × 2 bytes = 16.
            .n_reg_hi_ter = 0
            .n_reg_low_ter = 8
            .byte_count_ter = 16

            ' This uses the same even-i pattern as the read: channel i/2 goes into bite_val(i) as
            ' the high byte and bite_val(i + 1) as the low byte.
            For i = 0 To (dispositivo.n_analog_i * 2) - 1

                If i = 0 Then
                    ' Negative values are shifted by 65536 into unsigned 16-bit form. For example,
                    ' −250 becomes 65286, giving high 255 and low 6. After scaling, a value must
                    ' lie within −32768..65535 for both bytes to fall in 0..255.
                    If d(0) >= 0 Then
                        ' Int(d / 256) gives the high byte, and subtracting high × 256 leaves the
                        ' low byte. For 300, Int(1.17) = 1 and 300 − 256 = 44, which reverses the
                        ' read example with bytes 1 and 44.
                        .bite_val(i) = Int(d(0) / 256)
                        .bite_val(i + 1) = d(0) - .bite_val(i) * 256
                    Else
                        ' d(0) is overwritten with the shifted value and is not read again
                        ' afterwards.
                        d(0) = d(0) + 65536
                        .bite_val(i) = Int(d(0) / 256)
                        .bite_val(i + 1) = d(0) - .bite_val(i) * 256
                    End If
                End If

                ' Channel 1 fills bite_val(2) and bite_val(3), so the register order in the frame
                ' follows channel order upwards from register 30.
                If i = 2 Then
                    If d(1) >= 0 Then
                        .bite_val(i) = Int(d(1) / 256)
                        .bite_val(i + 1) = d(1) - .bite_val(i) * 256
                    Else
                        d(1) = d(1) + 65536
                        .bite_val(i) = Int(d(1) / 256)
                        .bite_val(i + 1) = d(1) - .bite_val(i) * 256
                    End If
                    
                End If

                If i = 4 Then
                    If d(2) >= 0 Then
                        .bite_val(i) = Int(d(2) / 256)
                        .bite_val(i + 1) = d(2) - .bite_val(i) * 256
                    Else
                        d(2) = d(2) + 65536
                        .bite_val(i) = Int(d(2) / 256)
                        .bite_val(i + 1) = d(2) - .bite_val(i) * 256
                    End If

                End If

                If i = 6 Then
                    If d(3) >= 0 Then
                        .bite_val(i) = Int(d(3) / 256)
                        .bite_val(i + 1) = d(3) - .bite_val(i) * 256
                    Else
                        d(3) = d(3) + 65536
                        .bite_val(i) = Int(d(3) / 256)
                        .bite_val(i + 1) = d(3) - .bite_val(i) * 256
                    End If

                End If

                ' On eight-channel modules, channels 4–7 fill bite_val(8) to bite_val(15), so
                ' channel 7's low byte is the sixteenth data byte, matching byte_count_ter.
                If dispositivo.n_analog_i = 8 Then
                    If i = 8 Then
                        If d(4) >= 0 Then
                            .bite_val(i) = Int(d(4) / 256)
                            .bite_val(i + 1) = d(4) - .bite_val(i) * 256
                        Else
                            d(4) = d(4) + 65536
                            .bite_val(i) = Int(d(4) / 256)
                            .bite_val(i + 1) = d(4) - .bite_val(i) * 256
                        End If

                    End If

                    If i = 10 Then
                        If d(5) >= 0 Then
                            .bite_val(i) = Int(d(5) / 256)
                            .bite_val(i + 1) = d(5) - .bite_val(i) * 256
                        Else
                            d(5) = d(5) + 65536
                            .bite_val(i) = Int(d(5) / 256)
                            .bite_val(i + 1) = d(5) - .bite_val(i) * 256
                        End If

                    End If

                    If i = 12 Then
                        If d(6) >= 0 Then
                            .bite_val(i) = Int(d(6) / 256)
                            .bite_val(i + 1) = d(6) - .bite_val(i) * 256
                        Else
                            d(6) = d(6) + 65536
                            .bite_val(i) = Int(d(6) / 256)
                            .bite_val(i + 1) = d(6) - .bite_val(i) * 256
                        End If

                    End If

                    If i = 14 Then
                        If d(7) >= 0 Then
                            .bite_val(i) = Int(d(7) / 256)
                            .bite_val(i + 1) = d(7) - .bite_val(i) * 256
                        Else
                            d(7) = d(7) + 65536
                            .bite_val(i) = Int(d(7) / 256)
                            .bite_val(i + 1) = d(7) - .bite_val(i) * 256
                        End If

                    End If

                End If

            Next

            ' The address is checked after the data bytes are built. An out-of-range address sends
            ' nothing.
            If .indirizzo_ter < 1 Or .indirizzo_ter > 247 Then
                ' The messages in this handler are shown in English whatever the language flags
                ' are set to.
                MsgBox("Error: address must be from 1 up to 247", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' In TCP mode no port check is made, so the frame is built and sent straight after the
            ' address check.
            If abilita_tcp = False Then
                If Form1.SerialPort1.IsOpen = False Then
                    MsgBox("Port not open", MsgBoxStyle.Information)
                    stop_misura = True
                    Exit Sub
                End If
            End If

            crea_comando()
            ' No reply is decoded after the write, so the boxes keep what was typed. read_par must
            ' be used to see the values the module returns.
            If abilita_tcp = False Then
                seriale()
            Else
                invia_tcp(comando.vettore_crc)
                seriale()
            End If


        End With

    End Sub

    ''' <summary>
    ''' Writes the four scaling registers of every channel, two channels per frame of 8 registers.
    ''' The frames go to 38 (channels 0–1) and 46 (channels 2–3), and on eight-channel modules also
    ''' to 54 (channels 4–5) and 62 (channels 6–7). Inside each channel the order is real zero, real
    ''' span, physical zero, physical span, the same order read back from byte 19. All 32 boxes are
    ''' converted to Single first, hidden ones included, which is why Load fills them.
    ''' </summary>
    Private Sub wrt_scale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wrt_scale.Click
        ' Each array is indexed by channel, with one array per register kind. The frames below
        ' interleave the arrays per channel: real zero, real span, physical zero, physical span.
        Dim zero_reale(8), span_reale(8), zero_fisico(8), span_fisico(8) As Single

        ' All 32 conversions happen before the first frame is built, so a bad entry in any
        ' channel, visible or hidden, stops the click before anything is sent.
        zero_reale(0) = Zero0.Text
        zero_reale(1) = Zero1.Text
        zero_reale(2) = Zero2.Text
        zero_reale(3) = Zero3.Text
        zero_reale(4) = Zero4.Text
        zero_reale(5) = Zero5.Text
        zero_reale(6) = Zero6.Text
        zero_reale(7) = Zero7.Text


        span_reale(0) = span0.Text
        span_reale(1) = span1.Text
        span_reale(2) = span2.Text
        span_reale(3) = span3.Text
        span_reale(4) = span4.Text
        span_reale(5) = span5.Text
        span_reale(6) = span6.Text
        span_reale(7) = span7.Text


        zero_fisico(0) = fisico_zero0.Text
        zero_fisico(1) = fisico_zero1.Text
        zero_fisico(2) = fisico_zero2.Text
        zero_fisico(3) = fisico_zero3.Text
        zero_fisico(4) = fisico_zero4.Text
        zero_fisico(5) = fisico_zero5.Text
        zero_fisico(6) = fisico_zero6.Text
        zero_fisico(7) = fisico_zero7.Text

        
        span_fisico(0) = fisico_span0.Text
        span_fisico(1) = fisico_span1.Text
        span_fisico(2) = fisico_span2.Text
        span_fisico(3) = fisico_span3.Text
        span_fisico(4) = fisico_span4.Text
        span_fisico(5) = fisico_span5.Text
        span_fisico(6) = fisico_span6.Text
        span_fisico(7) = fisico_span7.Text


        inizializza()
        With comando
            ' Each frame below reads Device.true_add.Text again to get its address.
            .indirizzo_ter = Val(Device.true_add.Text)
            .funzion_ter = 16
            .start_hi_ter = 0
            ' Register 38 follows directly after the eight offset registers 30–37.
            .start_low_ter = 38
            .n_reg_hi_ter = 0
            ' 8 registers is one channel pair: 2 channels × 4 registers.
            .n_reg_low_ter = 8
            ' 16 bytes = 2 channels × 4 registers × 2 bytes.
            .byte_count_ter = 16


            ' Only i = 0 and i = 2 do work. i = 0 fills bytes 0–7 for the first channel of the
            ' pair, and i = 2 fills bytes 8–15 for the second.
            For i = 0 To 3

                ' i = 0 fills bite_val(0..7) with the first channel of the pair: real zero in 0–1,
                ' real span in 2–3, physical zero in 4–5 and physical span in 6–7.
                If i = 0 Then
                    ' A real zero of −100 takes the negative path: 65536 − 100 = 65436, which
                    ' gives high byte 255 and low byte 156.
                    If zero_reale(0) >= 0 Then
                        .bite_val(i) = Int(zero_reale(0) / 256)
                        .bite_val(i + 1) = zero_reale(0) - .bite_val(i) * 256
                    Else
                        zero_reale(0) = zero_reale(0) + 65536
                        .bite_val(i) = Int(zero_reale(0) / 256)
                        .bite_val(i + 1) = zero_reale(0) - .bite_val(i) * 256
                    End If

                    If span_reale(0) >= 0 Then
                        .bite_val(i + 2) = Int(span_reale(0) / 256)
                        .bite_val(i + 3) = span_reale(0) - .bite_val(i + 2) * 256
                    Else
                        span_reale(0) = span_reale(0) + 65536
                        .bite_val(i + 2) = Int(span_reale(0) / 256)
                        .bite_val(i + 3) = span_reale(0) - .bite_val(i + 2) * 256
                    End If

                    If zero_fisico(0) >= 0 Then
                        .bite_val(i + 4) = Int(zero_fisico(0) / 256)
                        .bite_val(i + 5) = zero_fisico(0) - .bite_val(i + 4) * 256
                    Else
                        zero_fisico(0) = zero_fisico(0) + 65536
                        .bite_val(i + 4) = Int(zero_fisico(0) / 256)
                        .bite_val(i + 5) = zero_fisico(0) - .bite_val(i + 4) * 256
                    End If

                    ' A physical span of 4000 gives Int(15.625) = 15 as the high byte and 4000 −
                    ' 3840 = 160 as the low byte, which matches the read example.
                    If span_fisico(0) >= 0 Then
                        .bite_val(i + 6) = Int(span_fisico(0) / 256)
                        .bite_val(i + 7) = span_fisico(0) - .bite_val(i + 6) * 256
                    Else
                        span_fisico(0) = span_fisico(0) + 65536
                        .bite_val(i + 6) = Int(span_fisico(0) / 256)
                        .bite_val(i + 7) = span_fisico(0) - .bite_val(i + 6) * 256
                    End If

                End If

                If i = 2 Then

                    ' i is borrowed as byte base 8 for the second channel. It is reset to 2 at the
                    ' end, so the loop goes on to 3, which matches no branch, and then ends.
                    i = 8
                    ' With i = 8, bite_val(8..15) receive channel 1's four registers in the same
                    ' order as channel 0's.
                    If zero_reale(1) >= 0 Then
                        .bite_val(i) = Int(zero_reale(1) / 256)
                        .bite_val(i + 1) = zero_reale(1) - .bite_val(i) * 256
                    Else
                        zero_reale(1) = zero_reale(1) + 65536
                        .bite_val(i) = Int(zero_reale(1) / 256)
                        .bite_val(i + 1) = zero_reale(1) - .bite_val(i) * 256
                    End If

                    If span_reale(1) >= 0 Then
                        .bite_val(i + 2) = Int(span_reale(1) / 256)
                        .bite_val(i + 3) = span_reale(1) - .bite_val(i + 2) * 256
                    Else
                        span_reale(1) = span_reale(1) + 65536
                        .bite_val(i + 2) = Int(span_reale(1) / 256)
                        .bite_val(i + 3) = span_reale(1) - .bite_val(i + 2) * 256
                    End If

                    If zero_fisico(1) >= 0 Then
                        .bite_val(i + 4) = Int(zero_fisico(1) / 256)
                        .bite_val(i + 5) = zero_fisico(1) - .bite_val(i + 4) * 256
                    Else
                        zero_fisico(1) = zero_fisico(1) + 65536
                        .bite_val(i + 4) = Int(zero_fisico(1) / 256)
                        .bite_val(i + 5) = zero_fisico(1) - .bite_val(i + 4) * 256
                    End If

                    If span_fisico(1) >= 0 Then
                        .bite_val(i + 6) = Int(span_fisico(1) / 256)
                        .bite_val(i + 7) = span_fisico(1) - .bite_val(i + 6) * 256
                    Else
                        span_fisico(1) = span_fisico(1) + 65536
                        .bite_val(i + 6) = Int(span_fisico(1) / 256)
                        .bite_val(i + 7) = span_fisico(1) - .bite_val(i + 6) * 256
                    End If

                    i = 2
                End If

            Next

            ' The address is checked after the first frame's data is built but before anything is
            ' sent, so an out-of-range address stops every frame of this click.
            If .indirizzo_ter < 1 Or .indirizzo_ter > 247 Then
                ' Exit Sub appears in each language branch and again after them, so the handler
                ' ends even when neither flag is set.
                If (lingua_i) Then
                    MsgBox("Errore: indirizzo deve essere incluso tra 1 e 247", MsgBoxStyle.Exclamation)
                    Exit Sub
                ElseIf (lingua_e) Then
                    MsgBox("Error: address must be from 1 up to 247", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                Exit Sub
            End If

            If abilita_tcp = False Then
                If Form1.SerialPort1.IsOpen = False Then
                    If lingua_i Then
                        MsgBox("Porta Com non aperta", MsgBoxStyle.Information)
                    ElseIf lingua_e Then
                        MsgBox("Port not open", MsgBoxStyle.Information)
                    End If
                    ' As in read_par_Click, stop_misura is set when the serial port is found
                    ' closed.
                    stop_misura = True
                    Exit Sub
                End If
            End If

            ' Each frame is a separate write preceded by delay(500). A failure partway can leave
            ' earlier channel pairs already written to the device.
            delay(500)

            ' This sends the first frame, registers 38–45, which holds channels 0 and 1.
            crea_comando()
            If abilita_tcp = False Then
                seriale()
            Else
                invia_tcp(comando.vettore_crc)
                seriale()
            End If

            ' Two delay(500) calls separate consecutive sends: one after a send and one before the
            ' next, plus the time seriale takes.
            delay(500)

            ' Reset before building the frame at 46.
            inizializza()
            With comando
                .indirizzo_ter = Val(Device.true_add.Text)
                .funzion_ter = 16
                .start_hi_ter = 0
                ' Register 46 = 38 + 8, the pair for channels 2 and 3.
                .start_low_ter = 46
                .n_reg_hi_ter = 0
                .n_reg_low_ter = 8
                .byte_count_ter = 16


                ' The loop restarts at byte 0. Channel 2 fills bite_val(0..7) and channel 3 fills
                ' bite_val(8..15), replacing every data byte of the previous frame.
                For i = 0 To 3

                    If i = 0 Then
                        If zero_reale(2) >= 0 Then
                            .bite_val(i) = Int(zero_reale(2) / 256)
                            .bite_val(i + 1) = zero_reale(2) - .bite_val(i) * 256
                        Else
                            zero_reale(2) = zero_reale(2) + 65536
                            .bite_val(i) = Int(zero_reale(2) / 256)
                            .bite_val(i + 1) = zero_reale(2) - .bite_val(i) * 256
                        End If

                        If span_reale(2) >= 0 Then
                            .bite_val(i + 2) = Int(span_reale(2) / 256)
                            .bite_val(i + 3) = span_reale(2) - .bite_val(i + 2) * 256
                        Else
                            span_reale(2) = span_reale(2) + 65536
                            .bite_val(i + 2) = Int(span_reale(2) / 256)
                            .bite_val(i + 3) = span_reale(2) - .bite_val(i + 2) * 256
                        End If

                        If zero_fisico(2) >= 0 Then
                            .bite_val(i + 4) = Int(zero_fisico(2) / 256)
                            .bite_val(i + 5) = zero_fisico(2) - .bite_val(i + 4) * 256
                        Else
                            zero_fisico(2) = zero_fisico(2) + 65536
                            .bite_val(i + 4) = Int(zero_fisico(2) / 256)
                            .bite_val(i + 5) = zero_fisico(2) - .bite_val(i + 4) * 256
                        End If

                        If span_fisico(2) >= 0 Then
                            .bite_val(i + 6) = Int(span_fisico(2) / 256)
                            .bite_val(i + 7) = span_fisico(2) - .bite_val(i + 6) * 256
                        Else
                            span_fisico(2) = span_fisico(2) + 65536
                            .bite_val(i + 6) = Int(span_fisico(2) / 256)
                            .bite_val(i + 7) = span_fisico(2) - .bite_val(i + 6) * 256
                        End If

                    End If

                    If i = 2 Then

                        ' i is borrowed again as byte base 8 and set back to 2 at the end, as in
                        ' the first frame.
                        i = 8
                        If zero_reale(3) >= 0 Then
                            .bite_val(i) = Int(zero_reale(3) / 256)
                            .bite_val(i + 1) = zero_reale(3) - .bite_val(i) * 256
                        Else
                            zero_reale(3) = zero_reale(3) + 65536
                            .bite_val(i) = Int(zero_reale(3) / 256)
                            .bite_val(i + 1) = zero_reale(3) - .bite_val(i) * 256
                        End If

                        If span_reale(3) >= 0 Then
                            .bite_val(i + 2) = Int(span_reale(3) / 256)
                            .bite_val(i + 3) = span_reale(3) - .bite_val(i + 2) * 256
                        Else
                            span_reale(3) = span_reale(3) + 65536
                            .bite_val(i + 2) = Int(span_reale(3) / 256)
                            .bite_val(i + 3) = span_reale(3) - .bite_val(i + 2) * 256
                        End If

                        If zero_fisico(3) >= 0 Then
                            .bite_val(i + 4) = Int(zero_fisico(3) / 256)
                            .bite_val(i + 5) = zero_fisico(3) - .bite_val(i + 4) * 256
                        Else
                            zero_fisico(3) = zero_fisico(3) + 65536
                            .bite_val(i + 4) = Int(zero_fisico(3) / 256)
                            .bite_val(i + 5) = zero_fisico(3) - .bite_val(i + 4) * 256
                        End If

                        If span_fisico(3) >= 0 Then
                            .bite_val(i + 6) = Int(span_fisico(3) / 256)
                            .bite_val(i + 7) = span_fisico(3) - .bite_val(i + 6) * 256
                        Else
                            span_fisico(3) = span_fisico(3) + 65536
                            .bite_val(i + 6) = Int(span_fisico(3) / 256)
                            .bite_val(i + 7) = span_fisico(3) - .bite_val(i + 6) * 256
                        End If

                        i = 2
                    End If

                Next

                delay(500)

                ' This sends the second frame, registers 46–53. On four-channel modules it is the
                ' last send.
                crea_comando()
                If abilita_tcp = False Then
                    seriale()
                Else
                    invia_tcp(comando.vettore_crc)
                    seriale()
                End If

                ' The third and fourth frames are only sent to eight-channel modules, although
                ' channels 4–7 were still converted above.
                If dispositivo.n_analog_i = 8 Then

                    ' There is no inizializza before this frame. The header fields and all 16 data
                    ' bytes are set again below, so none of the frame at 46 is left in them.
                    .indirizzo_ter = Val(Device.true_add.Text)
                    ' Register 54 = 46 + 8 carries channels 4 and 5.
                    .funzion_ter = 16
                    .start_hi_ter = 0
                    .start_low_ter = 54
                    .n_reg_hi_ter = 0
                    .n_reg_low_ter = 8
                    .byte_count_ter = 16

                    ' Channel 4 fills bite_val(0..7) and channel 5 fills bite_val(8..15), with the
                    ' same register order inside each channel.
                    For i = 0 To 3

                        If i = 0 Then
                            If zero_reale(4) >= 0 Then
                                .bite_val(i) = Int(zero_reale(4) / 256)
                                .bite_val(i + 1) = zero_reale(4) - .bite_val(i) * 256
                            Else
                                zero_reale(4) = zero_reale(4) + 65536
                                .bite_val(i) = Int(zero_reale(4) / 256)
                                .bite_val(i + 1) = zero_reale(4) - .bite_val(i) * 256
                            End If

                            If span_reale(4) >= 0 Then
                                .bite_val(i + 2) = Int(span_reale(4) / 256)
                                .bite_val(i + 3) = span_reale(4) - .bite_val(i + 2) * 256
                            Else
                                span_reale(4) = span_reale(4) + 65536
                                .bite_val(i + 2) = Int(span_reale(4) / 256)
                                .bite_val(i + 3) = span_reale(4) - .bite_val(i + 2) * 256
                            End If

                            If zero_fisico(4) >= 0 Then
                                .bite_val(i + 4) = Int(zero_fisico(4) / 256)
                                .bite_val(i + 5) = zero_fisico(4) - .bite_val(i + 4) * 256
                            Else
                                zero_fisico(4) = zero_fisico(4) + 65536
                                .bite_val(i + 4) = Int(zero_fisico(4) / 256)
                                .bite_val(i + 5) = zero_fisico(4) - .bite_val(i + 4) * 256
                            End If

                            If span_fisico(4) >= 0 Then
                                .bite_val(i + 6) = Int(span_fisico(4) / 256)
                                .bite_val(i + 7) = span_fisico(4) - .bite_val(i + 6) * 256
                            Else
                                span_fisico(4) = span_fisico(4) + 65536
                                .bite_val(i + 6) = Int(span_fisico(4) / 256)
                                .bite_val(i + 7) = span_fisico(4) - .bite_val(i + 6) * 256
                            End If

                        End If

                        If i = 2 Then

                            i = 8
                            If zero_reale(5) >= 0 Then
                                .bite_val(i) = Int(zero_reale(5) / 256)
                                .bite_val(i + 1) = zero_reale(5) - .bite_val(i) * 256
                            Else
                                zero_reale(5) = zero_reale(5) + 65536
                                .bite_val(i) = Int(zero_reale(5) / 256)
                                .bite_val(i + 1) = zero_reale(5) - .bite_val(i) * 256
                            End If

                            If span_reale(5) >= 0 Then
                                .bite_val(i + 2) = Int(span_reale(5) / 256)
                                .bite_val(i + 3) = span_reale(5) - .bite_val(i + 2) * 256
                            Else
                                span_reale(5) = span_reale(5) + 65536
                                .bite_val(i + 2) = Int(span_reale(5) / 256)
                                .bite_val(i + 3) = span_reale(5) - .bite_val(i + 2) * 256
                            End If

                            If zero_fisico(5) >= 0 Then
                                .bite_val(i + 4) = Int(zero_fisico(5) / 256)
                                .bite_val(i + 5) = zero_fisico(5) - .bite_val(i + 4) * 256
                            Else
                                zero_fisico(5) = zero_fisico(5) + 65536
                                .bite_val(i + 4) = Int(zero_fisico(5) / 256)
                                .bite_val(i + 5) = zero_fisico(5) - .bite_val(i + 4) * 256
                            End If

                            If span_fisico(5) >= 0 Then
                                .bite_val(i + 6) = Int(span_fisico(5) / 256)
                                .bite_val(i + 7) = span_fisico(5) - .bite_val(i + 6) * 256
                            Else
                                span_fisico(5) = span_fisico(5) + 65536
                                .bite_val(i + 6) = Int(span_fisico(5) / 256)
                                .bite_val(i + 7) = span_fisico(5) - .bite_val(i + 6) * 256
                            End If

                            i = 2
                        End If

                    Next

                    delay(500)

                    ' This sends the third frame, registers 54–61.
                    crea_comando()
                    If abilita_tcp = False Then
                        seriale()
                    Else
                        invia_tcp(comando.vettore_crc)
                        seriale()
                    End If

                    delay(500)

                    ' Unlike the frame at 54, this frame is preceded by inizializza.
                    inizializza()
                    ' This nested With is on the same comando and changes only scope.
                    With comando
                        .indirizzo_ter = Val(Device.true_add.Text)
                        .funzion_ter = 16
                        .start_hi_ter = 0
                        ' Register 62 = 54 + 8 carries channels 6 and 7, whose last register is
                        ' 69. The scaling area therefore spans 38–69: 4 channel pairs × 8
                        ' registers = 32 registers.
                        .start_low_ter = 62
                        .n_reg_hi_ter = 0
                        .n_reg_low_ter = 8
                        .byte_count_ter = 16

                        For i = 0 To 3

                            If i = 0 Then
                                If zero_reale(6) >= 0 Then
                                    .bite_val(i) = Int(zero_reale(6) / 256)
                                    .bite_val(i + 1) = zero_reale(6) - .bite_val(i) * 256
                                Else
                                    zero_reale(6) = zero_reale(6) + 65536
                                    .bite_val(i) = Int(zero_reale(6) / 256)
                                    .bite_val(i + 1) = zero_reale(6) - .bite_val(i) * 256
                                End If

                                If span_reale(6) >= 0 Then
                                    .bite_val(i + 2) = Int(span_reale(6) / 256)
                                    .bite_val(i + 3) = span_reale(6) - .bite_val(i + 2) * 256
                                Else
                                    span_reale(6) = span_reale(6) + 65536
                                    .bite_val(i + 2) = Int(span_reale(6) / 256)
                                    .bite_val(i + 3) = span_reale(6) - .bite_val(i + 2) * 256
                                End If

                                If zero_fisico(6) >= 0 Then
                                    .bite_val(i + 4) = Int(zero_fisico(6) / 256)
                                    .bite_val(i + 5) = zero_fisico(6) - .bite_val(i + 4) * 256
                                Else
                                    zero_fisico(6) = zero_fisico(6) + 65536
                                    .bite_val(i + 4) = Int(zero_fisico(6) / 256)
                                    .bite_val(i + 5) = zero_fisico(6) - .bite_val(i + 4) * 256
                                End If

                                If span_fisico(6) >= 0 Then
                                    .bite_val(i + 6) = Int(span_fisico(6) / 256)
                                    .bite_val(i + 7) = span_fisico(6) - .bite_val(i + 6) * 256
                                Else
                                    span_fisico(6) = span_fisico(6) + 65536
                                    .bite_val(i + 6) = Int(span_fisico(6) / 256)
                                    .bite_val(i + 7) = span_fisico(6) - .bite_val(i + 6) * 256
                                End If

                            End If

                            If i = 2 Then

                                ' Channel 7 fills bite_val(8..15) as the second channel of the
                                ' last pair.
                                i = 8
                                If zero_reale(7) >= 0 Then
                                    .bite_val(i) = Int(zero_reale(7) / 256)
                                    .bite_val(i + 1) = zero_reale(7) - .bite_val(i) * 256
                                Else
                                    zero_reale(7) = zero_reale(7) + 65536
                                    .bite_val(i) = Int(zero_reale(7) / 256)
                                    .bite_val(i + 1) = zero_reale(7) - .bite_val(i) * 256
                                End If

                                If span_reale(7) >= 0 Then
                                    .bite_val(i + 2) = Int(span_reale(7) / 256)
                                    .bite_val(i + 3) = span_reale(7) - .bite_val(i + 2) * 256
                                Else
                                    span_reale(7) = span_reale(7) + 65536
                                    .bite_val(i + 2) = Int(span_reale(7) / 256)
                                    .bite_val(i + 3) = span_reale(7) - .bite_val(i + 2) * 256
                                End If

                                If zero_fisico(7) >= 0 Then
                                    .bite_val(i + 4) = Int(zero_fisico(7) / 256)
                                    .bite_val(i + 5) = zero_fisico(7) - .bite_val(i + 4) * 256
                                Else
                                    zero_fisico(7) = zero_fisico(7) + 65536
                                    .bite_val(i + 4) = Int(zero_fisico(7) / 256)
                                    .bite_val(i + 5) = zero_fisico(7) - .bite_val(i + 4) * 256
                                End If

                                If span_fisico(7) >= 0 Then
                                    .bite_val(i + 6) = Int(span_fisico(7) / 256)
                                    .bite_val(i + 7) = span_fisico(7) - .bite_val(i + 6) * 256
                                Else
                                    span_fisico(7) = span_fisico(7) + 65536
                                    .bite_val(i + 6) = Int(span_fisico(7) / 256)
                                    .bite_val(i + 7) = span_fisico(7) - .bite_val(i + 6) * 256
                                End If

                                i = 2
                            End If

                        Next

                        ' This is the last send of the click, and the handler returns afterwards
                        ' without reading anything back.
                        delay(500)
                        crea_comando()
                        If abilita_tcp = False Then
                            seriale()
                        Else
                            invia_tcp(comando.vettore_crc)
                            seriale()
                        End If

                    End With
                End If
            End With
        End With

    End Sub

    ''' <summary>
    ''' Copies channel 0's text unchanged to channels 1–7, including hidden boxes on four-channel
    ''' modules. Nothing is checked or sent until a Write button is used.
    ''' </summary>
    Private Sub same_offset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles same_offset.Click
        Dim str As String

        ' Offsets are in the unit of each channel's type, so the same text can mean different raw
        ' values. For example, 1.5 is written as 150 for a type 1 channel and as 15 for a type 3
        ' channel.
        str = Offset0.Text

        Offset1.Text = str
        Offset2.Text = str
        Offset3.Text = str
        Offset4.Text = str
        Offset5.Text = str
        Offset6.Text = str
        Offset7.Text = str

    End Sub

    ''' <summary>
    ''' Same copy for the real zero column. The other copy handlers below follow the same pattern.
    ''' </summary>
    Private Sub same_zer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles same_zer.Click

        Dim str As String

        ' On DAT3019 this button is hidden together with the Zero column, so this copy can only be
        ' used on other modules.
        str = Zero0.Text

        Zero1.Text = str
        Zero2.Text = str
        Zero3.Text = str
        Zero4.Text = str
        Zero5.Text = str
        Zero6.Text = str
        Zero7.Text = str

    End Sub

    Private Sub same_span_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles same_span.Click
        Dim str As String

        ' Spans are written without any type factor, so copied text gives the same register value
        ' on every channel.
        str = span0.Text

        span1.Text = str
        span2.Text = str
        span3.Text = str
        span4.Text = str
        span5.Text = str
        span6.Text = str
        span7.Text = str
    End Sub

    Private Sub samezerof_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles samezerof.Click
        Dim str As String

        ' This copies the physical zero column, the third register of each channel's block.
        str = fisico_zero0.Text

        fisico_zero1.Text = str
        fisico_zero2.Text = str
        fisico_zero3.Text = str
        fisico_zero4.Text = str
        fisico_zero5.Text = str
        fisico_zero6.Text = str
        fisico_zero7.Text = str
    End Sub

    Private Sub same_zero_span_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles same_zero_span.Click

        Dim str As String

        ' This copies fisico_span0, the physical span column, to channels 1–7.
        str = fisico_span0.Text

        fisico_span1.Text = str
        fisico_span2.Text = str
        fisico_span3.Text = str
        fisico_span4.Text = str
        fisico_span5.Text = str
        fisico_span6.Text = str
        fisico_span7.Text = str

    End Sub

    ''' <summary>
    ''' Close does not end this handler, so Device.Enc0 is checked after the form closes.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
        ' As with WinForms CheckBox and RadioButton, setting Checked to True raises CheckedChanged
        ' only when the control was not already checked.
        Device.Enc0.Checked = True
    End Sub
End Class
End Namespace
