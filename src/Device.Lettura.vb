Imports System.Math
Namespace Modbus
Partial Public Class Device
    Inherits System.Windows.Forms.Form

    Sub button_single_poll_Click(sender As Object, e As EventArgs) Handles button_single_poll.Click
        ' Any runtime error jumps to the end, so the rest of the poll is skipped without a
        ' message.
        On Error GoTo L1
        If dispositivo.scalatura = True Then
            evento_scalatura = False
            Scale_B.Enabled = True
        Else
            evento_scalatura = False
            Scale_B.Enabled = False
        End If
        device_send = True
        terminale_send = False
        problema = False
        inizializza()
        ' DAT3011 and DAT3012 get an extra read, then a pause, before the common read below.
        If dispositivo.disp = "DAT3011" Or dispositivo.disp = "DAT3012" Then
            comando.funzion_ter = 4
            Call identifica_dispositivo()
            If comando.indirizzo_ter < 1 Or comando.indirizzo_ter > 247 Then
                If lingua_i = True Then
                    MsgBox("Errore: indirizzo deve essere incluso tra 1 e 247", MsgBoxStyle.Exclamation)
                ElseIf lingua_e = True Then
                    MsgBox("Error: address must be from 1 up to 247", MsgBoxStyle.Exclamation)
                End If
                stop_misura = True
                Exit Sub
            ElseIf abilita_tcp = False And Form1.SerialPort1.IsOpen = False Then
                If lingua_i = True Then
                    MsgBox("Porta Com non aperta", MsgBoxStyle.Information)
                ElseIf lingua_e = True Then
                    MsgBox("Port not open", MsgBoxStyle.Information)
                End If
                stop_misura = True
                Exit Sub
            End If
            Call leggi_in_3011()
            Call delay(30)
        End If
        comando.funzion_ter = 4
        Call identifica_dispositivo()
        ' A bad address or closed port sets stop_misura, so a continuous read also stops here.
        If comando.indirizzo_ter < 1 Or comando.indirizzo_ter > 247 Then
            If lingua_i = True Then
                MsgBox("Errore: indirizzo deve essere incluso tra 1 e 247", MsgBoxStyle.Exclamation)
            ElseIf lingua_e = True Then
                MsgBox("Error: address must be from 1 up to 247", MsgBoxStyle.Exclamation)
            End If
            stop_misura = True
            If lingua_i = True Then
                Button_continuos.Text = "Lettura ciclica"
            ElseIf lingua_e = True Then
                Button_continuos.Text = "Continuous Read"
            End If
            Button_continuos.Enabled = True
            Me.button_single_poll.Enabled = True
        ElseIf abilita_tcp = False And Form1.SerialPort1.IsOpen = False Then
            If lingua_i = True Then
                MsgBox("Porta Com non aperta", MsgBoxStyle.Information)
            ElseIf lingua_e = True Then
                MsgBox("Port not open", MsgBoxStyle.Information)
            End If
            stop_misura = True
        ElseIf problema = False Then
            Call crea_comando()
            If abilita_tcp = False Then
                Call seriale()
            Else
                Call invia_tcp(comando.vettore_crc)
                seriale()
            End If
            Call riempimento_campi()
        End If
L1:
    End Sub

    Private Sub Button_continuos_Click(sender As Object, e As EventArgs) Handles Button_continuos.Click
        On Error GoTo L0
        device_send = True
        terminale_send = False
        problema = False

        ' The port is checked before the caption or menus change, so a closed port leaves the form
        ' as it was.
        If abilita_tcp = False And Form1.SerialPort1.IsOpen = False Then
            If lingua_i = True Then
                MsgBox("Porta Com non aperta", MsgBoxStyle.Information)
            ElseIf lingua_e = True Then
                MsgBox("Port not open", MsgBoxStyle.Information)
            End If
            stop_misura = True
            Exit Sub
        End If
        Me.button_single_poll.Enabled = False
        ' The button caption doubles as the read state, so it must match these English or Italian
        ' strings exactly. Any other caption skips both branches.
        If Button_continuos.Text = "Continuous Read" Or Button_continuos.Text = "Lettura ciclica" Then
            stop_misura = False
            Form1.MenuStrip1.Enabled = False
            Button_continuos.Text = "Stop"
            Me.button_single_poll.Enabled = False
            Form1.Chiudi_com.Enabled = True
        ElseIf Button_continuos.Text = "Stop" Then
            ' The form is given back below the loop, which this skips.
            stop_misura = True
            Form1.Chiudi_com.Enabled = True
        End If
        ' This loop runs on the UI thread. DoEvents lets a later Stop click run this handler again
        ' and set stop_misura, which ends the loop. Each pass waits 500 ms and then does one full
        ' single poll.
        While stop_misura = False
            Application.DoEvents()
            System.Threading.Thread.Sleep(500)
            Call button_single_poll_Click(Me, EventArgs.Empty)
        End While
        ' However the loop ended (Stop, a bad address, a closed port), the form is given back.
        Form1.MenuStrip1.Enabled = True
        If lingua_i = True Then
            Button_continuos.Text = "Lettura ciclica"
        ElseIf lingua_e = True Then
            Button_continuos.Text = "Continuous Read"
        End If
        Me.button_single_poll.Enabled = True
L0:
    End Sub

    ''' <summary>
    ''' Shows what the module holds, from the reply of the poll in dati_ricevuti (0 unit, 1
    ''' function, 2 byte count, register k at 3 + 2k high byte and 4 + 2k low byte) and the product
    ''' data that Leggi_file loaded. Each setting is read at the register its write button addresses
    ''' in prepara_pulsante, so a write followed by a poll shows the new state. A reply that is
    ''' missing, broken or an exception changes nothing.
    ''' </summary>
    Private Sub riempimento_campi()
        If problema Or Val(dati_ricevuti(1)) <> 4 Then Exit Sub
        Dim disp As String = dispositivo.disp
        Dim serie_3011 As Boolean = tra("DAT3011", "DAT3012")
        ' Input modules with one type code for all channels and a channel enable register.
        Dim serie_vecchia As Boolean = tra("DAT3014", "DAT3015-I", "DAT3015-V", "DAT3016", "DAT3017-I", "DAT3017-V", "DAT3018")
        ' Digital modules with the watchdog at &HC and their coils imaged from register 8 on.
        Dim gruppo_dig As Boolean = tra("DAT3130", "DAT3140", "DAT3188", "DAT3138", "DAT3116", "DAT10130", "DAT10188")
        Dim coppia_3148 As Boolean = tra("DAT3148", "DAT10148")
        Dim misure(7), sincro(7), sicuri(3) As Single
        Dim conta(7) As Integer
        Dim n As Integer

        ' Firmware and name: four characters in two registers, the first one in the low byte.
        fw = testo_registri(1)
        lfw = Len(fw)
        fw_ver_dev.Text = fw
        nomed = testo_registri(3).TrimEnd(ChrW(0))
        name_dev.Text = nomed
        address = registro(6)
        address_comando = address
        addr_device.Text = address.ToString
        If serie_3011 Then
            ' Line settings in the high byte of &H12, delay in its low byte.
            comunicaz = registro(&H12) \ &H100
            ritardo = registro(&H12) And &HFF
        Else
            comunicaz = registro(5)
            ritardo = registro(7)
        End If
        If serie_3011 Or gruppo_dig Then
            wdt = registro(&HC)
        Else
            wdt = registro(8)
        End If
        delay_dev.Text = ritardo.ToString
        wdt_timer_dev.Text = wdt.ToString

        ' The packing of prepara_pulsante(12): baud index in bits 0-2, data-bit index in bit 3,
        ' parity in bits 4-5 (&H20 is list index 1, &H10 index 2), mode in bit 6 (0 ASCII, 1 RTU),
        ' stop bits in bit 7.
        velocita = comunicaz And 7
        n_bit = (comunicaz \ 8) And 1
        par = New Byte() {0, 2, 1, 3}((comunicaz \ &H10) And 3)
        rtu = (comunicaz \ &H40) And 1
        bstop = (comunicaz \ &H80) And 1
        If baud_rate_dev.Items.Count = 0 Then
            baud_rate_dev.Items.AddRange(New Object() {"1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200"})
            modality_dev.Items.AddRange(New Object() {"ASCII", "RTU"})
            Cmb_stop_bit.Items.AddRange(New Object() {"1", "2"})
        End If
        baud_rate_dev.SelectedIndex = velocita
        ' A new mode rebuilds the data-bit and parity lists for the firmware shown above, so those
        ' are selected after it.
        modality_dev.SelectedIndex = rtu
        If n_bit < stop_dev.Items.Count Then stop_dev.SelectedIndex = n_bit
        If par < Parity_dev.Items.Count Then Parity_dev.SelectedIndex = par
        Cmb_stop_bit.SelectedIndex = bstop

        ' WDT_EN, WDT_EV and PUP_EV are three bits in a row of the register that images the coils
        ' the toggles write (DAT3011/3012: the high byte of &HA, which they rewrite whole).
        Dim flag As Integer = registro(9)
        Dim primo As Integer = 8
        If serie_3011 Or gruppo_dig Then flag = registro(&HA)
        If gruppo_dig Or coppia_3148 Then primo = 0
        coils = flag >> primo
        colore(WDT_EN_p, flag, primo)
        colore(WDT_EV_p, flag, primo + 1)
        colore(PUP_EV_p, flag, primo + 2)

        If dispositivo.n_dig_o > 0 Then
            d_o = registro(dispositivo.reg_output_dig)
            If serie_3011 Then
                d_o = d_o \ &H100
            ElseIf disp = "DAT3116" Then
                ' Outputs 0-7 are the coils &H18-&H1F (high byte), outputs 8-15 the coils &H10-&H17.
                d_o = (d_o \ &H100) + (d_o And &HFF) * &H100
            End If
            For n = 0 To dispositivo.n_dig_o - 1
                colore(campo("B_dig_out" & n), d_o, n)
            Next
            ' Power-up and safe patterns: power-up in the high byte and safe in the low byte of &HB;
            ' DAT3116 keeps power-up at &HD and safe at &HB, outputs 8-15 in the high bytes.
            If disp = "DAT3116" Then
                pup = registro(&HD) And &HFF
                pup_2 = registro(&HD) \ &H100
                safe = registro(&HB) And &HFF
                safe_2 = registro(&HB) \ &H100
                pup_value_B.Text = dectohex(pup_2, 2)
                safe_value_B.Text = dectohex(safe_2, 2)
            Else
                pup = registro(&HB) \ &H100
                safe = registro(&HB) And &HFF
            End If
            pup_value.Text = dectohex(pup, 2)
            safe_value.Text = dectohex(safe, 2)
        End If

        If dispositivo.n_dig_i > 0 Then
            d_i = registro(dispositivo.reg_input_dig)
            Dim stato As Integer = d_i
            Dim primo_fl As Integer = 0
            If serie_3011 Then
                ' Register 8: rising latches in the low byte, input states in bits 8-11, falling
                ' latches in bits 12-15 (the latch clears of prepara_pulsante rewrite it so).
                stato = d_i \ &H100
                l_r = d_i And &HFF
                l_f = d_i \ &H100 And &HF0
                primo_fl = 4
            Else
                sinc_di = registro(dispositivo.reg_input_dig + 1)
                If tra("DAT3130", "DAT3140") Then
                    ' Latch coils: falling 4-7, rising 8-11.
                    l_f = registro(8) \ &H10 And &HF
                    l_r = registro(8) \ &H100 And &HF
                ElseIf tra("DAT10130", "DAT10188") Then
                    l_r = registro(&HD) \ &H100
                    l_f = registro(&HD) And &HFF
                ElseIf coppia_3148 Then
                    l_r = registro(&HB)
                    l_f = registro(&HC)
                End If
            End If
            For n = 0 To dispositivo.n_dig_i - 1
                colore(campo("Dig_In" & n), stato, n)
                colore(campo("Dig_InRL" & n), l_r, n)
                colore(campo("Dig_InFL" & n), l_f, primo_fl + n)
                colore(campo("sinc_di" & n), sinc_di, n)
            Next
        End If

        If serie_3011 Then
            ' Counters and frequencies that leggi_in_3011 decoded before this poll.
            Dim conteggi() As Long = {contatore0_3011, contatore1_3011, contatore2_3011, contatore3_3011}
            Dim frequenze() As Long = {frequenza0_3011, frequenza1_3011, frequenza2_3011, frequenza3_3011}
            For n = 0 To dispositivo.n_dig_i - 1
                conta(n) = conteggi(n)
                campo("counter" & n).Text = conteggi(n).ToString
                campo("freq" & n).Text = frequenze(n).ToString
            Next
            out_alarm.Checked = (registro(&H13) And 1) = 1
            colore(out_alarm_B, registro(&H13), 1)
        ElseIf dispositivo.contatori Then
            ' Counters at &HE-&H15; auto-reset (coils 3-7) and enable (coils 8-15) in the coil image.
            For n = 0 To 7
                conta(n) = registro(&HE + n)
                campo("counter" & n).Text = conta(n).ToString
                CType(campo("Enc" & n), CheckBox).Checked = (flag >> (8 + n) And 1) = 1
                If n < 5 Then CType(campo("A_res_c" & n), CheckBox).Checked = (flag >> (3 + n) And 1) = 1
            Next
        End If

        If dispositivo.n_analog_i > 0 Then
            For n = 0 To dispositivo.n_analog_i - 1
                Dim codice As Integer
                If serie_3011 Then
                    codice = tipo(n)
                ElseIf serie_vecchia Then
                    codice = registro(&HA) And &HFF
                Else
                    ' Four bits per channel from &HA, channel 0 in the lowest.
                    codice = registro(&HA + n \ 4) >> (4 * (n Mod 4)) And &HF
                End If
                If n < 4 Then
                    tipo(n) = codice
                Else
                    tipo2(n - 4) = codice
                End If
                seleziona_tipo(n, codice)
                ' The value counts units of the last digit that formattazione shows for the type.
                formato = ""
                formattazione(codice)
                Dim decimali As Integer = 0
                If formato.Contains(".") Then decimali = formato.Length - formato.IndexOf(".") - 1
                misure(n) = con_segno(registro(dispositivo.reg_input_an + n)) / 10 ^ decimali
                campo("Misura_" & n).Text = misure(n).ToString(formato)
            Next
            If dispositivo.cjc Then
                offcjc = con_segno(registro(&HC)) / 100
                inputcjc = con_segno(registro(&HD)) / 10
                offset_cjc.Text = offcjc.ToString("0.00")
                val_cjc.Text = inputcjc.ToString("0.0")
            End If
            If serie_vecchia Then
                canali = registro(&HB) And &HFF
                ch_en.Text = dectohex(canali, 2)
            End If
        End If

        If dispositivo.n_analog_o > 0 Then
            If serie_3011 Then
                ' Outputs 0 and 1 are the form's channels 4 and 5; their power-up and safe values
                ' come from leggi_in_3011.
                For n = 4 To 5
                    misure(n) = registro(dispositivo.reg_output_an + n - 4) / 1000
                    campo("Misura_" & n).Text = misure(n).ToString("0.000")
                Next
                sincro(4) = valore_pup_3011_outan_0 / 1000
                sincro(5) = valore_pup_3011_outan_1 / 1000
                Sync_4.Text = sincro(4).ToString("0.000")
                Sync_5.Text = sincro(5).ToString("0.000")
                txt_safe_3011_0.Text = (valore_safe_3011_outan_0 / 1000).ToString("0.000")
                txt_safe_3011_1.Text = (valore_safe_3011_outan_1 / 1000).ToString("0.000")
            Else
                ' One type bit per output in &HD. DAT3028 keeps its channels in the order 0, 2, 4, 6,
                ' 1, 3, 5, 7, as buttons 19 and 48 to 55 write them.
                Dim posizione() As Integer = {0, 1, 2, 3, 4, 5, 6, 7}
                If disp = "DAT3028" Then posizione = New Integer() {0, 4, 1, 5, 2, 6, 3, 7}
                For n = 0 To dispositivo.n_analog_o - 1
                    Dim tipo_uscita As Integer = registro(&HD) >> n And 1
                    seleziona_tipo(n, tipo_uscita)
                    misure(n) = registro(dispositivo.reg_output_an + posizione(n)) / 1000
                    campo("Misura_" & n).Text = misure(n).ToString("0.000")
                    If tra("DAT3024ISO", "DAT10024") Then
                        ' Power-up from &H16 and safe from &H26, 8 registers higher for type 1.
                        sincro(n) = registro(&H16 + 8 * tipo_uscita + n) / 1000
                        sicuri(n) = registro(&H26 + 8 * tipo_uscita + n) / 1000
                        campo("Safe_" & n & "_3024iso").Text = sicuri(n).ToString("0.000")
                    Else
                        sincro(n) = registro(&H16 + posizione(n)) / 1000
                    End If
                    campo("Sync_" & n).Text = sincro(n).ToString("0.000")
                Next
            End If
        End If

        input0 = misure(0) : input1 = misure(1) : input2 = misure(2) : input3 = misure(3)
        input4 = misure(4) : input5 = misure(5) : input6 = misure(6) : input7 = misure(7)
        sinc0 = sincro(0) : sinc1 = sincro(1) : sinc2 = sincro(2) : sinc3 = sincro(3)
        sinc4 = sincro(4) : sinc5 = sincro(5) : sinc6 = sincro(6) : sinc7 = sincro(7)
        contatore0 = conta(0) : contatore1 = conta(1) : contatore2 = conta(2) : contatore3 = conta(3)
        contatore4 = conta(4) : contatore5 = conta(5) : contatore6 = conta(6) : contatore7 = conta(7)
        safe0_10024 = sicuri(0) : safe1_10024 = sicuri(1) : safe2_10024 = sicuri(2) : safe3_10024 = sicuri(3)
    End Sub

    ''' <summary>
    ''' True when the chosen model is one of those named.
    ''' </summary>
    Private Function tra(ByVal ParamArray modelli() As String) As Boolean
        Return Array.IndexOf(modelli, dispositivo.disp) >= 0
    End Function

    ''' <summary>
    ''' Register k of the reply in dati_ricevuti.
    ''' </summary>
    Private Function registro(ByVal k As Integer) As Integer
        Return Val(dati_ricevuti(3 + 2 * k)) * &H100 + Val(dati_ricevuti(4 + 2 * k))
    End Function

    Private Function con_segno(ByVal parola As Integer) As Integer
        If parola >= &H8000 Then Return parola - &H10000
        Return parola
    End Function

    ''' <summary>
    ''' Four characters from registers k and k + 1, the first of each pair in the low byte, as
    ''' wrt_name writes them.
    ''' </summary>
    Private Function testo_registri(ByVal k As Integer) As String
        Return ChrW(Val(dati_ricevuti(4 + 2 * k))) & ChrW(Val(dati_ricevuti(3 + 2 * k))) & ChrW(Val(dati_ricevuti(6 + 2 * k))) & ChrW(Val(dati_ricevuti(5 + 2 * k)))
    End Function

    ''' <summary>
    ''' The control of this form named nome, e.g. Misura_3 or B_dig_out12.
    ''' </summary>
    Private Function campo(ByVal nome As String) As Control
        Return Me.Controls.Find(nome, True)(0)
    End Function

    ''' <summary>
    ''' Red when bit bit_n of stato is set, Gray otherwise: the colours the toggles test.
    ''' </summary>
    Private Sub colore(ByVal controllo As Control, ByVal stato As Integer, ByVal bit_n As Integer)
        If (stato >> bit_n And 1) = 1 Then
            controllo.BackColor = Color.Red
        Else
            controllo.BackColor = Color.Gray
        End If
    End Sub

    ''' <summary>
    ''' Fills the type list of channel canale from dispositivo.tipo_input (line 0 is the text before
    ''' the first line break; DAT3011 channel 1 leaves out line 2, code 1) and selects the line of
    ''' the code the module holds.
    ''' </summary>
    Private Sub seleziona_tipo(ByVal canale As Integer, ByVal codice As Integer)
        Dim lista As ComboBox = CType(campo("Cmb_inputtype" & canale), ComboBox)
        If lista.Items.Count = 0 Then
            For riga As Integer = 1 To UBound(dispositivo.tipo_input)
                If dispositivo.disp = "DAT3011" And canale = 1 And riga = 2 Then Continue For
                lista.Items.Add(dispositivo.tipo_input(riga))
            Next
        End If
        Dim posizione As Integer = Array.IndexOf(codici_tipo(canale), codice)
        If posizione < lista.Items.Count Then lista.SelectedIndex = posizione
    End Sub

    ''' <summary>
    ''' The code each line of the type list stands for, in the order of the tables of
    ''' prepara_pulsante(1). Analog outputs have 0 and 1, one bit each in register &HD.
    ''' </summary>
    Private Function codici_tipo(ByVal canale As Integer) As Integer()
        Select Case dispositivo.disp
            Case "DAT10016", "DAT10018"
                Return New Integer() {0, 1, 2, 3, 8, 9, 10, 11, 12, 13, 14, 15}
            Case "DAT3016-P", "DAT3018-P"
                Return New Integer() {0, 1, 2, 3, 4, 8, 9, 10, 11, 12, 13, 14, 15}
            Case "DAT10014", "DAT10019", "DAT3019"
                Return New Integer() {0, 1, 2, 5, 6, 7, 8, 3, 4}
            Case "DAT10015"
                Return New Integer() {0, If(canale < 4, 4, 5)}
            Case "DAT10017-I", "DAT3015P-I", "DAT3017P-I"
                Return New Integer() {0, 5}
            Case "DAT10017-V", "DAT3015P-V", "DAT3017P-V"
                Return New Integer() {0, 4}
            Case "DAT3014"
                Return New Integer() {&H17, &H18, &H19, &H1A, &H1B, &H1C, 8, 7}
            Case "DAT3016", "DAT3018"
                Return New Integer() {1, 2, 3, 4, &HE, &HF, &H10, &H11, &H12, &H13, &H14, &H15}
            Case "DAT3015-V", "DAT3017-V"
                Return New Integer() {4}
            Case "DAT3015-I", "DAT3017-I"
                Return New Integer() {6}
            Case "DAT3011", "DAT3012"
                ' On DAT3011 channel 1 cannot take code 1: its line i stands for code i + 1.
                If dispositivo.disp = "DAT3011" And canale = 1 Then Return New Integer() {0, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18}
                Return New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18}
            Case Else
                Return New Integer() {0, 1}
        End Select
    End Function

End Class
End Namespace
