Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO.Ports
Imports System.Net
Imports System.Math
Namespace Modbus
''' <summary>
''' Main window: it chooses the module model, opens the serial or TCP link, and shows its status,
''' query and response.
''' </summary>
Public Class Form1


    Private Sub Form1_load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The position takes effect because the designer sets StartPosition to Manual.
        Me.Location = New Point(20, 20)   'posizione del form all'avvio
        collaudo = False                  'collaudo dello strumento non attivo
        Me.Text = "MODBUS_DAT3000_DAT10000"  'visualizza la versione software

        Call trova_porta()                     'ricerca delle porte sul PC

        vel_porta.Items.Add("1200")          'aggiunge le velocità di trasmissione
        vel_porta.Items.Add("2400")
        vel_porta.Items.Add("4800")
        vel_porta.Items.Add("9600")
        vel_porta.Items.Add("19200")
        vel_porta.Items.Add("38400")
        vel_porta.Items.Add("57600")
        vel_porta.Items.Add("115200")

        ' Index 3 is "9600" in the order added above, so reordering the rates changes the default.
        vel_porta.SelectedIndex = 3   'imposta il valore iniziale del Baud Rate (9600bit/sec)

        parita.Items.Add("None")          'aggiunge il tipo di parita
        parita.Items.Add("Odd")
        parita.Items.Add("Even")
        parita.Items.Add("Space")

        parita.SelectedIndex = 0  'imposta il valore di default del Parity Bit a None

        stop_porta.Items.Add("1")         'valori di default dello stop bit
        stop_porta.Items.Add("2")

        stop_porta.SelectedIndex = 0   '1 stop bit

        data_bit.Items.Add("7")
        data_bit.Items.Add("8")

        data_bit.SelectedIndex = 1   '8 data bit di default

        tipo_modbus.Items.Add("RTU") 'tipo di comunicazione modbus su due valori ascii-rtu   
        tipo_modbus.Items.Add("ASCII")


        ' Setting index 0 raises tipo_modbus_SelectedIndexChanged. That handler clears and refills
        ' parita and data_bit and sets comando.rtu, so the lists filled above are replaced at
        ' once. In RTU mode data_bit then holds only "8".
        tipo_modbus.SelectedIndex = 0 'modalita default RTU

        staus_porta.BackColor = Color.Gray  'colore di default del led che indica lo stato della porta

        Lb_status.Text = ""  'pulisce la label di stato della porta

        ' The same value is shown in time_com. Apri_porta_Click reads it back and rejects anything
        ' below 100 ms.
        time_serial = 1000  'setta i valori di default dei tempi Time-out e Polling Delay della porta COM   
        delay_poll.Text = "20"
        time_com.Text = time_serial.ToString

        ' Italian is checked first; if neither flag is set, the designer's English texts remain.
        If lingua_i = True Then           'inizializzazione traduzione 
            Label2.Text = "Porta COM"
            Label4.Text = "Parità"
            Label6.Text = "Modalità"
            Label8.Text = "Domanda"
            Label9.Text = "Risposta"
            GroupBox1.Text = "Impostazioni porta COM"
            Apri_porta.Text = "Apri Com"
            Chiudi_com.Text = "Chiudi Com"
            Label1.Text = "Stato porta"
            Label10.Text = "Time-out Porta (ms)"
            ExitToolStripMenuItem.Text = "Esci"
            SettingsToolStripMenuItem.Text = "Strumenti"
            ModelloToolStripMenuItem.Text = "Modello"
            WizardToolStripMenuItem.Text = "Visualizza"
            CommunicationToolStripMenuItem.Text = "Terminale Modbus"
            refresh_porta.Text = "Aggiorna Lista Porte COM"
            Label13.Text = "Numero mess TCP"


        ElseIf lingua_e = True Then
            Label2.Text = "COM Port"
            Label4.Text = "Parity"
            Label6.Text = "Mode"
            Label8.Text = "Query"
            Label9.Text = "Response"
            GroupBox1.Text = "Com port settings"
            Apri_porta.Text = "Open Com"
            Chiudi_com.Text = "Close Com"
            Label1.Text = "Port status"
            Label10.Text = "Port Time-out (ms)"
            ExitToolStripMenuItem.Text = "Exit"
            SettingsToolStripMenuItem.Text = "Tools"
            ModelloToolStripMenuItem.Text = "Model"
            WizardToolStripMenuItem.Text = "Wizard"
            CommunicationToolStripMenuItem.Text = "Modbus Terminal"
            refresh_porta.Text = "Refresh COM Port list"
            Label13.Text = "Number TCP Mess."

        End If

        ' ricarica_form makes this menu visible once a model is chosen.
        WizardToolStripMenuItem.Visible = False ' Menu Wizard disabilitato fino alla scelta del modello


    End Sub

    'eventi relativi all'instradamento dei comandi sui numeri del dispositivo di Modbus
    'viene attivato dal menu che elenca i dispositivi RTU a seconda delle serie scelte

    Private Sub DAT3011ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT3011ToolStripMenuItem.Click
        ' The number passed is the Select Case key in ricarica_form, not the position in the menu.
        ' For example DAT3012 is 34 though it appears second in the menu.
        Call ricarica_form(0)
    End Sub
    Private Sub DAT3014ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT3014ToolStripMenuItem.Click
        Call ricarica_form(1)
    End Sub
    Private Sub DAT3015IToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT3015IToolStripMenuItem.Click
        Call ricarica_form(2)
    End Sub
    Private Sub DAT3015VToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT3015VToolStripMenuItem.Click
        Call ricarica_form(3)
    End Sub
    Private Sub DAT3016ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT3016ToolStripMenuItem.Click
        Call ricarica_form(4)
    End Sub
    Private Sub DAT3017IToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT3017IToolStripMenuItem.Click
        Call ricarica_form(5)
    End Sub
    Private Sub DAT3017VToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT3017VToolStripMenuItem.Click
        Call ricarica_form(6)
    End Sub
    Private Sub DAT3018ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT3018ToolStripMenuItem.Click
        Call ricarica_form(7)
    End Sub
    Private Sub DAT3016PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT3016PToolStripMenuItem.Click
        Call ricarica_form(8)
    End Sub
    Private Sub DAT3018PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT3018PToolStripMenuItem.Click
        Call ricarica_form(9)
    End Sub
    Private Sub DAT3019ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT3019ToolStripMenuItem.Click
        Call ricarica_form(10)
    End Sub
    Private Sub DAT3022ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT3022ToolStripMenuItem.Click
        Call ricarica_form(11)
    End Sub
    Private Sub DAT3024ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT3024ToolStripMenuItem.Click
        Call ricarica_form(12)
    End Sub
    Private Sub DAT3028ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT3028ToolStripMenuItem.Click
        Call ricarica_form(13)
    End Sub
    Private Sub DAT3130ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT3130ToolStripMenuItem.Click
        Call ricarica_form(14)
    End Sub
    Private Sub DAT3140ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT3140ToolStripMenuItem.Click
        Call ricarica_form(15)
    End Sub
    Private Sub DAT3148ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT3148ToolStripMenuItem.Click
        Call ricarica_form(16)
    End Sub
    Private Sub DAT3188ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT3188ToolStripMenuItem.Click
        Call ricarica_form(17)
    End Sub
    Private Sub DAT3024ISOToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT3024ISOToolStripMenuItem.Click
        Call ricarica_form(18)
    End Sub
    Private Sub DAT10014ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT10014ToolStripMenuItem.Click
        Call ricarica_form(19)
    End Sub
    Private Sub DAT10015ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT10015ToolStripMenuItem.Click
        Call ricarica_form(20)
    End Sub
    Private Sub DAT10016ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT10016ToolStripMenuItem.Click
        Call ricarica_form(21)
    End Sub
    Private Sub DAT10017IToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT10017IToolStripMenuItem.Click
        Call ricarica_form(22)
    End Sub
    Private Sub DAT10017VToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT10017VToolStripMenuItem.Click
        Call ricarica_form(23)
    End Sub
    Private Sub DAT10018ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT10018ToolStripMenuItem.Click
        Call ricarica_form(24)
    End Sub
    Private Sub DAT10019ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT10019ToolStripMenuItem.Click
        Call ricarica_form(25)
    End Sub
    Private Sub DAT10130ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT10130ToolStripMenuItem.Click
        Call ricarica_form(26)
    End Sub
    Private Sub DAT10148ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT10148ToolStripMenuItem.Click
        Call ricarica_form(27)
    End Sub
    Private Sub DAT10188ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT10188ToolStripMenuItem.Click
        Call ricarica_form(28)
    End Sub
    Private Sub DAT10024ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT10024ToolStripMenuItem.Click
        Call ricarica_form(29)
    End Sub

    Private Sub DAT3015PIToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT3015PIToolStripMenuItem.Click
        Call ricarica_form(30)
    End Sub
    Private Sub DAT3015PVToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT3015PVToolStripMenuItem.Click
        Call ricarica_form(31)
    End Sub
    Private Sub DAT3017PIToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT3017PIToolStripMenuItem.Click
        Call ricarica_form(32)
    End Sub
    Private Sub DAT3017PVToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT3017PVToolStripMenuItem.Click
        Call ricarica_form(33)
    End Sub
    Private Sub DAT3012ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT3012ToolStripMenuItem.Click
        Call ricarica_form(34)
    End Sub
    Private Sub DAT3116ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT3116ToolStripMenuItem.Click
        Call ricarica_form(35)
    End Sub
    Private Sub DAT3138ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DAT3138ToolStripMenuItem.Click
        Call ricarica_form(36)
    End Sub

    'metodo di riposizionamento di un form per l'apertura di un form successivo

    Public Sub ricarica_form(ByVal identificatore As Byte)

        ' Device is closed and shown again so it picks up the new model's settings. Taratura is
        ' closed only when this form owns it.
        Device.Close()                    ' chiude il form precedente | E' sempre aperto il primo
        If Me.OwnedForms.Contains(Taratura) Then    'se aperto anche secondario lo chiude
            Taratura.Close()
        End If

        ' The identifiers must match the menu handlers above. A value outside 0 to 36 leaves
        ' dispositivo.disp unchanged, so the previous model's file is read again.
        Select Case identificatore     ' seleziona l'identificatore del dispositivo e il file di configurazione 
            Case 0
                dispositivo.disp = "DAT3011"
            Case 1
                dispositivo.disp = "DAT3014"
            Case 2
                dispositivo.disp = "DAT3015-I"
            Case 3
                dispositivo.disp = "DAT3015-V"
            Case 4
                dispositivo.disp = "DAT3016"
            Case 5
                dispositivo.disp = "DAT3017-I"
            Case 6
                dispositivo.disp = "DAT3017-V"
            Case 7
                dispositivo.disp = "DAT3018"
            Case 8
                dispositivo.disp = "DAT3016-P"
            Case 9
                dispositivo.disp = "DAT3018-P"
            Case 10
                dispositivo.disp = "DAT3019"
            Case 11
                dispositivo.disp = "DAT3022"
            Case 12
                dispositivo.disp = "DAT3024"
            Case 13
                dispositivo.disp = "DAT3028"
            Case 14
                dispositivo.disp = "DAT3130"
            Case 15
                dispositivo.disp = "DAT3140"
            Case 16
                dispositivo.disp = "DAT3148"
            Case 17
                dispositivo.disp = "DAT3188"
            Case 18
                dispositivo.disp = "DAT3024ISO"
            Case 19
                dispositivo.disp = "DAT10014"
            Case 20
                dispositivo.disp = "DAT10015"
            Case 21
                dispositivo.disp = "DAT10016"
            Case 22
                dispositivo.disp = "DAT10017-I"
            Case 23
                dispositivo.disp = "DAT10017-V"
            Case 24
                dispositivo.disp = "DAT10018"
            Case 25
                dispositivo.disp = "DAT10019"
            Case 26
                dispositivo.disp = "DAT10130"
            Case 27
                dispositivo.disp = "DAT10148"
            Case 28
                dispositivo.disp = "DAT10188"
            Case 29
                dispositivo.disp = "DAT10024"
            Case 30
                dispositivo.disp = "DAT3015P-I"
            Case 31
                dispositivo.disp = "DAT3015P-V"
            Case 32
                dispositivo.disp = "DAT3017P-I"
            Case 33
                dispositivo.disp = "DAT3017P-V"
            Case 34
                dispositivo.disp = "DAT3012"
            Case 35
                dispositivo.disp = "DAT3116"
            Case 36
                dispositivo.disp = "DAT3138"
        End Select

        WizardToolStripMenuItem.Visible = True    'visibilita menu impostazioni default
        ' Leggi_file must run after dispositivo.disp is set and before Device.Show, which displays
        ' what it loaded.
        Call Leggi_file()                         '  legge dal file prec. selez. - imposta impostazioni default

        'ricarica il form principale dove sono visibili le varie voci da modificare
        Device.Show(Me)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Me.Close goes through Form1_Closing, which cancels the close and already closes
        ' Introduzione.
        Me.Close()
        Introduzione.Close()

    End Sub

    Private Sub CommunicationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommunicationToolStripMenuItem.Click
        ' The terminal is shown only when hidden, so repeated clicks do not open it twice.
        If terminale_comunicazione.Visible = False Then
            terminale_comunicazione.Show(Me)
        End If
    End Sub

    'apertura COM-PC sulla seriale oppure del socket TCP-IP
    Private Sub Apri_porta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Apri_porta.Click

        If abilita_tcp = False Then                         'apertura della porta seriale se non in modalita TCP-IP

            refresh_porta.Enabled = False             'disabilita refresh porte sul PC 
            Chiudi_com.Enabled = True                 'abilita il pulsante di chiusura della porta COM
            Apri_porta.Enabled = False                'disabilita il pulsante di apertura porta COM

            SerialPort1.PortName = porta.SelectedItem.ToString   'apre la porta COM scelta nel menu
            SerialPort1.BaudRate = Val(vel_porta.SelectedItem)

            SerialPort1.DataBits = Val(data_bit.SelectedItem)

            ' The list offers only "1" and "2", which Val turns into StopBits.One (1) and
            ' StopBits.Two (2).
            SerialPort1.StopBits = Val(stop_porta.SelectedItem)


            If comando.rtu = True Then       ' se in Modalita RTU
                ' Parity is mapped by list position, so the order None, Odd, Even, Space must
                ' match the list built in tipo_modbus_SelectedIndexChanged.
                Select Case parita.SelectedIndex    'controlla il tipo di parita nel menu
                    Case 0
                        SerialPort1.Parity = Parity.None        'nessuna
                    Case 1
                        SerialPort1.Parity = Parity.Odd        'dispari
                    Case 2
                        SerialPort1.Parity = Parity.Even       'pari
                    Case 3
                        SerialPort1.Parity = Parity.Space       ' spazio
                End Select
            End If


            If comando.asci = True Then        'se modalita Ascii
                ' In ASCII mode index 0 means Mark, because the ASCII list puts Mark first; the
                ' other three positions map as in RTU.
                Select Case parita.SelectedIndex
                    Case 0
                        SerialPort1.Parity = Parity.Mark          'mark
                    Case 1
                        SerialPort1.Parity = Parity.Odd        'dispari
                    Case 2
                        SerialPort1.Parity = Parity.Even       'pari
                    Case 3
                        SerialPort1.Parity = Parity.Space       'spazio
                End Select
            End If

            ' Val returns 0 for empty or non-numeric text. A blank time-out therefore fails the
            ' check below, and a blank polling delay is taken as 0.
            time_serial = Val(time_com.Text)      'prende il time-out della porta COM
            tempo_poll = Val(delay_poll.Text)   'prende il delay di polling tra due messaggi Modbus


            ' Exactly 100 ms is accepted; only values below 100 are rejected.
            If time_serial < 100 Then               'controllo che time-out sia superiore a 100 ms

                If lingua_i = True Then
                    MsgBox("Errore: time-out deve essere maggiore di 100 ms", MsgBoxStyle.Exclamation)
                ElseIf lingua_e = True Then
                    MsgBox("Error: time-out must be greater of 100 ms", MsgBoxStyle.Exclamation)
                End If

            Else


                ' The time-out entered replaces the designer's ReadTimeout of 10000 ms.
                SerialPort1.ReadTimeout = time_serial   'setta il periodo di out della seriale standard

                If tempo_poll < 0 Then         'controlla che il tempo di polling sia >=0

                    If lingua_i = True Then
                        MsgBox("Errore: il valore di Polling Delay deve essere maggiore o uguale a 0", MsgBoxStyle.Exclamation)
                    ElseIf lingua_e = True Then
                        MsgBox("Error: The Polling Delay value must be greater of or equal to 0", MsgBoxStyle.Exclamation)
                    End If

                Else
                    Try
                        SerialPort1.Open()           'apre la COM
                        com_aperta = SerialPort1.IsOpen   'controlla che sia realmente aperta

                    Catch ex As Exception
                        com_aperta = False
                        ' Chiudi_com_Click re-enables the open button and the settings controls.
                        ' Its own Close call ignores errors.
                        Call Chiudi_com_Click(Me, EventArgs.Empty)
                    End Try


                    ' The LED follows SerialPort1.IsOpen, not com_aperta, so both paths out of the
                    ' Try reach the same test.
                    If SerialPort1.IsOpen = True Then  'porta aperta ? accende il LED di controllo verde
                        staus_porta.BackColor = Color.LawnGreen
                        If lingua_i = True Then
                            Lb_status.Text = "Porta Aperta"
                        ElseIf lingua_e = True Then
                            Lb_status.Text = "Port Open"
                        End If
                    Else
                        staus_porta.BackColor = Color.Gray  'porta chiusa ? accende il LED con colore diverso
                        If lingua_i = True Then
                            Lb_status.Text = "Porta Chiusa"
                            MsgBox("Errore: porta Com in uso; chiudere e riprovare", MsgBoxStyle.Exclamation)
                        ElseIf lingua_e = True Then
                            Lb_status.Text = "Port Closed"
                            MsgBox("Error: Com Port is already opened; close it and retry", MsgBoxStyle.Exclamation)

                        End If
                    End If
                End If
            End If
        Else
            'caso TCP-IP
            tempo_poll = Val(delay_poll.Text)   'prende il delay di polling tra due messaggi Modbus
            ' The TCP message counter and the query and response boxes start empty for each new
            ' socket.
            numero_messaggi_tcp = 0
            Txt_query.Text = ""
            Txt_response.Text = ""

            Chiudi_com.Enabled = True
            Apri_porta.Enabled = False

            indirizzo_ip = ""       'pulisce la variabile indirizzo IP
            porta_ip = 0            'pulisce la porta associata  al socket 

            indirizzo_ip = Txt_ip.Text                     'prende l'indirizzo del server IP

            Dim TestIP As IPAddress = Nothing                       'testa se l'indirizzo IP imposto sia corretto nella forma 
            ' TryParse accepts only a numeric address, so a host name or an empty box fails here.
            If IPAddress.TryParse(indirizzo_ip, TestIP) = False Then
                If lingua_i = True Then                         'se errato 
                    MsgBox("Indirizzo IP non corretto", MsgBoxStyle.Critical)
                Else
                    MsgBox("IP address not correct", MsgBoxStyle.Critical)
                End If
                Txt_ip.Text = ""
                Apri_porta.Enabled = True
                ' Returning here skips the block that disables the settings controls, so the
                ' address can be corrected and retried.
                Return
            End If

            ' Val yields 0 for a non-numeric port; the designer default is 502.
            porta_ip = Val(txt_port.Text)    'prende la porta sul server IP


            Try                                        'crea il client TCP-IP
                tcpClient = New System.Net.Sockets.TcpClient()
                ' BeginConnect runs asynchronously with no callback. Connected is read once the
                ' connection has finished or the time-out from time_com has passed, so a
                ' connection not finished by then takes the failure branch.
                Dim connessione As IAsyncResult = tcpClient.Client.BeginConnect(indirizzo_ip, porta_ip, Nothing, Me)
                connessione.AsyncWaitHandle.WaitOne(CInt(Val(time_com.Text)))   'attende la connessione fino al time-out

                If tcpClient.Client.Connected Then     ' se e' connesso comportamento normale
                    staus_porta.BackColor = Color.LawnGreen
                    If lingua_i = True Then
                        Lb_status.Text = "Socket Aperto"
                    ElseIf lingua_e = True Then
                        Lb_status.Text = "Socket Open"
                    End If
                Else                                  'se non e' connesso genera l'errore e pulisce le variabili per il new entry
                    tcpClient.Client.Close()
                    staus_porta.BackColor = Color.Gray
                    If lingua_i = True Then
                        Lb_status.Text = "Socket Chiuso"
                        MsgBox("Errore: Socket in uso; chiudere e riprovare", MsgBoxStyle.Exclamation)
                    ElseIf lingua_e = True Then
                        Lb_status.Text = "Socket Closed"
                        MsgBox("Error: Socket is already opened; close it and retry", MsgBoxStyle.Exclamation)
                    End If
                    Apri_porta.Enabled = True
                    Chiudi_com.Enabled = False
                    ' As for a bad address, the settings stay enabled so they can be changed and
                    ' the socket opened again.
                    Return
                End If

            Catch ex As Exception

                MsgBox(ex.Message, MsgBoxStyle.Critical)
                tcpClient.Client.Close()
            End Try
        End If


        ' This block runs after every serial attempt, failed or not, and after every TCP attempt
        ' but a failed connection. The invalid-IP return skips it too.
        time_com.Enabled = False                 'dopo l'apertura disabilita tutti i pulsanti 
        delay_poll.Enabled = False
        vel_porta.Enabled = False
        tipo_modbus.Enabled = False
        data_bit.Enabled = False
        stop_porta.Enabled = False
        parita.Enabled = False
        porta.Enabled = False
        refresh_porta.Enabled = False


    End Sub

    'pulsante chiusura porta se aperta
    Private Sub Chiudi_com_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi_com.Click

        Apri_porta.Enabled = True

        If abilita_tcp = False Then             'chiude la porta se non in modalita TCP-IP

            ' Errors from Close are ignored so the controls below are always restored.
            Try
                SerialPort1.Close()               'chiude la porta
            Catch ex As Exception

            End Try

            If lingua_i = True Then
                Lb_status.Text = "Porta Chiusa"
            ElseIf lingua_e = True Then
                Lb_status.Text = "Port Closed"  'visualizzazione porta chiusa 
            End If
            refresh_porta.Enabled = True

        Else

            ' Requires tcpClient to have been created by Apri_porta_Click.
            tcpClient.Client.Close()                   'chiude la porta in modalita TCP-IP

            If lingua_i = True Then
                Lb_status.Text = "Socket Chiuso"
            ElseIf lingua_e = True Then
                Lb_status.Text = "Socket Closed"
            End If
        End If
        staus_porta.BackColor = Color.Gray      'spegne il led verde e abilita i controlli delle porte
        time_com.Enabled = True
        delay_poll.Enabled = True
        vel_porta.Enabled = True
        tipo_modbus.Enabled = True
        data_bit.Enabled = True
        stop_porta.Enabled = True
        parita.Enabled = True
        porta.Enabled = True
        refresh_porta.Enabled = True

    End Sub

    'pulsante di apertura per le configurazione dello SWITCH
    Private Sub DipswitchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DipswitchToolStripMenuItem.Click
        If switch.Visible = False Then
            switch.Show(Me)                   'apre il form switch
        End If

    End Sub

    'chiusura del programma premendo il pulsante esci
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Cancelling keeps this form alive; the program ends by closing Introduzione instead.
        e.Cancel = True   'rimane in attesa al primo form
        Introduzione.Close()           'chiude la maschera esterna di intro
    End Sub
    'imposta i bit scelta dal menu
    Private Sub tipo_modbus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tipo_modbus.SelectedIndexChanged

        ' Each mode rebuilds both lists: RTU offers 8 data bits with None first, and ASCII offers
        ' 7 data bits with Mark first. Index 0 is selected so the Select Case in Apri_porta_Click
        ' starts from the first entry.
        If tipo_modbus.SelectedIndex = 0 Then       'se RTU, sono 8 bit data bit
            comando.rtu = True
            comando.asci = False

            parita.Items.Clear()
            parita.Items.Add("None")
            parita.Items.Add("Odd")
            parita.Items.Add("Even")
            parita.Items.Add("Space")
            parita.SelectedIndex = 0

            data_bit.Items.Clear()
            data_bit.Items.Add("8")
            data_bit.SelectedIndex = 0

        End If
        If tipo_modbus.SelectedIndex = 1 Then     ' se ASCII sono 7 data bit
            comando.rtu = False
            comando.asci = True

            parita.Items.Clear()
            parita.Items.Add("Mark")
            parita.Items.Add("Odd")
            parita.Items.Add("Even")
            parita.Items.Add("Space")
            parita.SelectedIndex = 0

            data_bit.Items.Clear()
            data_bit.Items.Add("7")
            data_bit.SelectedIndex = 0

        End If

    End Sub


    Private Sub porta_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles porta.SelectedIndexChanged
        ' Only a list item equal to "TCP-IP" switches the form to socket settings. Any other item
        ' is used as a COM port name.
        If porta.SelectedItem = "TCP-IP" Then   'premendo sul TCP-IP cambia il form per configurazione parametri 
            'mostra impostazione per utilizzare TCP-IP al posto della porta COM-PC


            Label13.Visible = True
            Text_num_mess_tcp.Visible = True
            GroupBox2.Visible = True
            GroupBox1.Visible = False

            If lingua_i = True Then
                Apri_porta.Text = "Apri Socket"         'modifica dinamica del nome del pulsante APRI - CHIUSURA e label del time-out
                Chiudi_com.Text = "Chiudi Socket"
                Label1.Text = "Stato Socket"
                Label10.Text = "Time-out(ms)"

            ElseIf lingua_e = True Then
                Apri_porta.Text = "Open Socket"
                Chiudi_com.Text = "Close Socket"
                Label1.Text = "Socket Status"
                Label10.Text = "Time-out(ms)"
            End If

            ' Apri_porta_Click and Chiudi_com_Click branch on this flag. porta is disabled while a
            ' link is open, so the flag cannot change under an open connection.
            abilita_tcp = True   'abilita dispositivo dialogo TCP-IP 

        Else

            If lingua_i = True Then
                Apri_porta.Text = "Apri Com"
                Chiudi_com.Text = "Chiudi Com"
                Label1.Text = "Stato Porta"
                Label10.Text = "Time-out porta(ms)"
            ElseIf lingua_e = True Then
                Apri_porta.Text = "Open Com"
                Chiudi_com.Text = "Close Com"
                Label1.Text = "Port Status"
                Label10.Text = "Port Time-out(ms)"
            End If
            Label13.Visible = False     ' riabilita l'apertura della porta COM-PC disabilitando la creazione del socket
            Text_num_mess_tcp.Visible = False
            GroupBox2.Visible = False
            GroupBox1.Visible = True
            abilita_tcp = False   'abilita dispositivo di dialogo COM-PC
        End If

    End Sub
    'ricarica delle porte seriali dopo aver aperto il menu a tendina
    Private Sub refresh_porta_Click(sender As System.Object, e As System.EventArgs) Handles refresh_porta.Click
        ' The list is cleared first so entries from the earlier list are not kept alongside the
        ' new ones.
        porta.Items.Clear()
        Call trova_porta()
    End Sub
End Class
End Namespace
