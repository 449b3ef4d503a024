Imports System.IO.Ports

Namespace Modbus
Partial Public Class Taratura
    Inherits System.Windows.Forms.Form

    Public Sub preset_cal(ByVal tipo As Byte, ByVal valore As Double)
        'tipo 0 TC-B, tipo 1 TC-C, entrambi non vengono caricati se la misura è <200; Per le termocoppie viene impostato
        'come funzione sul calibratore thermoelements channel 1
        If (tipo = 0 And valore > 200) Then
            tipo = 16
        End If
        Select Case tipo
            Case 0
                id_name = 1
                comando_cal = &H80
                data1 = 0 : data2 = 0 : data3 = 0 : data4 = 0
            Case 1
                id_name = 1
                comando_cal = &H80
                data1 = 2 : data2 = 0 : data3 = 0 : data4 = 0
            Case 2
                'microVolt
                id_name = 1
                comando_cal = &H80
                data1 = 3 : data2 = 0 : data3 = 0 : data4 = 0
            Case 3
                'Ohm
                id_name = 1
                comando_cal = &H80
                data1 = 4 : data2 = 0 : data3 = 0 : data4 = 0
            Case 4
                'centesimi di Ohm
                id_name = 1
                comando_cal = &H80
                data1 = 5 : data2 = 0 : data3 = 0 : data4 = 0
            Case 5
                'PT1000
                id_name = 1 : comando_cal = &H80 : data1 = &H9 : data2 = &HF : data3 = 0 : data4 = &H40
            Case 6
                'Pt1000 Lg395
                id_name = 1 : comando_cal = &H80 : data1 = &H9 : data2 = &H17 : data3 = 0 : data4 = &H40
            Case 7
                '100 Cu
                id_name = 1 : comando_cal = &H80 : data1 = &H9 : data2 = &H19 : data3 = 0 : data4 = &H40
            Case 8
                'B
                id_name = 1 : comando_cal = &H80 : data1 = &H8 : data2 = &H0 : data3 = 0 : data4 = &H40
            Case 9
                'C
                id_name = 1 : comando_cal = &H80 : data1 = &H8 : data2 = &H1 : data3 = 0 : data4 = &H40
            Case 10
                'E
                id_name = 1 : comando_cal = &H80 : data1 = &H8 : data2 = &H2 : data3 = 0 : data4 = &H40
            Case 11
                'J
                id_name = 1 : comando_cal = &H80 : data1 = &H8 : data2 = &H4 : data3 = 0 : data4 = &H40
            Case 12
                'K
                id_name = 1 : comando_cal = &H80 : data1 = &H8 : data2 = &H5 : data3 = 0 : data4 = &H40
            Case 13
                'L
                id_name = 1 : comando_cal = &H80 : data1 = &H8 : data2 = &H6 : data3 = 0 : data4 = &H40
            Case 14
                'T
                id_name = 1 : comando_cal = &H80 : data1 = &H8 : data2 = &H9 : data3 = 0 : data4 = &H40
            Case 15
                'U
                id_name = 1 : comando_cal = &H80 : data1 = &H8 : data2 = &HA : data3 = 0 : data4 = &H40
            Case 16
                id_name = 1 : comando_cal = &H80 : data1 = &H1 : data2 = 0 : data3 = 0 : data4 = 0 'Reset ident
        End Select
        ' crc_cal is read right after this call. Changing a data byte between the two calls would
        ' send a checksum for other bytes.
        calcola_crc_cal(data1, data2, data3, data4)
        PutCal200(id_name, comando_cal, data1, data2, data3, data4, crc_cal)
        ' In verify mode the value and type come from the screen again, not from the arguments,
        ' and PutCalVal applies its own over-200 test.
        If (ver_strum.Visible) Then 'calibrazione verifica
            PutCalVal(Val(misura_calibratore.Text), sel_cal.SelectedIndex)
        Else 'calibrazione strumento
            valore_in_cal = valore
            tipo_in_cal = tipo
            PutCalVal(valore_in_cal, tipo_in_cal)
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        imposta_calibratore(sel_cal.SelectedIndex, Val(misura_calibratore.Text))
    End Sub

    ''' <summary>
    ''' Sets the calibrator ticked (Microcal200 or Calys1200) to numero, tipo being the sel_cal
    ''' index: Test_cal with what is typed, and the automatic calibration with its references.
    ''' </summary>
    Private Sub imposta_calibratore(ByVal tipo As Integer, ByVal numero As Double)
        If (scelta_mcal200.Checked) Then
            uso_microcal200 = True
            Try 'configurazione e apertura seriale calibratore microcal200
                If Seriale_calibratore.IsOpen() Then
                    Seriale_calibratore.Close()
                End If
                ' PortName cannot be set while the port is open, hence the Close above. With no
                ' COM port selected, SelectedItem is Nothing, ToString throws, and the message is
                ' shown instead.
                Seriale_calibratore.PortName = cmb_com_mcal.SelectedItem.ToString
                Seriale_calibratore.BaudRate = 9600
                Seriale_calibratore.DataBits = 8
                ' Code page 28591 maps every byte 0–255 to a single char. The ASCII encoding used
                ' for the Calys port turns bytes above 127 into '?'.
                Seriale_calibratore.Encoding = System.Text.Encoding.GetEncoding(28591)
                Seriale_calibratore.Parity = IO.Ports.Parity.None
                Seriale_calibratore.StopBits = IO.Ports.StopBits.One
                Seriale_calibratore.Handshake = IO.Ports.Handshake.None
                Seriale_calibratore.DtrEnable = False
            Catch ex As Exception ' in caso di errore visualizziamo il problema
                MsgBox(ex.Message)
                Exit Sub
            End Try
            preset_cal(tipo, numero)
            Seriale_calibratore.Close()
        End If
        ' Both check boxes can be ticked. Then both calibrators are driven in turn and
        ' uso_microcal200 ends up False.
        If (scelta_calys1200.Checked) Then
            uso_microcal200 = False
            Try 'configurazione e apertura seriale calibratore calys1200
                If Seriale_calibratore.IsOpen() Then
                    Seriale_calibratore.Close()
                End If
                Seriale_calibratore.PortName = cmb_com_calys.SelectedItem.ToString
                Seriale_calibratore.BaudRate = 115200
                Seriale_calibratore.DataBits = 8
                Seriale_calibratore.Encoding = System.Text.Encoding.ASCII
                Seriale_calibratore.Parity = IO.Ports.Parity.None
                Seriale_calibratore.StopBits = IO.Ports.StopBits.One
                Seriale_calibratore.Handshake = IO.Ports.Handshake.None
                Seriale_calibratore.DtrEnable = False
            Catch ex As Exception ' in caso di errore visualizziamo il problema
                MsgBox(ex.Message)
                Exit Sub
            End Try
            ' The Calys is put in remote, set, then returned to local, with 500 ms between steps.
            Conf_calys("REM")
            delay(500)
            Set_calys(numero, tipo)
            delay(500)
            Conf_calys("LOC")
            Seriale_calibratore.Close()
        End If
    End Sub

    Public Sub PutCalVal(ByVal numero As Double, ByVal tipo_ingr As Byte)
        ' This must match the same swap in preset_cal. In the instrument branch tipo arrives here
        ' already as 16 and is scaled ×100.
        If (tipo_ingr = 0 And numero > 200) Then
            tipo_ingr = 16
        End If
        Select Case tipo_ingr
            Case 0  'millivolt
                numero = numero * 1000
            Case 1 'decamillivolt
                numero = numero * 10000
            Case 2 'microVolt
                numero = numero * 10000
            Case 3
                'Ohm
                numero = numero * 1000
            Case 4
                'Centesimi di Ohm
                numero = numero * 100
            Case 5
                'PT100
                numero = numero * 10
            Case 6
                'PT1000
                numero = numero * 10
            Case 7
                'Pt1000 Lg395
                numero = numero * 10
            Case 8
                '100 Cu
                numero = numero * 10
            Case 9
                'B
                numero = numero * 10
            Case 10
                'C
                numero = numero * 10
            Case 11
                'E
                numero = numero * 10
            Case 12
                'J
                numero = numero * 10
            Case 13
                'K
                numero = numero * 10
            Case 14
                'L
                numero = numero * 10
            Case 15
                'N
                numero = numero * 10
            Case 16   'Cerco Reset Ident
                numero = numero * 100
        End Select
        ' Rounded to a whole count first, so that 1.005 mV (1004.9999... µV) goes out as 1005.
        numero = Math.Round(numero)
        If (numero < 0) Then
            ' Two's complement for 32 bits, big-endian. Example: -1.5 mV in case 0 becomes -1500,
            ' then 4294965796, sent as FF FF FA 24. The magnitude after scaling must stay below
            ' 4294967296, or a data byte gets more than 255 and the assignment throws.
            numero = 4294967296 - Math.Abs(numero)
            data1 = Int(numero / 16777216)
            data2 = Int((numero - (data1 * 16777216.0)) / 65536)
            data3 = Int((numero - ((data1 * 16777216.0) + (data2 * 65536.0))) / 256)
            data4 = Int(numero - ((data1 * 16777216.0) + (data2 * 65536.0) + (data3 * 256.0)))
        Else
            ' Example: 25.37 in a ×10 case gives 253.7, rounded to 254 and sent as 0, 0, 0, 254.
            data1 = Int(numero / 16777216)
            data2 = Int((numero - (data1 * 16777216.0)) / 65536)
            data3 = Int((numero - ((data1 * 16777216.0) + (data2 * 65536.0))) / 256)
            data4 = Int((numero) - ((data1 * 16777216.0) + (data2 * 65536.0) + (data3 * 256.0)))
        End If
        calcola_crc_cal(data1, data2, data3, data4)
        PutCal200(&H1, &H81, data1, data2, data3, data4, crc_cal)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        MisuraCJC_cal.Text = "" 'facciamo il reset del campo per la misura e/o per lo stato
        ' uso_microcal200 is set when a calibrator is set (Button4) or a calibration starts. Before
        ' that it is False and the Calys path is used.
        If (uso_microcal200) Then 'se sto usando un microcal200

            GetTamb()
            MisuraCJC_cal.Text = valore_tamb.ToString & " °C"
        Else 'se sto usando un calys1200
            read_calys()
            MisuraCJC_cal.Text = misura_calys
        End If
    End Sub
    Public Function GetTamb() As Single
        id_name = 1 : comando_cal = &H82 : data1 = &H1 : data2 = 0 : data3 = 0 : data4 = 0
        calcola_crc_cal(data1, data2, data3, data4)
        PutCal200(id_name, comando_cal, data1, data2, data3, data4, crc_cal)

        'inizio procedura configurazione uscita 22 C
        id_name = 1 : comando_cal = &H80 : data1 = &H8 : data2 = &H1 : data3 = 0 : data4 = &HC0
        calcola_crc_cal(data1, data2, data3, data4)
        PutCal200(id_name, comando_cal, data1, data2, data3, data4, crc_cal)
        id_name = 1 : comando_cal = &H80 : data1 = &H8 : data2 = &H1 : data3 = 0 : data4 = 0
        calcola_crc_cal(data1, data2, data3, data4)
        PutCal200(id_name, comando_cal, data1, data2, data3, data4, crc_cal)
        id_name = 1 : comando_cal = &H80 : data1 = &H8 : data2 = &H1 : data3 = 0 : data4 = &HC0
        calcola_crc_cal(data1, data2, data3, data4)
        PutCal200(id_name, comando_cal, data1, data2, data3, data4, crc_cal)
        'fine procedura di configurazione
        id_name = 1 : comando_cal = &H1 : data1 = &H8 : data2 = &H1 : data3 = 0 : data4 = &HC0
        calcola_crc_cal(data1, data2, data3, data4)
        delay(1000)
        PutCal200(id_name, comando_cal, data1, data2, data3, data4, crc_cal)
        ' inizio decodifica risposta calibratore
        valore_tamb = (controllo1 * 16777216.0 + controllo2 * 65536.0 + controllo3 * 256.0 + controllo4) / 100.0
        ' A raw reply under 100 is taken as whole degrees instead. Example: 22 gives 0.22, then
        ' 22.
        If (valore_tamb < 1) Then
            valore_tamb = valore_tamb * 100
        End If

        ' This repeats the opening 0x82 frame with data1 = 0, so it closes the sequence that
        ' started with data1 = 1.
        id_name = 1 : comando_cal = &H82 : data1 = &H0 : data2 = 0 : data3 = 0 : data4 = 0
        calcola_crc_cal(data1, data2, data3, data4)
        PutCal200(id_name, comando_cal, data1, data2, data3, data4, crc_cal)
        Return valore_tamb
    End Function

    Public Sub Switch(ByVal Contatti As String, ByVal banco As Byte)
        'Contatti = 45C46C lA disposizione da 1 a 20

        'open 45A46A75A
        Try
            If Not Seriale_switch.IsOpen() Then
                Seriale_switch.Open()
            End If
            Seriale_switch.ReadTimeout = 3000
            Seriale_switch.WriteTimeout = 3000
            Dim comando As String = ""
            Dim eseguito As Boolean = False
            Dim canale As String
            ' Inizio primo banco 
            If (banco = 0) Then
                For i As Integer = 1 To Len(Contatti)
                    Select Case (Mid(Contatti, i, 1))
                        Case "A"
                            ' The two characters before the letter are the channel. A letter in
                            ' position 1 or 2 makes Mid start below 1 and throw, which ends in the
                            ' error message.
                            canale = Mid(Contatti, i - 2, 2)
                            comando = "rout:open (@1" & canale & ")" & vbCrLf
                            eseguito = True
                        Case "C"
                            canale = Mid(Contatti, i - 2, 2)
                            comando = "rout:close (@1" & canale & ")" & vbCrLf
                            eseguito = True
                    End Select
                    If (eseguito) Then
                        ' A failed write ends in the error message below.
                        Seriale_switch.Write(comando)
                    End If
                    eseguito = False
                    ' The 8 ms wait runs for every character, not every command. A full
                    ' 60-character string waits about 480 ms.
                    delay(8)
                Next
            End If 'fine primo banco
            'inizio secondo banco
            If (banco = 1) Then
                For i As Integer = 1 To Len(Contatti)
                    Select Case (Mid(Contatti, i, 1))
                        Case "A"
                            canale = Mid(Contatti, i - 2, 2)
                            comando = "rout:open (@2" & canale & ")" & vbCrLf
                            eseguito = True
                        Case "C"
                            canale = Mid(Contatti, i - 2, 2)
                            comando = "rout:close (@2" & canale & ")" & vbCrLf : eseguito = True
                    End Select
                    If (eseguito) Then
                        Seriale_switch.Write(comando)
                    End If
                    eseguito = False
                    delay(8)
                Next
            End If 'fine secondo banco
            ' After an exception the port stays open. The IsOpen test at the top then skips Open
            ' on the next call.
            Seriale_switch.Close()
        Catch ex As Exception
            MsgBox("Errore di comunicazione unità switch", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Index 0 opens and index 1 closes all 20 channels on both banks. Any other selection does
        ' nothing.
        If (select_chan.SelectedIndex = 0) Then
            Switch("01A02A03A04A05A06A07A08A09A10A11A12A13A14A15A16A17A18A19A20A", 0)
            Switch("01A02A03A04A05A06A07A08A09A10A11A12A13A14A15A16A17A18A19A20A", 1)
        ElseIf (select_chan.SelectedIndex = 1) Then
            Switch("01C02C03C04C05C06C07C08C09C10C11C12C13C14C15C16C17C18C19C20C", 0)
            Switch("01C02C03C04C05C06C07C08C09C10C11C12C13C14C15C16C17C18C19C20C", 1)
        End If
    End Sub

    ''' <summary>
    ''' Fills the lists of the form. sel_cal follows the type codes 0..16 of preset_cal and
    ''' Set_valore_calys (the thermocouple and RTD names are the Calys ones). The instrument ports
    ''' are those the form names: multimeter COM 3, supply COM 4, Microcal200 COM5, Calys COM6
    ''' (as Form_rampa_calys1200), switch unit COM7. The resistance presets get the values their
    ''' names carry.
    ''' </summary>
    Private Sub Taratura_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        sel_cal.Items.AddRange(New Object() {"mV", "V", "mA", "Ohm", "Ohm/100", "Pt100", "Pt1000", "Ni100", "TC J", "TC K", "TC T", "TC R", "TC S", "TC B", "TC N", "TC E", "mV 1V"})
        select_chan.Items.AddRange(New Object() {"Apri", "Chiudi"})
        Sel_taratura.Items.AddRange(New Object() {"Taratura manuale", "Taratura automatica", "Test strumenti"})
        tipo_out.Items.AddRange(New Object() {"VOLT", "CURR"})
        tipo_out_tarman.Items.AddRange(New Object() {"VOLT", "CURR"})
        selezione_cliente.Items.Add("Standard")
        For i As Integer = 1 To 16
            cmb_com_mcal.Items.Add("COM" & i)
            cmb_com_calys.Items.Add("COM" & i)
        Next
        sel_cal.SelectedIndex = 0
        select_chan.SelectedIndex = 0
        tipo_out.SelectedIndex = 0
        tipo_out_tarman.SelectedIndex = 0
        selezione_cliente.SelectedIndex = 0
        cmb_com_mcal.SelectedItem = "COM5"
        cmb_com_calys.SelectedItem = "COM6"
        ' The resistance presets of the automatic calibration; DAT10019 has 300 Ohm as low span.
        pres_cal_rlow100.Text = "100"
        pres_cal_rlow500.Text = If(dispositivo.disp = "DAT10019", "300", "500")
        pres_cal_rhi1000.Text = "1000"
        pres_cal_rhi2000.Text = "2000"
        Seriale_multimetro.PortName = "COM3"
        Serialealimentatore.PortName = "COM4"
        Seriale_switch.PortName = "COM7"
    End Sub

    ''' <summary>
    ''' Manual or automatic calibration hides the instrument tests, so that preset_cal sets the
    ''' calibrator to the value it is given; "Test strumenti" shows them, and preset_cal then takes
    ''' the value and type typed there.
    ''' </summary>
    Private Sub Sel_taratura_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sel_taratura.SelectedIndexChanged
        tara_man = (Sel_taratura.SelectedIndex = 0)
        tara_auto = (Sel_taratura.SelectedIndex = 1)
        ver_strum.Visible = (Sel_taratura.SelectedIndex = 2)
    End Sub

    ''' <summary>
    ''' Test_multimetro: sets the multimeter to the function chosen in tipo_out and shows one
    ''' reading in TextBox1.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Conf_mult("REM", tipo_out.Text)
        delay(200)
        GetMult()
        TextBox1.Text = Math.Round(misura_multimetro / 1000, 3).ToString
    End Sub

    ''' <summary>
    ''' Start_multimetro: reads the multimeter over and over until it is clicked again.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        avvia_mult = Not avvia_mult
        While avvia_mult And Visible
            Button1_Click(Me, EventArgs.Empty)
            delay(300)
        End While
    End Sub

    ''' <summary>
    ''' Test_alim: sets the supply to the voltage in v_alim, switches its output on and shows the
    ''' current it gives, in mA.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            apri_porta(Serialealimentatore)
            Serialealimentatore.Write("VOLT " & Replace(v_alim.Text, ",", ".") & vbCrLf)
            delay(50)
            Serialealimentatore.Write("OUTP ON" & vbCrLf)
            stato_alim = True
            delay(500)
            Serialealimentatore.DiscardInBuffer()
            Serialealimentatore.Write("MEAS:CURR?" & vbCrLf)
            valore_lettura_alim = Val(Serialealimentatore.ReadLine()) * 1000
            misura_val_alim.Text = valore_lettura_alim.ToString
        Catch ex As Exception
            MsgBox("Errore di comunicazione alimentatore", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        My.Forms.Device.button_single_poll_Click(Me, EventArgs.Empty)
    End Sub

    Private Sub avvia_taratura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles avvia_taratura.Click
        start_taratura()
    End Sub
    ''' <summary>
    ''' Sends stato (REM or LOC) to the Calys on Seriale_calibratore, which Button4 has set up.
    ''' </summary>
    Private Sub Conf_calys(ByVal stato As String)
        Form_rampa_calys1200.Conf_calys(stato, Seriale_calibratore)
    End Sub

    ''' <summary>
    ''' Sets the Calys on Seriale_calibratore to numero, tipo being the sel_cal index.
    ''' </summary>
    Private Sub Set_calys(ByVal numero As Double, ByVal tipo As Integer)
        Form_rampa_calys1200.Set_valore_calys(tipo, numero, Seriale_calibratore)
    End Sub

    ''' <summary>
    ''' Asks the Calys for the temperature of its internal reference junction and leaves it in
    ''' misura_calys, e.g. "23.5 °C".
    ''' </summary>
    Private Sub read_calys()
        Try
            apri_porta(Seriale_calibratore)
            Seriale_calibratore.DiscardInBuffer()
            Seriale_calibratore.Write("SOUR:TC:RJUN:TEMP?" & ControlChars.Lf)
            misura_calys = Val(Seriale_calibratore.ReadLine()).ToString & " °C"
        Catch ex As Exception
            MsgBox("Errore di comunicazione calibratore", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' crc_cal is the CRC-16 (shift and xor, as calcola_crc computes it for Modbus) of the four
    ''' data bytes of a Microcal200 frame.
    ''' </summary>
    Private Sub calcola_crc_cal(ByVal d1 As Byte, ByVal d2 As Byte, ByVal d3 As Byte, ByVal d4 As Byte)
        calcola_crc(New Byte() {d1, d2, d3, d4}, 4)
        crc_cal = comando.crc1 * 256 + comando.crc2
    End Sub

    ''' <summary>
    ''' Sends the 8-byte frame id, cmd, d1..d4, crc (high byte first) to the Microcal200. Command 1
    ''' is a read: the reply is a frame of the same form, and its four data bytes are left in
    ''' controllo1..4.
    ''' </summary>
    Private Sub PutCal200(ByVal id As Byte, ByVal cmd As Byte, ByVal d1 As Byte, ByVal d2 As Byte, ByVal d3 As Byte, ByVal d4 As Byte, ByVal crc As UShort)
        Dim risposta(7) As Byte
        Try
            apri_porta(Seriale_calibratore)
            Seriale_calibratore.DiscardInBuffer()
            Seriale_calibratore.Write(New Byte() {id, cmd, d1, d2, d3, d4, CByte(crc >> 8), CByte(crc And &HFF)}, 0, 8)
            If cmd = 1 Then
                For i As Integer = 0 To 7
                    risposta(i) = CByte(Seriale_calibratore.ReadByte())
                Next
                controllo1 = risposta(2) : controllo2 = risposta(3) : controllo3 = risposta(4) : controllo4 = risposta(5)
            End If
            delay(50)
        Catch ex As Exception
            MsgBox("Errore di comunicazione calibratore", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Puts the multimeter on Seriale_multimetro in stato (REM or LOC) and sets its function
    ''' (VOLT or CURR).
    ''' </summary>
    Private Sub Conf_mult(ByVal stato As String, ByVal funzione As String)
        Try
            apri_porta(Seriale_multimetro)
            Seriale_multimetro.Write("SYST:" & stato & vbCrLf)
            delay(50)
            Seriale_multimetro.Write("CONF:" & funzione & vbCrLf)
        Catch ex As Exception
            MsgBox("Errore di comunicazione multimetro", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Takes one reading from the multimeter: valore_multimetro in volts or amperes, and
    ''' misura_multimetro in thousandths of them.
    ''' </summary>
    Private Sub GetMult()
        Try
            apri_porta(Seriale_multimetro)
            Seriale_multimetro.DiscardInBuffer()
            Seriale_multimetro.Write("READ?" & vbCrLf)
            valore_multimetro = Val(Seriale_multimetro.ReadLine())
            misura_multimetro = valore_multimetro * 1000
        Catch ex As Exception
            MsgBox("Errore di comunicazione multimetro", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Opens an instrument's port if it is closed, with the 3 s timeouts the calibrator code uses.
    ''' </summary>
    Private Sub apri_porta(ByVal porta As SerialPort)
        If Not porta.IsOpen Then porta.Open()
        porta.ReadTimeout = 3000
        porta.WriteTimeout = 3000
    End Sub

    ''' <summary>
    ''' Automatic calibration: Start, and Riprendi with only the channels to redo ticked. For each
    ''' level of the model (those b_riprendi counts) it puts the inputs on the level's type and, for
    ''' each ticked channel, sets the calibrator, waits Txt_tempo seconds, sends Zero or Span, reads
    ''' the channel and compares it with the reference within Txt_lim_err (controllo_canale); with
    ''' "Controllo misure" it checks the half-scale point too. The outputs (DAT10024, DAT3024ISO) are
    ''' calibrated with the multimeter. Then, as the boxes ask, the cold junction, the consumption,
    ''' the test out of INIT and the final programming. Every step goes to Tara_log.
    ''' </summary>
    Private Sub start_taratura()
        Dim canali() As CheckBox = {Check_canale_0, Check_canale_1, Check_canale_2, Check_canale_3, Check_canale_4, Check_canale_5, Check_canale_6, Check_canale_7}
        Dim tipi() As ComboBox = tipi_device()
        Dim n_canali As Integer = Math.Max(dispositivo.n_analog_i, dispositivo.n_analog_o)
        Dim limite As Short = CShort(Val(Txt_lim_err.Text))
        Dim livelli() As String = {"low"}
        Select Case dispositivo.disp
            Case "DAT10016", "DAT3016", "DAT10018", "DAT3018", "DAT10024", "DAT3024ISO"
                livelli = {"low", "medio", "high"}
            Case "DAT10014", "DAT10019", "DAT3019"
                livelli = {"low", "medio"}
        End Select
        ' Senza una scelta preset_cal prenderebbe il valore del test strumenti.
        If Not tara_auto And Not tara_man Then
            MsgBox("Scegliere la taratura manuale o automatica", MsgBoxStyle.Information)
            riprendi = False
            Exit Sub
        End If
        fine_taratura = False
        collaudo = True
        uso_microcal200 = scelta_mcal200.Checked
        cliente_selezionato = selezione_cliente.Text
        Leggi_file()
        Leggi_dati_3019_10019()
        If Not riprendi Then
            Tara_log.Clear()
            annulla_colori()
            chk_contr_consumi.BackColor = DefaultBackColor
            Test_out_init.BackColor = DefaultBackColor
        End If
        Tara_log.AppendText(If(riprendi, "Ripresa", "Inizio") & " taratura " & dispositivo.disp & " con " & If(uso_microcal200, "Microcal200", "Calys1200") & vbCrLf)
        ' I tipi che il modulo ha ora, che la programmazione finale rimette.
        Button7_Click(Me, EventArgs.Empty)
        If Val(dati_ricevuti(1)) <> 4 Then
            Tara_log.AppendText("Il modulo non risponde" & vbCrLf)
            collaudo = False
            riprendi = False
            Exit Sub
        End If
        Dim tipi_iniziali(7) As Integer
        For canale As Integer = 0 To 7
            tipi_iniziali(canale) = tipi(canale).SelectedIndex
            If canale < n_canali AndAlso canali(canale).Checked Then
                pulisci_linea(canale)
                pulisci_esito(canale)
                esito_tar_low(canale) = False
                esito_tar_int(canale) = False
                esito_tar_hi(canale) = False
            End If
        Next

        If dispositivo.n_analog_o > 0 Then
            tara_uscite(canali, limite)
        Else
            For Each livello As String In livelli
                tara_livello(livello, canali, limite)
            Next
        End If
        For canale As Integer = 0 To n_canali - 1
            If canali(canale).Checked Then
                Dim corretto As Boolean = esito_tar_low(canale) And (esito_tar_int(canale) Or livelli.Length < 2) And (esito_tar_hi(canale) Or livelli.Length < 3)
                canali(canale).BackColor = If(corretto, Color.LawnGreen, Color.Red)
            End If
        Next

        If Check_cjc.Checked And dispositivo.cjc Then tara_giunto(limite)
        If chk_contr_consumi.Checked Then controlla_consumi()
        If chk_prog_fin.Checked Then
            If Chk_tar_vers_sing_ch.Checked Then
                ripristina_prog_old_devices(dispositivo.disp)
                set_nome_pezzo_3000_Click(Me, EventArgs.Empty)
            Else
                For canale As Integer = 0 To n_canali - 1
                    tipi(canale).SelectedIndex = tipi_iniziali(canale)
                Next
                Device.prepara_pulsante(1)
            End If
            Tara_log.AppendText("Programmazione finale: " & tipi(0).Text & vbCrLf)
        End If
        If Test_out_init.Checked Then
            ' Fuori da INIT il modulo deve rispondere a una lettura completa.
            Button7_Click(Me, EventArgs.Empty)
            Dim risponde As Boolean = Val(dati_ricevuti(1)) = 4
            Test_out_init.BackColor = If(risponde, Color.LawnGreen, Color.Red)
            Tara_log.AppendText("Test fuori da INIT " & If(risponde, "corretto", "errato") & vbCrLf)
        End If
        collaudo = False
        riprendi = False
        fine_taratura = True
        Tara_log.AppendText("Fine taratura" & vbCrLf)
    End Sub

    ''' <summary>
    ''' The Device form's type lists, channel by channel (inputs, or outputs of output modules).
    ''' </summary>
    Private Function tipi_device() As ComboBox()
        Return {Device.Cmb_inputtype0, Device.Cmb_inputtype1, Device.Cmb_inputtype2, Device.Cmb_inputtype3, Device.Cmb_inputtype4, Device.Cmb_inputtype5, Device.Cmb_inputtype6, Device.Cmb_inputtype7}
    End Function

    ''' <summary>
    ''' Puts every channel of the module on line indice of its list and writes it with the Device
    ''' form (the types' Write), which then reads the module again.
    ''' </summary>
    Private Sub imposta_tipi(ByVal indice As Integer)
        Dim tipi() As ComboBox = tipi_device()
        For canale As Integer = 0 To Math.Max(dispositivo.n_analog_i, dispositivo.n_analog_o) - 1
            tipi(canale).SelectedIndex = indice
        Next
        Device.prepara_pulsante(1)
    End Sub

    ''' <summary>
    ''' One level of the inputs: the channels on the level's type, Zero of each ticked channel with
    ''' the calibrator at zero, Span with the calibrator at span, the half-scale check, the level's
    ''' result and, with "Copia valori taratura", the copy of the values of a level that calibrated
    ''' at least one channel and all of them passed.
    ''' </summary>
    Private Sub tara_livello(ByVal livello As String, ByVal canali() As CheckBox, ByVal limite As Short)
        Dim k As Integer = Array.IndexOf({"low", "medio", "high"}, livello)
        ' Le liste dei tipi cominciano con "Disabled" o con il primo livello.
        imposta_tipi(k + If(Device.Cmb_inputtype0.Items(0).ToString = "Disabled", 1, 0))
        Tara_log.AppendText("Livello " & livello & ": ingressi " & Device.Cmb_inputtype0.Text & vbCrLf)
        Dim tipo_cal As Integer
        Dim zero, span, scala As Double
        Dim unita As String = ""
        Dim impostato As String = ""
        For Each punto As String In {"zero", "span", "mezzo"}
            If punto = "mezzo" And Not chk_misure.Checked Then Exit For
            For canale As Integer = 0 To dispositivo.n_analog_i - 1
                If Not canali(canale).Checked Then Continue For
                punti_taratura(livello, canale, tipo_cal, zero, span, scala, unita)
                Dim valore As Double = If(punto = "zero", zero, If(punto = "span", span, (zero + span) / 2))
                ' Il calibratore si imposta solo quando il canale ne chiede un altro valore.
                If impostato <> tipo_cal & " " & valore Then
                    imposta_punto(tipo_cal, valore, unita)
                    impostato = tipo_cal & " " & valore
                End If
                Label_umis.Text = unita & "/" & scala
                If punto = "zero" Then tara_zero(canale)
                If punto = "span" Then tara_span(canale)
                If punto <> "mezzo" Then
                    ' La risposta a una scrittura (funzione 6) ripete la domanda.
                    If comando.rtu And Not abilita_tcp AndAlso Not compara_domanda_risposta() Then
                        Tara_log.AppendText("Canale " & canale & ": " & punto & " non confermato dal modulo" & vbCrLf)
                    End If
                End If
                assegna_reg_canale_lettura(canale)
                Dim riferimento As Single = riferimento_canale(livello, canale, punto, valore, scala)
                Tara_log.AppendText("Canale " & canale & ": " & If(punto = "zero", "Zero", If(punto = "span", "Span", "verifica")) & ", riferimento " & riferimento & vbCrLf)
                controllo_canale(Val(dati_ricevuti(3)) * 256 + Val(dati_ricevuti(4)), riferimento, canale, punto, limite)
            Next
        Next
        Dim tutti As Boolean = True
        Dim tarato As Boolean = False
        For canale As Integer = 0 To dispositivo.n_analog_i - 1
            If Not canali(canale).Checked Then Continue For
            tarato = True
            Dim corretto As Boolean = esito_tar_zero(canale) And esito_tar_span(canale) And (esito_tar_mezzo(canale) Or Not chk_misure.Checked)
            If k = 0 Then esito_tar_low(canale) = corretto
            If k = 1 Then esito_tar_int(canale) = corretto
            If k = 2 Then esito_tar_hi(canale) = corretto
            visualizza_esito_tar(canale, livello)
            tutti = tutti And corretto
        Next
        If Chk_copia_taratura.Checked And tarato And tutti Then
            taratura_dispositivo(16)
            copia_valori = True
            If k = 0 Then valori_taratura_copiati_low = True
            If k = 1 Then valori_taratura_copiati_int = True
            If k = 2 Then valori_taratura_copiati_hi = True
            Tara_log.AppendText("Livello " & livello & ": valori di taratura copiati" & vbCrLf)
        End If
    End Sub

    ''' <summary>
    ''' The calibration points of a channel at a level: the calibrator's type (sel_cal line), the
    ''' zero and span values in its unit, and how many units of the channel's register make one
    ''' unit of the calibrator.
    ''' </summary>
    Private Sub punti_taratura(ByVal livello As String, ByVal canale As Byte, ByRef tipo_cal As Integer, ByRef zero As Double, ByRef span As Double, ByRef scala As Double, ByRef unita As String)
        zero = 0
        Select Case dispositivo.disp
            Case "DAT10016", "DAT3016", "DAT10018", "DAT3018"
                ' ±50, ±100 e ±250 mV, in centesimi di mV (±250 mV in decimi sui DAT3016/3018);
                ' sopra 200 mV il calibratore passa alla portata di 1 V.
                tipo_cal = 0 : unita = "mV" : scala = 100
                If livello = "low" Then span = 50
                If livello = "medio" Then span = 100
                If livello = "high" Then
                    tipo_cal = 16 : span = 250
                    If dispositivo.disp = "DAT3016" Or dispositivo.disp = "DAT3018" Then scala = 10
                End If
            Case "DAT10014", "DAT10019", "DAT3019"
                ' Resistenza bassa e alta ai preset del calibratore, in decimi di Ohm.
                tipo_cal = 3 : unita = "Ohm" : scala = 10
                If livello = "low" Then
                    zero = Val(pres_cal_rlow100.Text) : span = Val(pres_cal_rlow500.Text)
                Else
                    zero = Val(pres_cal_rhi1000.Text) : span = Val(pres_cal_rhi2000.Text)
                End If
            Case Else
                ' 0-10 V o 0-20 mA in millesimi; il DAT10015 ha la corrente sui canali 4-7.
                scala = 1000
                If dispositivo.disp.EndsWith("-I") Or (dispositivo.disp = "DAT10015" And canale >= 4) Then
                    tipo_cal = 2 : unita = "mA" : span = 20
                Else
                    tipo_cal = 1 : unita = "V" : span = 10
                End If
        End Select
    End Sub

    ''' <summary>
    ''' A channel's reference at a point, in units of the register: the calibrator's value; for
    ''' DAT3019 and DAT10019 the default readings of the calibrator in use (Leggi_dati_3019_10019),
    ''' plus the level's Offset R.
    ''' </summary>
    Private Function riferimento_canale(ByVal livello As String, ByVal canale As Byte, ByVal punto As String, ByVal valore As Double, ByVal scala As Double) As Single
        If dispositivo.disp <> "DAT3019" And dispositivo.disp <> "DAT10019" Then Return CSng(valore * scala)
        Dim valori()() As Single
        If dispositivo.disp = "DAT3019" And uso_microcal200 Then
            valori = {valori_default_3019_mcal_rlow100, valori_default_3019_mcal_rlow500, valori_default_3019_mcal_rhi1000, valori_default_3019_mcal_rhi2000}
        ElseIf dispositivo.disp = "DAT3019" Then
            valori = {valori_default_3019_calys_rlow100, valori_default_3019_calys_rlow500, valori_default_3019_calys_rhi1000, valori_default_3019_calys_rhi2000}
        ElseIf uso_microcal200 Then
            valori = {valori_default_10019_mcal_rlow100, valori_default_10019_mcal_rlow300, valori_default_10019_mcal_rhi1000, valori_default_10019_mcal_rhi2000}
        Else
            valori = {valori_default_10019_calys_rlow100, valori_default_10019_calys_rlow300, valori_default_10019_calys_rhi1000, valori_default_10019_calys_rhi2000}
        End If
        Dim k As Integer = If(livello = "low", 0, 2)
        Dim offset As Single = CSng(If(livello = "low", offset_UpDownlow.Value, offset_UpDownhi.Value) * scala)
        Dim rif_zero As Single = valori(k)(canale) + offset
        Dim rif_span As Single = valori(k + 1)(canale) + offset
        Return If(punto = "zero", rif_zero, If(punto = "span", rif_span, (rif_zero + rif_span) / 2))
    End Function

    ''' <summary>
    ''' Sets the calibrator to valore (in manual calibration it asks the operator to) and waits
    ''' Txt_tempo seconds for it to settle.
    ''' </summary>
    Private Sub imposta_punto(ByVal tipo_cal As Integer, ByVal valore As Double, ByVal unita As String)
        If tara_man Then
            MsgBox("Impostare il calibratore a " & valore & " " & unita, MsgBoxStyle.Information)
        Else
            imposta_calibratore(tipo_cal, valore)
        End If
        Tara_log.AppendText("Calibratore a " & valore & " " & unita & vbCrLf)
        delay(CLng(Val(Txt_tempo.Text) * 1000))
    End Sub

    ''' <summary>
    ''' The outputs (DAT10024, DAT3024ISO) with the multimeter on them, of the type tipo_out_tarman
    ''' gives (CURR 0-20 mA, VOLT 0-10 V) and all at zero. For each ticked output the measured zero
    ''' and full scale give the calibration values (Val Zero, Val Span, in thousandths), written
    ''' with scrivi_tar_reg from &H32 (type 0) or &H3A (type 1); then the checks at the minimum, at
    ''' half scale and at the maximum are the levels low, medio and high.
    ''' </summary>
    Private Sub tara_uscite(ByVal canali() As CheckBox, ByVal limite As Short)
        If Not chk_mult_tar_man.Checked Then
            Tara_log.AppendText("Uscite non tarate senza la lettura del multimetro" & vbCrLf)
            Exit Sub
        End If
        Dim tipo As Integer = If(tipo_out_tarman.Text = "VOLT", 1, 0)
        Dim fondo As Single = If(tipo = 1, 10000, 20000)
        Dim reg_tar As Byte = CByte(&H32 + 8 * tipo)
        Label_umis.Text = If(tipo = 1, "V", "mA") & "/1000"
        imposta_tipi(tipo)
        For canale As Integer = 0 To dispositivo.n_analog_o - 1
            set_reg_out10024(&HE + canale, 0)
        Next
        Conf_mult("REM", tipo_out_tarman.Text)
        Tara_log.AppendText("Uscite " & Device.Cmb_inputtype0.Text & vbCrLf)
        For canale As Integer = 0 To dispositivo.n_analog_o - 1
            If Not canali(canale).Checked Then Continue For
            scrivi_tar_reg(canale, reg_tar, 0)
            scrivi_tar_reg(canale, reg_tar + 1, 0)
            Dim misura_zero As Single = misura_uscita(canale, 0)
            Dim misura_span As Single = misura_uscita(canale, fondo)
            If misura_span <= misura_zero Then
                Tara_log.AppendText("Uscita " & canale & ": nessuna misura dal multimetro" & vbCrLf)
                Continue For
            End If
            ' Le correzioni che portano le due misure su zero e fondo scala.
            Dim guadagno As Single = (misura_span - misura_zero) / fondo
            Dim val_zero As Short = CShort(-misura_zero / guadagno)
            Dim val_span As Short = CShort((fondo - misura_zero) / guadagno - fondo)
            scrivi_tar_reg(canale, reg_tar, If(val_zero < 0, val_zero + 65536, val_zero))
            scrivi_tar_reg(canale, reg_tar + 1, If(val_span < 0, val_span + 65536, val_span))
            visualizza_zero_10024(canale, val_zero)
            visualizza_span_10024(canale, val_span)
            Tara_log.AppendText("Uscita " & canale & ": zero " & val_zero & ", span " & val_span & vbCrLf)
            controllo_canale(misura_uscita(canale, 0), 0, canale, "zero", limite)
            esito_tar_low(canale) = esito_tar_zero(canale)
            controllo_canale(misura_uscita(canale, fondo / 2), fondo / 2, canale, "mezzo", limite)
            esito_tar_int(canale) = esito_tar_mezzo(canale)
            controllo_canale(misura_uscita(canale, fondo), fondo, canale, "span", limite)
            esito_tar_hi(canale) = esito_tar_span(canale)
            visualizza_esito_tar(canale, "low")
            visualizza_esito_tar(canale, "medio")
            visualizza_esito_tar(canale, "high")
            set_reg_out10024(&HE + canale, 0)
        Next
    End Sub

    ''' <summary>
    ''' Sets the output to valore (thousandths), waits Txt_tempo seconds and returns the
    ''' multimeter's reading in thousandths of mA or V.
    ''' </summary>
    Private Function misura_uscita(ByVal canale As Byte, ByVal valore As Single) As Single
        set_reg_out10024(&HE + canale, valore)
        delay(CLng(Val(Txt_tempo.Text) * 1000))
        GetMult()
        Return If(tipo_out_tarman.Text = "VOLT", misura_multimetro, misura_multimetro * 1000)
    End Function

    ''' <summary>
    ''' Cold junction: the calibrator's temperature (Misura_temp: its reference junction is in the
    ''' room) against the module's CJC reading; the module's CJC offset takes the difference, then
    ''' the reading must be within Txt_lim_err tenths of a degree.
    ''' </summary>
    Private Sub tara_giunto(ByVal limite As Short)
        Button5_Click(Me, EventArgs.Empty)
        Dim t_amb As Single = If(uso_microcal200, valore_tamb, CSng(Val(Replace(misura_calys & "", ",", "."))))
        Misura_tamb.Text = t_amb.ToString
        Button7_Click(Me, EventArgs.Empty)
        Device.offset_cjc.Text = (CSng(Device.offset_cjc.Text) + t_amb - CSng(Device.val_cjc.Text)).ToString("0.00")
        Device.prepara_pulsante(10)
        valore_cjc.Text = Device.offset_cjc.Text
        esito_giunto = Math.Abs(CSng(Device.val_cjc.Text) - t_amb) * 10 <= limite
        Check_cjc.BackColor = If(esito_giunto, Color.LawnGreen, Color.Red)
        Tara_log.AppendText("Giunto freddo: ambiente " & t_amb & ", CJC " & Device.val_cjc.Text & " con offset " & valore_cjc.Text & If(esito_giunto, " corretto", " errato") & vbCrLf)
    End Sub

    ''' <summary>
    ''' Consumption (supply on COM 4): the module's current at the minimum voltage, at 24 V and at
    ''' the maximum (Test_alim), within Txt_perc_consumo % of the product's consumption that
    ''' Leggi_file loads in collaudo; the supply stays at 24 V.
    ''' </summary>
    Private Sub controlla_consumi()
        Dim tensioni() As Integer = {dispositivo.voltmin, 24, dispositivo.voltmax}
        Dim consumi() As Integer = {dispositivo.consumovmin, dispositivo.consumov24, dispositivo.consumovmax}
        Dim etichette() As Label = {eti_cons_min, eti_cons_24, eti_cons_max}
        Dim limiti() As Label = {Label27, Label28, Label29}
        Dim misure() As TextBox = {Txt_cons_min, Txt_cons_24, Txt_cons_max}
        Dim esito As Boolean = True
        For i As Integer = 0 To 2
            v_alim.Text = tensioni(i).ToString
            Button6_Click(Me, EventArgs.Empty)
            etichette(i).Text = tensioni(i) & " V"
            limiti(i).Text = consumi(i) & " mA"
            misure(i).Text = valore_lettura_alim.ToString
            Dim corretto As Boolean = Math.Abs(valore_lettura_alim - consumi(i)) <= consumi(i) * Val(Txt_perc_consumo.Text) / 100
            misure(i).BackColor = If(corretto, Color.LawnGreen, Color.Red)
            esito = esito And corretto
            Tara_log.AppendText("Consumo a " & tensioni(i) & " V: " & valore_lettura_alim & " mA " & If(corretto, "corretto", "errato") & vbCrLf)
        Next
        v_alim.Text = "24"
        Button6_Click(Me, EventArgs.Empty)
        chk_contr_consumi.BackColor = If(esito, Color.LawnGreen, Color.Red)
    End Sub

End Class
End Namespace
