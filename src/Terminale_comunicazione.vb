' Builds a single Modbus request from the terminal form's fields, sends it, and shows parts of the
' reply. send_term_Click reads the address, function, start and count fields and splits each
' number into high and low bytes. It writes them, with up to 32 data bytes, into the shared
' comando structure, then calls crea_comando and sends the frame over serial or TCP.
' start_comm_Click calls send_term_Click repeatedly until the shared stop_misura flag is set. The
' combo, coil buttons and coil-count handlers only reshape the form: they relabel fields, show or
' hide panels, and enable the coil checkboxes.
Imports System.Math
Namespace Modbus
Public Class terminale_comunicazione
    ''' <summary>
    ''' Runs in a fixed order: map the combo index to a function code, split the numbers into bytes,
    ''' validate, build, send, then decode coil replies. Any validation failure shows a message in
    ''' Italian or English and returns before crea_comando, so nothing is sent. The problema flag is
    ''' cleared here and set only when the TCP exchange throws.
    ''' </summary>
    Private Sub send_term_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles send_term.Click
        ' The four raw byte boxes are enabled here and disabled again once they have been filled
        ' from the computed values.
        st_h.Enabled = True
        st_l.Enabled = True
        nreg_l.Enabled = True
        n_reg_h.Enabled = True

        problema = False

        ' regs holds the count or value that gets split into high and low bytes.
        Dim regs As Single = 0
        ' Quantity of registers to write for function 23, kept apart from regs, which holds that
        ' function's read quantity.
        Dim valore_w23 As Single = 0

        '''' tutti numari come SNGL
        With comando
            ' Bit pattern taken from a coil read reply, decoded further down into CheckBox1 to
            ' CheckBox16.
            Dim stato_coil As Single
            ' Bit pattern built from the ticked checkboxes for function 15. It stays 0 for every
            ' other function.
            Dim valore_coil As Single
            .byte_count_ter = 0

            inizializza()

            ' Val returns 0 for empty or non-numeric text, so a blank address fails the 1 to 247
            ' check below.
            .indirizzo_ter = Val(addr.Text)

            ' Combo index 0 is the prompt. Indices 1 to 6 equal function codes 01 to 06, and 7, 8
            ' and 9 are mapped to codes 15, 16 and 23 by the offsets below.
            Select Case Sel_funz_combo.SelectedIndex
                Case 3, 4, 5, 6
                    comando.funzion_ter = Sel_funz_combo.SelectedIndex
                    ' Splits the start address into bytes. For example, a start of 300 gives high
                    ' 1 (Int(300/256)) and low 300 - 256 = 44.
                    .start_hi_ter = Int(Val(start_r.Text) / 256)
                    .start_low_ter = Val(start_r.Text) - .start_hi_ter * 256
                    regs = Val(numero_r.Text)
                    ' Reads and single writes carry no data bytes, so the counter is forced to 0.
                    ' The later check that requires a zero counter for codes 1 to 6 depends on
                    ' this.
                    cnt.Text = "0"
                Case 1, 2
                    comando.funzion_ter = Sel_funz_combo.SelectedIndex
                    .start_hi_ter = Int(Val(start_r.Text) / 256)
                    .start_low_ter = Val(start_r.Text) - .start_hi_ter * 256
                    regs = Val(numero_r.Text)
                    cnt.Text = "0"
                    ' Coil reads are limited to 16 because the reply is decoded into only 16
                    ' checkboxes, from at most two bytes.
                    If regs = 0 Or regs > 16 Then
                        If lingua_i Then
                            MsgBox("Il numero di coil deve essere compreso tra 1 e 16")
                        Else
                            MsgBox("the number of coil must be included between 1 and 16")
                        End If
                        Exit Sub
                    End If
                Case 7
                    numero_r.Enabled = True
                    comando.funzion_ter = Sel_funz_combo.SelectedIndex + 8
                    .start_hi_ter = Int(Val(start_r.Text) / 256)
                    .start_low_ter = Val(start_r.Text) - .start_hi_ter * 256
                    ' Each ticked checkbox adds its bit weight, 2 to the power of (n-1). For
                    ' example, ticks on boxes 1, 3 and 9 give 1 + 4 + 256 = 261. Boxes beyond the
                    ' coil count are unticked and disabled by numero_c_TextChanged, so they add
                    ' nothing.
                    If CheckBox1.Checked = True Then
                        valore_coil = valore_coil + 1
                    End If
                    If CheckBox2.Checked = True Then
                        valore_coil = valore_coil + 2
                    End If
                    If CheckBox3.Checked = True Then
                        valore_coil = valore_coil + 4
                    End If
                    If CheckBox4.Checked = True Then
                        valore_coil = valore_coil + 8
                    End If
                    If CheckBox5.Checked = True Then
                        valore_coil = valore_coil + 16
                    End If
                    If CheckBox6.Checked = True Then
                        valore_coil = valore_coil + 32
                    End If
                    If CheckBox7.Checked = True Then
                        valore_coil = valore_coil + 64
                    End If
                    If CheckBox8.Checked = True Then
                        valore_coil = valore_coil + 128
                    End If
                    If CheckBox9.Checked = True Then
                        valore_coil = valore_coil + 256
                    End If
                    If CheckBox10.Checked = True Then
                        valore_coil = valore_coil + 512
                    End If
                    If CheckBox11.Checked = True Then
                        valore_coil = valore_coil + 1024
                    End If
                    If CheckBox12.Checked = True Then
                        valore_coil = valore_coil + 2048
                    End If
                    If CheckBox13.Checked = True Then
                        valore_coil = valore_coil + 4096
                    End If
                    If CheckBox14.Checked = True Then
                        valore_coil = valore_coil + 8192
                    End If
                    If CheckBox15.Checked = True Then
                        valore_coil = valore_coil + 16384
                    End If
                    If CheckBox16.Checked = True Then
                        valore_coil = valore_coil + 32768
                    End If
                    ' For function 15, regs carries the coil bit pattern and not a quantity. The
                    ' quantity is read from numero_c further down.
                    regs = valore_coil
                    numero_r.Text = valore_coil.ToString()
                Case 8
                    comando.funzion_ter = Sel_funz_combo.SelectedIndex + 8
                    .start_hi_ter = Int(Val(start_r.Text) / 256)
                    .start_low_ter = Val(start_r.Text) - .start_hi_ter * 256
                    regs = Val(numero_r.Text)
                Case 9
                    ' Function 23 needs two address and quantity pairs: read start and count from
                    ' start_r and numero_r, and write start and count from the _w23 fields.
                    comando.funzion_ter = Sel_funz_combo.SelectedIndex + 14
                    comando.start_hi_ter = Int(Val(start_r.Text) / 256)
                    comando.start_low_ter = Val(start_r.Text) - .start_hi_ter * 256
                    regs = Val(numero_r.Text)
                    comando.start_hi_ter_w23 = Int(Val(start_r_w23.Text) / 256)
                    comando.start_low_ter_w23 = Val(start_r_w23.Text) - .start_hi_ter_w23 * 256
                    valore_w23 = Val(numero_r_w23.Text)
            End Select
            ' A value above 65535 does not fit in two bytes, so the request is rejected.
            If regs > 65535 Then
                If lingua_i Then
                    MsgBox("Errore: il valore inserito deve essere minore di 65535", vbExclamation)
                ElseIf lingua_e Then
                    MsgBox("Error: the value must be lower than 65535", vbExclamation)
                End If
            Else
                Select Case Sel_funz_combo.SelectedIndex
                    Case 6
                        ' Only function 06 (write single register) accepts a negative value. It is
                        ' turned into its 16-bit two's complement: -1 becomes 65536 - 1 = 65535,
                        ' giving high 255 and low 255, and -2 gives 65534, which is 255 and 254.
                        If (regs) >= 0 Then
                            n_reg_h.Text = Int(regs / 256)
                            nreg_l.Text = regs - Val(n_reg_h.Text) * 256
                        Else
                            regs = 2 ^ 16 - (-regs)
                            n_reg_h.Text = Int(regs / 256)
                            nreg_l.Text = regs - Val(n_reg_h.Text) * 256
                        End If
                    Case Else
                        If (regs) >= 0 Then
                            ' Splits regs into the high and low boxes. For example, 1000 gives
                            ' high 3 and low 1000 - 768 = 232.
                            n_reg_h.Text = Int(regs / 256)
                            nreg_l.Text = regs - Val(n_reg_h.Text) * 256
                        Else
                            If lingua_i Then
                                MsgBox("Errore: il valore inserito deve essere maggiore di 0", vbExclamation)
                            ElseIf lingua_e Then
                                MsgBox("Error: the value must be higher than 0", vbExclamation)
                            End If
                            Exit Sub
                        End If
                End Select


                st_h.Enabled = False
                st_l.Enabled = False
                nreg_l.Enabled = False
                n_reg_h.Enabled = False
                ' Branches on the protocol code, not on the combo index, because the same bytes
                ' are placed differently per function.
                Select Case comando.funzion_ter
                    Case 5
                        ' Function 05 puts the bytes in the opposite order. B_coil_on stores 255,
                        ' which splits to high 0 and low 255, and is sent as 255 then 0.
                        ' B_coil_off's 0 is sent as 0 and 0.
                        .n_reg_hi_ter = Val(nreg_l.Text)
                        .n_reg_low_ter = Val(n_reg_h.Text)
                    Case 15
                        ' For function 15, the quantity field holds the number of coils typed in
                        ' numero_c, not the bit pattern. For example, 10 coils give high 0 and low
                        ' 10.
                        comando.n_reg_hi_ter = Int(Val(numero_c.Text) / 256).ToString()
                        comando.n_reg_low_ter = (Val(numero_c.Text) - .n_reg_hi_ter * 256).ToString()
                    Case Else
                        .n_reg_low_ter = Val(nreg_l.Text)
                        .n_reg_hi_ter = Val(n_reg_h.Text)
                End Select

                If comando.funzion_ter = 15 Then
                    numero_r.Enabled = False
                    ' More than 8 coils need two data bytes. For example, 10 coils with pattern
                    ' 517 give byte count 2, bite1 = Int(517/256) = 2 and bite0 = 517 - 512 = 5.
                    ' Eight or fewer coils use one byte, bite0 = pattern.
                    If Val(numero_c.Text) > 8 Then
                        cnt.Text = "2"
                        bite1.Text = Int(valore_coil / 256).ToString()
                        bite0.Text = (valore_coil - (Val(bite1.Text) * 256)).ToString()
                    Else
                        cnt.Text = "1"
                        bite1.Text = "0"
                        bite0.Text = valore_coil.ToString()
                    End If
                End If

                If comando.funzion_ter = 23 Then
                    ' Splits the write quantity for function 23 the same way as the other pairs.
                    ' For example, 260 gives 1 and 4.
                    .n_reg_hi_ter_w23 = Int(valore_w23 / 256)
                    .n_reg_low_ter_w23 = valore_w23 - (.n_reg_hi_ter_w23 * 256)
                End If

                ' The byte count comes from the cnt box. It is 0 for codes 1 to 6 and 1 or 2 for
                ' code 15, and for codes 16 and 23 it is whatever the user typed, as Label46
                ' instructs.
                .byte_count_ter = Val(cnt.Text)
                ' All 32 data-byte boxes are copied whatever the byte count. Empty boxes become 0
                ' through Val.
                .bite_val(0) = Val(bite0.Text)
                .bite_val(1) = Val(bite1.Text)
                .bite_val(2) = Val(bite2.Text)
                .bite_val(3) = Val(bite3.Text)
                .bite_val(4) = Val(bite4.Text)
                .bite_val(5) = Val(bite5.Text)
                .bite_val(6) = Val(bite6.Text)
                .bite_val(7) = Val(bite7.Text)
                .bite_val(8) = Val(bite8.Text)
                .bite_val(9) = Val(bite9.Text)
                .bite_val(10) = Val(bite10.Text)
                .bite_val(11) = Val(bite11.Text)
                .bite_val(12) = Val(bite12.Text)
                .bite_val(13) = Val(bite13.Text)
                .bite_val(14) = Val(bite14.Text)
                .bite_val(15) = Val(bite15.Text)
                .bite_val(16) = Val(bite16.Text)
                .bite_val(17) = Val(bite17.Text)
                .bite_val(18) = Val(bite18.Text)
                .bite_val(19) = Val(bite19.Text)
                .bite_val(20) = Val(bite20.Text)
                .bite_val(21) = Val(bite21.Text)
                .bite_val(22) = Val(bite22.Text)
                .bite_val(23) = Val(bite23.Text)
                .bite_val(24) = Val(bite24.Text)
                .bite_val(25) = Val(bite25.Text)
                .bite_val(26) = Val(bite26.Text)
                .bite_val(27) = Val(bite27.Text)
                .bite_val(28) = Val(bite28.Text)
                .bite_val(29) = Val(bite29.Text)
                .bite_val(30) = Val(bite30.Text)
                .bite_val(31) = Val(bite31.Text)

                ' Checks run in this order, and only the first failing one shows a message:
                ' address range, a function chosen, then a zero counter for codes 1 to 6.
                If (.indirizzo_ter < 1 Or .indirizzo_ter > 247) Then
                    If lingua_i Then
                        MsgBox("Errore: indirizzo deve essere incluso tra 1 e 247", vbExclamation)
                    ElseIf lingua_e Then
                        MsgBox("Error: address must be from 1 up to 247", vbExclamation)
                    End If
                ElseIf (Sel_funz_combo.SelectedIndex = 0) Then
                    If lingua_i Then
                        MsgBox("Errore: selezionare una funzione modbus", vbExclamation)
                    ElseIf lingua_e Then
                        MsgBox("Error: select a modbus function", vbExclamation)
                    End If
                ElseIf (comando.funzion_ter = 1 Or comando.funzion_ter = 2 Or comando.funzion_ter = 3 Or comando.funzion_ter = 4 Or comando.funzion_ter = 5 Or comando.funzion_ter = 6) And (comando.byte_count_ter <> 0) Then
                    If lingua_i Then
                        MsgBox("Errore: contatore deve essere 0 per il codice funzione " & comando.funzion_ter, vbExclamation)
                    ElseIf lingua_e Then
                        MsgBox("Error: counter must be 0 for the function code " & comando.funzion_ter, vbExclamation)
                    End If
                Else
                    ' In TCP mode the serial port state is not checked.
                    If abilita_tcp = False Then
                        If Form1.SerialPort1.IsOpen = False Then
                            If lingua_i Then
                                MsgBox("Porta Com non aperta", MsgBoxStyle.Information)
                            ElseIf lingua_e Then
                                MsgBox("Port not open", MsgBoxStyle.Information)
                            End If
                            ' Setting stop_misura also ends the repeat loop in start_comm_Click
                            ' after this call returns.
                            stop_misura = True
                            Exit Sub
                        End If
                    End If


                    ' The check values shown below are read from comando after crea_comando has
                    ' run, so this call must come first.
                    crea_comando()

                    ' All three check-value boxes are cleared, then only the one matching the
                    ' framing is filled: two CRC bytes in decimal for RTU, otherwise the LRC as
                    ' two hex digits.
                    crc1_value.Text = ""
                    crc2_value.Text = ""
                    lrc_value.Text = ""
                    If (comando.rtu = True) Then
                        crc1_value.Text = .crc1.ToString()
                        crc2_value.Text = .crc2.ToString()
                    Else
                        lrc_value.Text = dectohex(.lrc, 2)
                    End If
                    If abilita_tcp = False Then
                        seriale()
                    Else
                        ' Any exception from the TCP send or from seriale sets problema, which
                        ' skips the coil decoding below. The checkboxes are therefore not rebuilt
                        ' after a failed exchange.
                        Try
                            invia_tcp(comando.vettore_crc)
                            seriale()

                        Catch y As Exception
                            problema = True
                        End Try


                    End If

                    ' Only codes 01 and 02 (combo indices 1 and 2) have their reply shown as
                    ' checkboxes. Other functions leave the checkboxes untouched.
                    If ((Sel_funz_combo.SelectedIndex = 1 Or Sel_funz_combo.SelectedIndex = 2) And problema = False) Then
                        If regs <= 8 Then
                            ' Up to 8 coils fit in one reply byte, read from element 3 of
                            ' dati_ricevuti with the first coil in the lowest bit. And applied to
                            ' the Single converts it to an integer before masking.
                            stato_coil = Val(dati_ricevuti(3))
                            If (stato_coil And 1) = 1 Then
                                CheckBox1.Checked = True
                            Else : CheckBox1.Checked = False
                            End If
                            If (stato_coil And 2) = 2 Then
                                CheckBox2.Checked = True
                            Else : CheckBox2.Checked = False
                            End If
                            If (stato_coil And 4) = 4 Then
                                CheckBox3.Checked = True
                            Else : CheckBox3.Checked = False
                            End If
                            If (stato_coil And 8) = 8 Then
                                CheckBox4.Checked = True
                            Else : CheckBox4.Checked = False
                            End If
                            If (stato_coil And 16) = 16 Then
                                CheckBox5.Checked = True
                            Else : CheckBox5.Checked = False
                            End If

                            If (stato_coil And 32) = 32 Then
                                CheckBox6.Checked = True
                            Else : CheckBox6.Checked = False
                            End If

                            If (stato_coil And 64) = 64 Then
                                CheckBox7.Checked = True
                            Else : CheckBox7.Checked = False
                            End If
                            If (stato_coil And 128) = 128 Then
                                CheckBox8.Checked = True
                            Else : CheckBox8.Checked = False
                            End If

                            ' Coils 9 to 16 were not requested, so their boxes are cleared and do
                            ' not keep a previous result.
                            CheckBox9.Checked = False
                            CheckBox10.Checked = False
                            CheckBox11.Checked = False
                            CheckBox12.Checked = False
                            CheckBox13.Checked = False
                            CheckBox14.Checked = False
                            CheckBox15.Checked = False
                            CheckBox16.Checked = False
                        End If
                        If regs > 8 And regs <= 16 Then
                            ' Nine to 16 coils span two bytes, element 3 low and element 4 high.
                            ' For example, bytes 5 and 1 give 1*256 + 5 = 261, which ticks boxes
                            ' 1, 3 and 9.
                            stato_coil = Val(dati_ricevuti(4)) * 256 + Val(dati_ricevuti(3))
                            If (stato_coil And 1) = 1 Then
                                CheckBox1.Checked = True
                            Else : CheckBox1.Checked = False
                            End If
                            If (stato_coil And 2) = 2 Then
                                CheckBox2.Checked = True
                            Else : CheckBox2.Checked = False
                            End If
                            If (stato_coil And 4) = 4 Then
                                CheckBox3.Checked = True
                            Else : CheckBox3.Checked = False
                            End If
                            If (stato_coil And 8) = 8 Then
                                CheckBox4.Checked = True
                            Else : CheckBox4.Checked = False
                            End If
                            If (stato_coil And 16) = 16 Then
                                CheckBox5.Checked = True
                            Else : CheckBox5.Checked = False
                            End If
                            If (stato_coil And 32) = 32 Then
                                CheckBox6.Checked = True
                            Else : CheckBox6.Checked = False
                            End If
                            If (stato_coil And 64) = 64 Then
                                CheckBox7.Checked = True
                            Else : CheckBox7.Checked = False
                            End If
                            If (stato_coil And 128) = 128 Then
                                CheckBox8.Checked = True
                            Else : CheckBox8.Checked = False
                            End If
                            If (stato_coil And 256) = 256 Then
                                CheckBox9.Checked = True
                            Else : CheckBox9.Checked = False
                            End If
                            If (stato_coil And 512) = 512 Then
                                CheckBox10.Checked = True
                            Else : CheckBox10.Checked = False
                            End If
                            If (stato_coil And 1024) = 1024 Then
                                CheckBox11.Checked = True
                            Else : CheckBox11.Checked = False
                            End If
                            If (stato_coil And 2048) = 2048 Then
                                CheckBox12.Checked = True
                            Else : CheckBox12.Checked = False
                            End If
                            If (stato_coil And 4096) = 4096 Then
                                CheckBox13.Checked = True
                            Else : CheckBox13.Checked = False
                            End If
                            If (stato_coil And 8192) = 8192 Then
                                CheckBox14.Checked = True
                            Else : CheckBox14.Checked = False
                            End If
                            If (stato_coil And 16384) = 16384 Then
                                CheckBox15.Checked = True
                            Else : CheckBox15.Checked = False
                            End If
                            If (stato_coil And 32768) = 32768 Then
                                CheckBox16.Checked = True
                            Else : CheckBox16.Checked = False
                            End If
                        End If
                        ' Each label under a checkbox shows the coil address it stands for, start
                        ' + offset, and is blanked past the requested count. For example, start 10
                        ' with 3 coils shows 10, 11 and 12.
                        If regs >= 1 Then
                            Label49.Text = Val(start_r.Text).ToString()
                        Else
                            Label49.Text = ""
                        End If
                        If regs >= 2 Then
                            Label50.Text = (Val(start_r.Text) + 1).ToString()
                        Else
                            Label50.Text = ""
                        End If
                        If regs >= 3 Then
                            Label51.Text = (Val(start_r.Text) + 2).ToString()
                        Else
                            Label51.Text = ""
                        End If

                        If regs >= 4 Then
                            Label52.Text = (Val(start_r.Text) + 3).ToString()
                        Else
                            Label52.Text = ""
                        End If


                        If regs >= 5 Then
                            Label53.Text = (Val(start_r.Text) + 4).ToString()
                        Else
                            Label53.Text = ""
                        End If

                        If regs >= 6 Then
                            Label54.Text = (Val(start_r.Text) + 5).ToString()
                        Else
                            Label54.Text = ""
                        End If
                        If regs >= 7 Then
                            Label55.Text = (Val(start_r.Text) + 6).ToString()
                        Else
                            Label55.Text = ""
                        End If
                        If regs >= 8 Then
                            Label56.Text = (Val(start_r.Text) + 7).ToString()
                        Else
                            Label56.Text = ""
                        End If

                        If regs >= 9 Then
                            Label57.Text = (Val(start_r.Text) + 8).ToString()
                        Else
                            Label57.Text = ""
                        End If
                        If regs >= 10 Then
                            Label58.Text = (Val(start_r.Text) + 9).ToString()
                        Else
                            Label58.Text = ""
                        End If
                        If regs >= 11 Then
                            Label59.Text = (Val(start_r.Text) + 10).ToString()
                        Else
                            Label59.Text = ""
                        End If

                        If regs >= 12 Then
                            Label60.Text = (Val(start_r.Text) + 11).ToString()
                        Else
                            Label60.Text = ""
                        End If


                        If regs >= 13 Then
                            Label61.Text = (Val(start_r.Text) + 12).ToString()
                        Else
                            Label61.Text = ""
                        End If

                        If regs >= 14 Then
                            Label62.Text = (Val(start_r.Text) + 13).ToString()
                        Else
                            Label62.Text = ""
                        End If

                        If regs >= 15 Then
                            Label63.Text = (Val(start_r.Text) + 14).ToString()
                        Else
                            Label63.Text = ""
                        End If


                        If regs >= 16 Then
                            Label64.Text = (Val(start_r.Text) + 15).ToString()
                        Else
                            Label64.Text = ""
                        End If

                    End If
                End If
            End If

        End With
    End Sub

    ''' <summary>
    ''' Toggles a continuous polling mode. While it runs, send_term_Click is called again and again
    ''' with Application.DoEvents in between, so the form, including this button, stays responsive.
    ''' A second click re-enters this handler from inside the loop's DoEvents, takes the Stop branch
    ''' and sets stop_misura, and the outer loop then ends.
    ''' </summary>
    Private Sub start_comm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles start_comm.Click
        ' Any runtime error during the run jumps to errore, which shows it and ends the run.
        On Error GoTo errore
        ' Clears problema and sets the terminale_send and device_send flags shared with the rest
        ' of the program before any sending starts.
        problema = False
        device_send = False
        terminale_send = True
        ' If polling already ended on its own, for example because send_term_Click found the port
        ' closed, the button may still read "Stop". Resetting it to "Start" here makes this click
        ' start a new run instead of only stopping.
        If stop_misura = True Then
            send_term.Enabled = True
            start_comm.Text = "Start"
        End If
        If abilita_tcp = False Then
            ' Without an open serial port in serial mode nothing can be sent, so the run is
            ' refused and stop_misura is set.
            If Form1.SerialPort1.IsOpen = False Then
                If lingua_i Then
                    MsgBox("Porta Com non aperta", MsgBoxStyle.Information)
                ElseIf lingua_e Then
                    MsgBox("Port not open", MsgBoxStyle.Information)
                End If
                stop_misura = True
                Exit Sub
            End If
        End If

        send_term.Enabled = False
        ' The button text is the only record of the mode. "Start" locks the main menu and begins
        ' polling, and "Stop" sets stop_misura, unlocks the menu and restores the single-send
        ' button.
        If start_comm.Text = "Start" Then
            stop_misura = False
            Form1.MenuStrip1.Enabled = False
            Form1.Chiudi_com.Enabled = True
            start_comm.Text = "Stop"
            send_term.Enabled = False
        ElseIf start_comm.Text = "Stop" Then
            stop_misura = True
            Form1.Chiudi_com.Enabled = True
            Form1.MenuStrip1.Enabled = True
            start_comm.Text = "Start"
            send_term.Enabled = True
        End If
        If problema = True Then Exit Sub


        ' Keeps sending until stop_misura is set, either by the Stop click or by a closed port
        ' inside send_term_Click. In the re-entered Stop call, stop_misura is already true, so
        ' this loop does not run there.
        Do While (stop_misura = False)
            Application.DoEvents()
            send_term_Click(Me, EventArgs.Empty)
        Loop
        Exit Sub
' Restores the same idle state as a Stop click, so the form is usable again after the error
' message.
errore:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        stop_misura = True
        Form1.MenuStrip1.Enabled = True
        start_comm.Text = "Start"
        send_term.Enabled = True
    End Sub

    ''' <summary>
    ''' Applies the Italian or English texts chosen by the shared language flags, fills the function
    ''' list, and hides the raw byte fields and panels until a function is chosen.
    ''' </summary>
    Private Sub terminale_comunicazione_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If lingua_i Then
            Me.Text = "Terminale Modbus"
            Label1.Text = "Indirizzo"
            Label2.Text = "Funzione"
            Label7.Text = "Contatore Byte"
            send_term.Text = "Invia"
            ' The prompt item added in either language branch sits at index 0. This makes the
            ' indices of the function entries below line up with the mapping in send_term_Click.
            Sel_funz_combo.Items.Add("Selezionare funzione:")
            Label46.Text = "Indicare in contatore byte il valore del numero di byte da scrivere; 2 bytes (H & L) scrivono un registro da 16 bit"
        ElseIf lingua_e Then
            Me.Text = "Modbus Terminal"
            Label1.Text = "Address"
            Label2.Text = "Function"
            Label7.Text = "Byte Counter"
            send_term.Text = "Send"
            Sel_funz_combo.Items.Add("Select function:")
            Label46.Text = "Write in Counter the value of the number of bytes to write; 2 bytes (H & L) write a register of 16 bit"
        End If
        Sel_funz_combo.Items.Add("01 - Read coil status")
        Sel_funz_combo.Items.Add("02 - Read input status")
        Sel_funz_combo.Items.Add("03 - Read holding registers")
        Sel_funz_combo.Items.Add("04 - Read input register")
        Sel_funz_combo.Items.Add("05 - Write single coil")
        Sel_funz_combo.Items.Add("06 - Write single register")
        Sel_funz_combo.Items.Add("15 - Write multiple coil")
        Sel_funz_combo.Items.Add("16 - Write multiple registers")
        Sel_funz_combo.Items.Add("23 - Read/Write 4X registers")

        ' Selecting index 0 leaves the prompt showing, and send_term_Click refuses to send until a
        ' real function is picked.
        Sel_funz_combo.SelectedIndex = 0
        addr.Text = "1"
        ' The computed high and low boxes and the coil panels start hidden. SelectedIndexChanged
        ' shows the ones the chosen function uses.
        Panel_multi.Visible = False
        st_h.Visible = False
        st_l.Visible = False
        nreg_l.Visible = False
        n_reg_h.Visible = False
        Label3.Visible = False
        Label4.Visible = False
        Label5.Visible = False
        Label6.Visible = False
        Label47.Visible = False
        TableLayoutPanel1.Visible = False
        Label48.Visible = False
        TableLayoutPanel2.Visible = False

    End Sub

    ''' <summary>
    ''' Adapts the form to the chosen function: it sets the labels for start and count and the
    ''' addressing hint, and shows the second address pair only for function 23. It also decides
    ''' which of the coil button panel, the coil checkbox grid and the multi-byte panel are visible
    ''' and editable.
    ''' </summary>
    Private Sub Sel_funz_combo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sel_funz_combo.SelectedIndexChanged

        Select Case Sel_funz_combo.SelectedIndex
            ' Coil reads show the checkbox grid as a read-only result display, which
            ' send_term_Click fills from the reply.
            Case 1, 2
                Label43.Text = "Start coil"
                If lingua_i Then
                    Label48.Text = "Stato coil" & vbCrLf & "tick => bit = 1"
                    Label44.Text = "N°Coil"
                    Label45.Text = "Indirizzo: 10002->1 o 00002->1"
                Else
                    Label48.Text = "Coil status" & vbCrLf & "tick => bit = 1"
                    Label44.Text = "N°Coil"
                    Label45.Text = "Addressing: 10002->1 or 00002->1"
                End If
                Label45.Visible = True
                Label66.Visible = False
                Label67.Visible = False
                start_r_w23.Visible = False
                numero_r_w23.Visible = False
            Case 3, 4, 5, 6
                Panel_multi.Visible = False
                ' Index 5 is write single coil, so it keeps coil wording. The other register
                ' functions use register wording.
                If Not Sel_funz_combo.SelectedIndex = 5 Then
                    Label44.Text = "N°Reg"
                    Label43.Text = "Start reg"
                    If lingua_i Then
                        Label45.Text = "Indirizzo: 40002->1 o 30002->1"
                    Else
                        Label45.Text = "Addressing: 40002->1 or 30002->1"
                    End If
                Else : Label43.Text = "Start coil"
                    If lingua_i Then
                        Label45.Text = "Indirizzo: 10002->1 o 00002->1"
                    Else
                        Label45.Text = "Addressing: 10002->1 or 00002->1"
                    End If
                End If
                ' For single writes (indices 5 and 6), the count field carries the value to write,
                ' so its label changes to Value.
                If (Sel_funz_combo.SelectedIndex = 5) Or (Sel_funz_combo.SelectedIndex = 6) Then
                    If lingua_i Then
                        Label44.Text = "Valore"
                    Else
                        Label44.Text = "Value"
                    End If
                End If
                Label45.Visible = True
                Label66.Visible = False
                Label67.Visible = False
                start_r_w23.Visible = False
                numero_r_w23.Visible = False

            Case 7
                Label43.Text = "Start coil"
                If lingua_i Then
                    Label48.Text = "Stato coil"
                    Label44.Text = "Val Coil"
                    Label45.Text = "Indirizzo: 10002->1 o 00002->1"
                Else
                    Label48.Text = "Coil status"
                    Label44.Text = "Coil val"
                    Label45.Text = "Addressing: 10002->1 or 00002->1"
                End If
                Label45.Visible = True
                Label66.Visible = False
                Label67.Visible = False
                start_r_w23.Visible = False
                numero_r_w23.Visible = False

            Case 8
                Label43.Text = "Start reg"
                Label44.Text = "N°Reg"
                If lingua_i Then
                    Label45.Text = "Indirizzo: 40002->1 o 30002->1"
                Else
                    Label45.Text = "Addressing: 40002->1 or 30002->1"
                End If
                Label45.Visible = True
                Label66.Visible = False
                Label67.Visible = False
                start_r_w23.Visible = False
                numero_r_w23.Visible = False

            Case 9
                Label43.Text = "Read Start reg"
                Label44.Text = "Read N°Reg"
                If lingua_i Then
                    Label45.Text = "Indirizzo: 40002->1"
                Else
                    Label45.Text = "Addressing: 40002->1"
                End If
                Label45.Visible = True
                Label67.Text = "Write Start reg"
                Label66.Text = "Write N°Reg"
                Label66.Visible = True
                Label67.Visible = True
                start_r_w23.Visible = True
                numero_r_w23.Visible = True
        End Select

        ' For write single coil, the typed count field is disabled and the coil on/off panel is
        ' shown, so the value can only be set through B_coil_on and B_coil_off.
        If Sel_funz_combo.SelectedIndex = 5 Then
            Label47.Visible = True
            TableLayoutPanel1.Visible = True
            numero_r.Enabled = False
            If lingua_i Then
                Label47.Text = "Stato coil"
            Else
                Label47.Text = "Coil status"
            End If
        Else
            Label47.Visible = False
            TableLayoutPanel1.Visible = False
            numero_r.Enabled = True
        End If


        ' Indices 1, 2 and 7 use the 16-checkbox grid. All boxes start disabled: for reads they
        ' are only display, and for function 15 numero_c_TextChanged enables the needed ones.
        If Sel_funz_combo.SelectedIndex = 7 Or Sel_funz_combo.SelectedIndex = 1 Or Sel_funz_combo.SelectedIndex = 2 Then
            Label48.Visible = True
            TableLayoutPanel2.Visible = True
            If Sel_funz_combo.SelectedIndex = 7 Then
                Label65.Visible = True
            Else
                Label65.Visible = False
            End If
            If Sel_funz_combo.SelectedIndex = 7 Then
                numero_c.Visible = True
            Else
                numero_c.Visible = False
            End If
            ' Resetting the coil count to 0 raises numero_c_TextChanged when the text actually
            ' changes, which clears and disables the boxes for function 15.
            numero_c.Text = "0"
            CheckBox1.Enabled = False
            CheckBox2.Enabled = False
            CheckBox3.Enabled = False
            CheckBox4.Enabled = False
            CheckBox5.Enabled = False
            CheckBox6.Enabled = False
            CheckBox7.Enabled = False
            CheckBox8.Enabled = False
            CheckBox9.Enabled = False
            CheckBox10.Enabled = False
            CheckBox11.Enabled = False
            CheckBox12.Enabled = False
            CheckBox13.Enabled = False
            CheckBox14.Enabled = False
            CheckBox15.Enabled = False
            CheckBox16.Enabled = False
            ' For function 15, send_term_Click computes the count field from the ticked boxes, so
            ' direct typing is blocked.
            If (Sel_funz_combo.SelectedIndex = 7) Then
                numero_r.Enabled = False
            End If
        Else
            Label48.Visible = False
            TableLayoutPanel2.Visible = False
            Label65.Visible = False
            numero_c.Visible = False
        End If

        ' Functions 16 and 23 (indices 8 and 9) show the panel used to enter data bytes and the
        ' byte counter.
        If Sel_funz_combo.SelectedIndex = 8 Or Sel_funz_combo.SelectedIndex = 9 Then
            Panel_multi.Visible = True
        Else
            Panel_multi.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Chooses ON for write single coil. The stored 255 is sent as 255 then 0 through the swapped
    ''' byte order in send_term_Click. The field is left disabled, so the value can only change
    ''' through this button and B_coil_off.
    ''' </summary>
    Private Sub B_coil_on_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_coil_on.Click
        numero_r.Enabled = True
        numero_r.Text = "255"
        numero_r.Enabled = False
        ' The coloured button shows which of the two states is currently stored.
        B_coil_on.BackColor = Color.LawnGreen
        B_coil_off.BackColor = Color.LightGray

    End Sub

    ''' <summary>
    ''' Chooses OFF for write single coil. The stored 0 is sent as two zero bytes.
    ''' </summary>
    Private Sub B_coil_off_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_coil_off.Click
        numero_r.Enabled = True
        numero_r.Text = "0"
        numero_r.Enabled = False
        B_coil_on.BackColor = Color.LightGray
        B_coil_off.BackColor = Color.LawnGreen
    End Sub

    ''' <summary>
    ''' For function 15 only, keeps the checkbox grid in step with the typed coil count. The first N
    ''' boxes are enabled and the rest are unticked, so their bits cannot be added into the pattern
    ''' built by send_term_Click.
    ''' </summary>
    Private Sub numero_c_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numero_c.TextChanged
        If (Sel_funz_combo.SelectedIndex = 7) Then

            ' All boxes are disabled first, then enabled up to the count. A lower count therefore
            ' disables boxes enabled earlier. Non-numeric text gives Val 0, which leaves them all
            ' disabled, and any count above 16 enables all 16.
            CheckBox1.Enabled = False
            CheckBox2.Enabled = False
            CheckBox3.Enabled = False
            CheckBox4.Enabled = False
            CheckBox5.Enabled = False
            CheckBox6.Enabled = False
            CheckBox7.Enabled = False
            CheckBox8.Enabled = False
            CheckBox9.Enabled = False
            CheckBox10.Enabled = False
            CheckBox11.Enabled = False
            CheckBox12.Enabled = False
            CheckBox13.Enabled = False
            CheckBox14.Enabled = False
            CheckBox15.Enabled = False
            CheckBox16.Enabled = False
            If Val(numero_c.Text) >= 1 Then
                CheckBox1.Enabled = True
            End If
            If Val(numero_c.Text) >= 2 Then
                CheckBox2.Enabled = True
            End If
            If Val(numero_c.Text) >= 3 Then
                CheckBox3.Enabled = True
            End If
            If Val(numero_c.Text) >= 4 Then
                CheckBox4.Enabled = True
            End If
            If Val(numero_c.Text) >= 5 Then
                CheckBox5.Enabled = True
            End If
            If Val(numero_c.Text) >= 6 Then
                CheckBox6.Enabled = True
            End If
            If Val(numero_c.Text) >= 7 Then
                CheckBox7.Enabled = True
            End If
            If Val(numero_c.Text) >= 8 Then
                CheckBox8.Enabled = True
            End If
            If Val(numero_c.Text) >= 9 Then
                CheckBox9.Enabled = True
            End If
            If Val(numero_c.Text) >= 10 Then
                CheckBox10.Enabled = True
            End If
            If Val(numero_c.Text) >= 11 Then
                CheckBox11.Enabled = True
            End If
            If Val(numero_c.Text) >= 12 Then
                CheckBox12.Enabled = True
            End If
            If Val(numero_c.Text) >= 13 Then
                CheckBox13.Enabled = True
            End If
            If Val(numero_c.Text) >= 14 Then
                CheckBox14.Enabled = True
            End If
            If Val(numero_c.Text) >= 15 Then
                CheckBox15.Enabled = True
            End If
            If Val(numero_c.Text) >= 16 Then
                CheckBox16.Enabled = True
            End If


            ' Labels show the coil address for each enabled box, start + offset, and blank
            ' otherwise. For example, count 3 with start 100 shows 100, 101 and 102 and blanks the
            ' rest.
            If CheckBox1.Enabled = True Then
                Label49.Text = Val(start_r.Text).ToString()
            Else
                CheckBox1.Checked = False
                Label49.Text = ""
            End If
            If CheckBox2.Enabled = True Then
                Label50.Text = (Val(start_r.Text) + 1).ToString()
            Else
                CheckBox2.Checked = False
                Label50.Text = ""
            End If

            If CheckBox3.Enabled = True Then
                Label51.Text = (Val(start_r.Text) + 2).ToString()
            Else
                CheckBox3.Checked = False
                Label51.Text = ""
            End If

            If CheckBox4.Enabled = True Then
                Label52.Text = (Val(start_r.Text) + 3).ToString()
            Else
                CheckBox4.Checked = False
                Label52.Text = ""
            End If
            If CheckBox5.Enabled = True Then
                Label53.Text = (Val(start_r.Text) + 4).ToString()
            Else
                CheckBox5.Checked = False
                Label53.Text = ""
            End If
            If CheckBox6.Enabled = True Then
                Label54.Text = (Val(start_r.Text) + 5).ToString()
            Else
                CheckBox6.Checked = False
                Label54.Text = ""
            End If

            If CheckBox7.Enabled = True Then
                Label55.Text = (Val(start_r.Text) + 6).ToString()
            Else
                CheckBox7.Checked = False
                Label55.Text = ""
            End If
            If CheckBox8.Enabled = True Then
                Label56.Text = (Val(start_r.Text) + 7).ToString()
            Else
                CheckBox8.Checked = False
                Label56.Text = ""
            End If
            If CheckBox9.Enabled = True Then
                Label57.Text = (Val(start_r.Text) + 8).ToString()
            Else
                CheckBox9.Checked = False
                Label57.Text = ""
            End If
            If CheckBox10.Enabled = True Then
                Label58.Text = (Val(start_r.Text) + 9).ToString()
            Else
                CheckBox10.Checked = False
                Label58.Text = ""
            End If
            If CheckBox11.Enabled = True Then
                Label59.Text = (Val(start_r.Text) + 10).ToString()
            Else
                CheckBox11.Checked = False
                Label59.Text = ""
            End If
            If CheckBox12.Enabled = True Then
                Label60.Text = (Val(start_r.Text) + 11).ToString()
            Else
                CheckBox12.Checked = False
                Label60.Text = ""
            End If
            If CheckBox13.Enabled = True Then
                Label61.Text = (Val(start_r.Text) + 12).ToString()
            Else
                CheckBox13.Checked = False
                Label61.Text = ""
            End If
            If CheckBox14.Enabled = True Then
                Label62.Text = (Val(start_r.Text) + 13).ToString()
            Else
                CheckBox14.Checked = False
                Label62.Text = ""
            End If
            If CheckBox15.Enabled = True Then
                Label63.Text = (Val(start_r.Text) + 14).ToString()
            Else
                CheckBox15.Checked = False
                Label63.Text = ""
            End If
            If CheckBox16.Enabled = True Then
                Label64.Text = (Val(start_r.Text) + 15).ToString()
            Else
                CheckBox16.Checked = False
                Label64.Text = ""
            End If
        End If


    End Sub
End Class
End Namespace
