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
            PutCalVal(Val(misura_calibratore.Text.ToString), sel_cal.SelectedIndex)
        Else 'calibrazione strumento
            valore_in_cal = valore
            tipo_in_cal = tipo
            PutCalVal(valore_in_cal, tipo_in_cal)
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim numero As Double = 0
        numero = Val(misura_calibratore.Text.ToString)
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
            preset_cal(sel_cal.SelectedIndex, numero)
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
            Set_calys(numero, sel_cal.SelectedIndex)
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
            ' Int floors each step, so any fraction left after scaling is dropped. Example: 25.37
            ' in a ×10 case gives 253.7 and is sent as 0, 0, 0, 253.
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
        ' uso_microcal200 is set only by Button4. Before any output has been sent it is False and
        ' the Calys path is used.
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
            Dim Ch0 As String
            ' Inizio primo banco 
            If (banco = 0) Then
                For i As Integer = 1 To Len(Contatti)
                    Select Case (Mid(Contatti, i, 1))
                        Case "A"
                            ' The two characters before the letter are the channel. A letter in
                            ' position 1 or 2 makes Mid start below 1 and throw, which ends in the
                            ' error message.
                            Ch0 = Mid(Contatti, i - 2, 2)
                            comando = "rout:open (@1" & Ch0 & ")" & vbCrLf
                            eseguito = True
                        Case "C"
                            Ch0 = Mid(Contatti, i - 2, 2)
                            comando = "rout:close (@1" & Ch0 & ")" & vbCrLf
                            eseguito = True
                    End Select
                    If (eseguito) Then
                        ' A failed write is swallowed and the loop goes on with the next group.
                        Try : Seriale_switch.Write(comando) : Catch ex As Exception : End Try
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
                            Ch0 = Mid(Contatti, i - 2, 2)
                            comando = "rout:open (@2" & Ch0 & ")" & vbCrLf
                            eseguito = True
                        Case "C"
                            Ch0 = Mid(Contatti, i - 2, 2)
                            comando = "rout:close (@2" & Ch0 & ")" & vbCrLf : eseguito = True
                    End Select
                    If (eseguito) Then
                        Try : Seriale_switch.Write(comando) : Catch ex As Exception : End Try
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
    ''' (as Form_rampa_calys1200), switch unit COM7.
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

    Private Sub start_taratura()
        Throw New NotImplementedException("start_taratura: issue 6 (automatic calibration)")
    End Sub

End Class
End Namespace
