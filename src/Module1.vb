' Implements a Modbus master that talks to field devices over a serial port, with RTU or ASCII
' framing, or over TCP. The caller sets dispositivo.disp, and Leggi_file loads that product's
' register counts and options from an XML list. inizializza allocates the frame buffers inside
' comando, and identifica_dispositivo or a caller fills its request fields. crea_comando then
' builds the frame with its CRC, LRC or TCP header and works out how long the reply should be.
' seriale (after invia_tcp, on TCP) reads the reply, checks it, shows it and leaves each byte as
' decimal text in dati_ricevuti, where readers such as leggi_in_3011 decode it. Nearly all state
' is module-level and shared with the forms, and every exchange reuses the same buffers, so this
' call order has to be kept.
Option Explicit On
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Xml
Imports System.Reflection

Namespace Modbus
''' <summary>
''' As a Module, every member here is shared and reachable from any form without qualification, so
''' the forms read and write these fields directly.
''' </summary>
Module Module1

    ''' <summary>
    ''' Message-language switches. Most message pairs test lingua_i first and fall back to lingua_e
    ''' with ElseIf, so lingua_i wins when both are set. The query and response log lines test them
    ''' separately and can print both lines. With neither set, no message text is shown.
    ''' </summary>
    Public lingua_i As Boolean
    Public lingua_e As Boolean
    ''' <summary>
    ''' seriale sets this True on a CRC, LRC or function-code mismatch, on an exception reply and on
    ''' a TCP reply with no data. It sets it False when a serial reply's function code matches (for
    ''' ASCII, also when the LRC matches).
    ''' </summary>
    Public problema As Boolean
    ''' <summary>
    ''' Decides which form is updated after an error. device_send restores the Device form's address
    ''' box and poll buttons; terminale_send restores the terminal form's address box and start/send
    ''' buttons. Both can be set at once.
    ''' </summary>
    Public device_send As Boolean
    Public terminale_send As Boolean
    ''' <summary>
    ''' When True, crea_comando, crea_messaggio, seriale and leggi_in_3011 use the TCP header layout
    ''' and tcpClient instead of SerialPort1.
    ''' </summary>
    Public abilita_tcp As Boolean
    Public time_serial As Double
    ''' <summary>
    ''' Leggi_file stores the raw text of each XML element in a fixed slot. Slot 0 holds the code of
    ''' the product block being scanned, and slots 1 to 19 hold its fields in the order the element
    ''' tests appear.
    ''' </summary>
    Public codice_prod(30) As String
    ''' <summary>
    ''' When True, identifica_dispositivo requests the block that starts at register 30 instead of
    ''' all reg_tot registers from 0.
    ''' </summary>
    Public evento_scalatura As Boolean
    ''' <summary>
    ''' Makes Leggi_file also read the voltage and consumption limits, and lets seriale's error
    ''' branches raise errore_collaudo_comm.
    ''' </summary>
    Public collaudo As Boolean
    Public controllo As Boolean
    Public controllo_uscita As Boolean
    ''' <summary>
    ''' Milliseconds that seriale waits after handling a reply. The TCP path always waits at least 5
    ''' ms before logging, whatever this value is.
    ''' </summary>
    Public tempo_poll As Int16
    ''' <summary>
    ''' Reply bytes stored as decimal text: byte 0x2C is stored as "44". Index 0 is the slave
    ''' address (the unit id on TCP) and index 1 the function code. seriale resets every slot to "0"
    ''' first, so a decoder using Val reads 0 wherever no byte arrived.
    ''' </summary>
    Public dati_ricevuti(150) As String
    ''' <summary>
    ''' Cleared at the start of every seriale call and set by its error branches while collaudo is
    ''' on. Callers read it after the call returns.
    ''' </summary>
    Public errore_collaudo_comm As Boolean
    ''' <summary>
    ''' Signed 16-bit values that leggi_in_3011 decodes from the reply's data bytes 37 to 44.
    ''' </summary>
    Public valore_pup_3011_outan_0 As Double
    Public valore_pup_3011_outan_1 As Double
    Public valore_safe_3011_outan_0 As Double
    Public valore_safe_3011_outan_1 As Double
    ''' <summary>
    ''' 32-bit counts that leggi_in_3011 rebuilds from two registers each, low word first. Counter 3
    ''' is filled only for DAT3012.
    ''' </summary>
    Public contatore0_3011 As Long
    Public contatore1_3011 As Long
    Public contatore2_3011 As Long
    Public contatore3_3011 As Long
    ''' <summary>
    ''' One register each, filled by leggi_in_3011. Frequency 3 is read only for DAT3012.
    ''' </summary>
    Public frequenza0_3011 As Long
    Public frequenza1_3011 As Long
    Public frequenza2_3011 As Long
    Public frequenza3_3011 As Long
    ''' <summary>
    ''' Filled by leggi_in_3011 from the first register of its reply (data bytes 3 and 4).
    ''' </summary>
    Public reset_cont_3011 As Int16
    ''' <summary>
    ''' leggi_in_3011 writes tipo(1) from the high byte and tipo(0) from the low byte of one
    ''' register.
    ''' </summary>
    Public tipo(4) As Byte
    Public tipo2(4) As Byte
    Public impostazione(8) As Integer
    Public cliente_selezionato As String
    Public valore_random_calys As Double

    ''' <summary>
    ''' The one request and reply record used by every exchange. It is a Structure held in a module
    ''' field, so With comando edits it in place. The arrays inside it are allocated by inizializza
    ''' and shared by the build, send and receive steps.
    ''' </summary>
    Public comando As comandi
    ''' <summary>
    ''' Product parameters. disp picks the XML block in both loaders and the branch taken in
    ''' formattazione and identifica_dispositivo; the other fields are filled by Leggi_file.
    ''' </summary>
    Public dispositivo As parametri
    ''' <summary>
    ''' dectohex writes its result here and also returns it. A call with a digit count other than 2
    ''' or 4 returns whatever the previous call left here.
    ''' </summary>
    Public Risultato As String
    ''' <summary>
    ''' Scratch output of assegna_h. dectohex copies it straight after each call, because the next
    ''' call overwrites it.
    ''' </summary>
    Dim uscita As String
    Dim entrata As Byte
    ''' <summary>
    ''' Scratch output of assegna_D, which hextodec reads after each call.
    ''' </summary>
    Private uscita_d As Byte

    ''' <summary>
    ''' hextodec's running total. It is an Int16, so it holds values only up to 32767.
    ''' </summary>
    Public valore_decimale As Int16
    ''' <summary>
    ''' The reply as space-separated hex text, which is what Txt_response shows. An empty string
    ''' means there is nothing to display.
    ''' </summary>
    Public ricevi_messaggio As String
    ''' <summary>
    ''' Set True to end polling: after an error while a stop-on-error box is ticked, and when the
    ''' TCP socket cannot be opened.
    ''' </summary>
    Public stop_misura As Boolean
    ''' <summary>
    ''' The last format string chosen by formattazione. It is kept between calls, so an index that
    ''' matches no case returns the previous string.
    ''' </summary>
    Public formato As String
    Public com_aperta As Byte
    ''' <summary>
    ''' Target host and port for tcpClient. Both ricevi_tcp and invia_tcp connect to it on demand.
    ''' </summary>
    Public indirizzo_ip As String
    Public porta_ip As Integer
    ''' <summary>
    ''' Created once when the module is first used and reused for every TCP exchange.
    ''' </summary>
    Public tcpClient As New System.Net.Sockets.TcpClient()
    ''' <summary>
    ''' Raw TCP reply bytes. seriale zeroes all 151 slots before each exchange, so byte 7 (the
    ''' function code) stays 0 when nothing is received.
    ''' </summary>
    Public messaggio_Buffer(150) As Byte
    Public ar As IAsyncResult
    ''' <summary>
    ''' Modbus TCP transaction id. crea_comando increments it for each request, writes it into
    ''' header bytes 0 and 1, and shows it in the log lines.
    ''' </summary>
    Public numero_messaggi_tcp As Double
    Public lfw As Integer = 0

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''CALYS 500 3019   
    Public valori_default_3019_calys_rlow100(8) As Single 'Resistance low 100 Ohm    
    Public valori_default_3019_calys_rlow500(8) As Single 'Resistance low 500 Ohm   
    Public valori_default_3019_calys_rhi1000(8) As Single 'Resistance hi 1000 Ohm    
    Public valori_default_3019_calys_rhi2000(8) As Single 'Resistance hi 2000 Ohm
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''MCAL200 3019   
    Public valori_default_3019_mcal_rlow100(8) As Single 'Resistance low 100 Ohm    
    Public valori_default_3019_mcal_rlow500(8) As Single 'Resistance low 500 Ohm   
    Public valori_default_3019_mcal_rhi1000(8) As Single 'Resistance hi 1000 Ohm    
    Public valori_default_3019_mcal_rhi2000(8) As Single 'Resistance hi 2000 Ohm

    Public valori_default_10019_calys_rlow100(8) As Single 'Resistance low 100 Ohm    
    Public valori_default_10019_calys_rlow300(8) As Single 'Resistance low 300 Ohm   
    Public valori_default_10019_calys_rhi1000(8) As Single 'Resistance hi 1000 Ohm    
    Public valori_default_10019_calys_rhi2000(8) As Single 'Resistance hi 2000 Ohm
    Public valori_default_10019_mcal_rlow100(8) As Single 'Resistance low 100 Ohm    
    Public valori_default_10019_mcal_rlow300(8) As Single 'Resistance low 300 Ohm   
    Public valori_default_10019_mcal_rhi1000(8) As Single 'Resistance hi 1000 Ohm    
    Public valori_default_10019_mcal_rhi2000(8) As Single 'Resistance hi 2000 Ohm

    ''' <summary>
    ''' Finds the product block whose codice text equals dispositivo.disp and copies that block's
    ''' elements into dispositivo. If no block matches, the dispositivo fields keep their earlier
    ''' values. dispositivo.disp must be set before calling.
    ''' </summary>
    Public Sub Leggi_file()


        Dim percorso As String
        ' A prodotti.xml file next to the running assembly takes priority. Without that file, the
        ' list embedded in My.Resources.prodotti is parsed from a string instead.
        percorso = IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location) & "\prodotti.xml"
        Dim reader As XmlTextReader

        If Not File.Exists(percorso) Then
            reader = New XmlTextReader(New StringReader(My.Resources.prodotti))
        Else
            reader = New XmlTextReader(percorso)
        End If
        ' With no resolver, external DTDs and entities referenced by the XML are not fetched while
        ' reading.
        reader.XmlResolver = Nothing

        Dim trova As Boolean
        trova = False


        ' Each element test calls MoveToContent and then ReadString, which leaves the reader on
        ' that element's end tag. The tests after it then fail for that pass, so normally one
        ' field is taken per Read, and the tests need not follow the file's element order.
        While reader.Read

            ' trova becomes True at the matching codice. The next codice element sets slot 0 to ""
            ' and jumps ahead, and this test ends the loop on the following pass. Example: blocks
            ' A, B, C with disp = B. A's codice leaves "", B sets trova, and C's codice ends the
            ' scan, so only B's fields are read.
            If codice_prod(0) <> dispositivo.disp Then
                If trova Then
                    Exit While
                End If
            End If

            ' Every codice element is checked against disp. A non-matching code blanks slot 0, so
            ' the field tests below are skipped until a matching block begins.
            If reader.MoveToContent = XmlNodeType.Element And reader.Name = "codice" Then
                codice_prod(0) = reader.ReadString
                If codice_prod(0) <> dispositivo.disp Then
                    codice_prod(0) = ""
                    ' Skips the field tests for the rest of this pass.
                    GoTo Salta1
                Else
                    trova = True
                End If
            End If
            ' Field elements are taken only while slot 0 still holds the matching code, which is
            ' true from the matching codice until the next codice element.
            If codice_prod(0) = dispositivo.disp Then
                If reader.MoveToContent = XmlNodeType.Element And reader.Name = "in_analog" Then
                    codice_prod(1) = reader.ReadString
                    ' Val reads the leading number of the text, and text without one gives 0. The
                    ' count fields are Byte, so the XML values must stay within 0 to 255.
                    dispositivo.n_analog_i = Val(codice_prod(1))
                End If
                If reader.MoveToContent = XmlNodeType.Element And reader.Name = "out_analog" Then
                    codice_prod(2) = reader.ReadString
                    dispositivo.n_analog_o = Val(codice_prod(2))
                End If
                If reader.MoveToContent = XmlNodeType.Element And reader.Name = "in_digital" Then
                    codice_prod(3) = reader.ReadString
                    dispositivo.n_dig_i = Val(codice_prod(3))
                End If
                If reader.MoveToContent = XmlNodeType.Element And reader.Name = "out_digital" Then
                    codice_prod(4) = reader.ReadString
                    dispositivo.n_dig_o = Val(codice_prod(4))
                End If
                If reader.MoveToContent = XmlNodeType.Element And reader.Name = "reg_tot" Then
                    codice_prod(5) = reader.ReadString
                    dispositivo.reg_tot = Val(codice_prod(5))
                End If
                If reader.MoveToContent = XmlNodeType.Element And reader.Name = "reg_ai" Then
                    codice_prod(6) = reader.ReadString
                    dispositivo.reg_input_an = Val(codice_prod(6))
                End If
                If reader.MoveToContent = XmlNodeType.Element And reader.Name = "reg_ao" Then
                    codice_prod(7) = reader.ReadString
                    dispositivo.reg_output_an = Val(codice_prod(7))
                End If
                If reader.MoveToContent = XmlNodeType.Element And reader.Name = "reg_di" Then
                    codice_prod(8) = reader.ReadString
                    dispositivo.reg_input_dig = Val(codice_prod(8))
                End If
                If reader.MoveToContent = XmlNodeType.Element And reader.Name = "reg_do" Then
                    codice_prod(9) = reader.ReadString
                    dispositivo.reg_output_dig = Val(codice_prod(9))
                End If
                If reader.MoveToContent = XmlNodeType.Element And reader.Name = "scale" Then
                    codice_prod(10) = reader.ReadString
                    ' Only the exact text "ON" or "OFF" changes scalatura. Any other text leaves
                    ' the value loaded for an earlier product. cjc and contatori below follow the
                    ' same rule.
                    If codice_prod(10) = "OFF" Then
                        dispositivo.scalatura = False
                    End If
                    If codice_prod(10) = "ON" Then
                        dispositivo.scalatura = True
                    End If
                End If
                If reader.MoveToContent = XmlNodeType.Element And reader.Name = "tipo" Then
                    codice_prod(11) = reader.ReadString
                    Dim indice_tipo As Byte
                    indice_tipo = 0
                    ' Each line of the element becomes one entry. Entry 0 is the text before the
                    ' first line break and is not trimmed; the later entries lose their leading
                    ' spaces. Example: a line break, "  A", a line break, "  B" gives ("", "A",
                    ' "B").
                    dispositivo.tipo_input = Split(codice_prod(11), vbCrLf)
                    Dim ultimo_tipo As Byte
                    ' ultimo_tipo is a Byte, so the list can hold at most 255 lines after the
                    ' first.
                    ultimo_tipo = UBound(dispositivo.tipo_input)
                    For indice_tipo = 1 To ultimo_tipo
                        dispositivo.tipo_input(indice_tipo) = LTrim(dispositivo.tipo_input(indice_tipo))
                    Next
                End If
                If reader.MoveToContent = XmlNodeType.Element And reader.Name = "cjc" Then
                    codice_prod(12) = reader.ReadString
                    If codice_prod(12) = "OFF" Then
                        dispositivo.cjc = False
                    End If
                    If codice_prod(12) = "ON" Then
                        dispositivo.cjc = True
                    End If
                End If
                If reader.MoveToContent = XmlNodeType.Element And reader.Name = "descr" Then
                    codice_prod(13) = reader.ReadString
                    dispositivo.descrizione = codice_prod(13)
                End If

                If reader.MoveToContent = XmlNodeType.Element And reader.Name = "contatori" Then
                    codice_prod(14) = reader.ReadString
                    If codice_prod(14) = "OFF" Then
                        dispositivo.contatori = False
                    End If
                    If codice_prod(14) = "ON" Then
                        dispositivo.contatori = True
                    End If
                End If

                ' The voltage and consumption limits are read only while collaudo is set.
                ' Otherwise they keep the values from an earlier call.
                If collaudo Then
                    If reader.MoveToContent = XmlNodeType.Element And reader.Name = "voltmin" Then
                        codice_prod(15) = reader.ReadString
                        dispositivo.voltmin = Val(codice_prod(15))
                    End If
                    If reader.MoveToContent = XmlNodeType.Element And reader.Name = "voltmax" Then
                        codice_prod(16) = reader.ReadString
                        dispositivo.voltmax = Val(codice_prod(16))
                    End If
                    If reader.MoveToContent = XmlNodeType.Element And reader.Name = "consumov24" Then
                        codice_prod(17) = reader.ReadString
                        dispositivo.consumov24 = Val(codice_prod(17))
                    End If
                    If reader.MoveToContent = XmlNodeType.Element And reader.Name = "consumovmin" Then
                        codice_prod(18) = reader.ReadString
                        dispositivo.consumovmin = Val(codice_prod(18))
                    End If
                    If reader.MoveToContent = XmlNodeType.Element And reader.Name = "consumovmax" Then
                        codice_prod(19) = reader.ReadString
                        dispositivo.consumovmax = Val(codice_prod(19))
                    End If
                End If

            End If
Salta1:
        End While
        ' Closes the reader and, with it, the file or string it wraps.
        reader.Close()
    End Sub

    ''' <summary>
    ''' Uses the same block scan as Leggi_file, on default_dati_3019.xml or the embedded
    ''' default_dati_3019 resource. It fills eight values per element into the DAT3019 or DAT10019
    ''' arrays. For any other disp the block can be found, but nothing is stored.
    ''' </summary>
    Public Sub Leggi_dati_3019_10019()
        Dim percorso As String
        percorso = IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location) & "\default_dati_3019.xml"
        Dim reader As XmlTextReader
        Dim prodotto_selezionato As String
        ' Unlike Leggi_file's slot 0, the current code is a local reset to "" on every call, so
        ' each scan starts fresh.
        prodotto_selezionato = ""
        If Not File.Exists(percorso) Then
            reader = New XmlTextReader(New StringReader(My.Resources.default_dati_3019))
        Else
            reader = New XmlTextReader(percorso)
        End If
        reader.XmlResolver = Nothing

        Dim trova As Boolean
        trova = False
        Dim valori_letti() As String

        While reader.Read

            ' Ends the scan on the pass after the first codice that follows the matching block,
            ' exactly as in Leggi_file.
            If prodotto_selezionato <> dispositivo.disp Then
                If trova Then
                    Exit While
                End If
            End If

            If reader.MoveToContent = XmlNodeType.Element And reader.Name = "codice" Then
                prodotto_selezionato = reader.ReadString
                If prodotto_selezionato <> dispositivo.disp Then
                    prodotto_selezionato = ""
                    GoTo Salta1
                Else
                    trova = True
                End If
            End If
            If prodotto_selezionato = dispositivo.disp Then
                If reader.MoveToContent = XmlNodeType.Element And reader.Name = "valori_mcal200_rlow100" Then
                    Dim contatore As Byte
                    contatore = 0
                    ' Example: a line break, " 1.5", a line break, " 2.5". Entry 1 becomes "1.5"
                    ' and goes to slot 0, and entry 2 goes to slot 1. Entry 0, the text before the
                    ' first break, is never stored.
                    valori_letti = Split(reader.ReadString, vbCrLf)
                    Dim ultimo_valore As Byte
                    ' ultimo_valore is a Byte, so an element can have at most 255 lines after the
                    ' first.
                    ultimo_valore = UBound(valori_letti)
                    For contatore = 1 To ultimo_valore
                        valori_letti(contatore) = LTrim(valori_letti(contatore))
                        If contatore > 0 And contatore <= 8 Then
                            If dispositivo.disp = "DAT3019" Then
                                valori_default_3019_mcal_rlow100(contatore - 1) = Val(valori_letti(contatore))
                            End If
                            If dispositivo.disp = "DAT10019" Then
                                valori_default_10019_mcal_rlow100(contatore - 1) = Val(valori_letti(contatore))
                            End If
                        End If
                    Next
                End If
                If reader.MoveToContent = XmlNodeType.Element And reader.Name = "valori_mcal200_rlow500" Then
                    Dim contatore As Byte
                    contatore = 0
                    valori_letti = Split(reader.ReadString, vbCrLf)
                    Dim ultimo_valore As Byte
                    ultimo_valore = UBound(valori_letti)
                    For contatore = 1 To ultimo_valore
                        valori_letti(contatore) = LTrim(valori_letti(contatore))
                        If contatore > 0 And contatore <= 8 Then
                            If dispositivo.disp = "DAT3019" Then
                                valori_default_3019_mcal_rlow500(contatore - 1) = Val(valori_letti(contatore))
                            End If
                            If dispositivo.disp = "DAT10019" Then
                                ' For DAT10019 this rlow500 element fills the rlow300 array, so
                                ' the XML element name and the array name differ here.
                                valori_default_10019_mcal_rlow300(contatore - 1) = Val(valori_letti(contatore))
                            End If
                        End If
                    Next
                End If

                ' This block and the ones after it repeat the same pattern for the other element
                ' names. Each pairs one XML element with one 3019 array and one 10019 array.
                If reader.MoveToContent = XmlNodeType.Element And reader.Name = "valori_calys_rlow100" Then
                    Dim contatore As Byte
                    contatore = 0
                    valori_letti = Split(reader.ReadString, vbCrLf)
                    Dim ultimo_valore As Byte
                    ultimo_valore = UBound(valori_letti)
                    For contatore = 1 To ultimo_valore
                        valori_letti(contatore) = LTrim(valori_letti(contatore))
                        If contatore > 0 And contatore <= 8 Then
                            If dispositivo.disp = "DAT3019" Then
                                valori_default_3019_calys_rlow100(contatore - 1) = Val(valori_letti(contatore))
                            End If
                            If dispositivo.disp = "DAT10019" Then
                                valori_default_10019_calys_rlow100(contatore - 1) = Val(valori_letti(contatore))
                            End If
                        End If
                    Next
                End If
                If reader.MoveToContent = XmlNodeType.Element And reader.Name = "valori_calys_rlow500" Then
                    Dim contatore As Byte
                    contatore = 0
                    valori_letti = Split(reader.ReadString, vbCrLf)
                    Dim ultimo_valore As Byte
                    ultimo_valore = UBound(valori_letti)
                    For contatore = 1 To ultimo_valore
                        valori_letti(contatore) = LTrim(valori_letti(contatore))
                        If contatore > 0 And contatore <= 8 Then
                            If dispositivo.disp = "DAT3019" Then
                                valori_default_3019_calys_rlow500(contatore - 1) = Val(valori_letti(contatore))
                            End If
                            If dispositivo.disp = "DAT10019" Then
                                valori_default_10019_calys_rlow300(contatore - 1) = Val(valori_letti(contatore))
                            End If

                        End If
                    Next
                End If

                If reader.MoveToContent = XmlNodeType.Element And reader.Name = "valori_mcal200_rhi1000" Then
                    Dim contatore As Byte
                    contatore = 0
                    valori_letti = Split(reader.ReadString, vbCrLf)
                    Dim ultimo_valore As Byte
                    ultimo_valore = UBound(valori_letti)
                    For contatore = 1 To ultimo_valore
                        valori_letti(contatore) = LTrim(valori_letti(contatore))
                        If contatore > 0 And contatore <= 8 Then
                            If dispositivo.disp = "DAT3019" Then
                                valori_default_3019_mcal_rhi1000(contatore - 1) = Val(valori_letti(contatore))
                            End If
                            If dispositivo.disp = "DAT10019" Then
                                valori_default_10019_mcal_rhi1000(contatore - 1) = Val(valori_letti(contatore))
                            End If

                        End If
                    Next
                End If
                If reader.MoveToContent = XmlNodeType.Element And reader.Name = "valori_mcal200_rhi2000" Then
                    Dim contatore As Byte
                    contatore = 0
                    valori_letti = Split(reader.ReadString, vbCrLf)
                    Dim ultimo_valore As Byte
                    ultimo_valore = UBound(valori_letti)
                    For contatore = 1 To ultimo_valore
                        valori_letti(contatore) = LTrim(valori_letti(contatore))
                        If contatore > 0 And contatore <= 8 Then
                            If dispositivo.disp = "DAT3019" Then
                                valori_default_3019_mcal_rhi2000(contatore - 1) = Val(valori_letti(contatore))
                            End If
                            If dispositivo.disp = "DAT10019" Then
                                valori_default_10019_mcal_rhi2000(contatore - 1) = Val(valori_letti(contatore))
                            End If

                        End If
                    Next
                End If
                If reader.MoveToContent = XmlNodeType.Element And reader.Name = "valori_calys_rhi1000" Then
                    Dim contatore As Byte
                    contatore = 0
                    valori_letti = Split(reader.ReadString, vbCrLf)
                    Dim ultimo_valore As Byte
                    ultimo_valore = UBound(valori_letti)
                    For contatore = 1 To ultimo_valore
                        valori_letti(contatore) = LTrim(valori_letti(contatore))
                        If contatore > 0 And contatore <= 8 Then
                            If dispositivo.disp = "DAT3019" Then
                                valori_default_3019_calys_rhi1000(contatore - 1) = Val(valori_letti(contatore))
                            End If
                            If dispositivo.disp = "DAT10019" Then
                                valori_default_10019_calys_rhi1000(contatore - 1) = Val(valori_letti(contatore))
                            End If
                        End If
                    Next
                End If
                If reader.MoveToContent = XmlNodeType.Element And reader.Name = "valori_calys_rhi2000" Then
                    Dim contatore As Byte
                    contatore = 0
                    valori_letti = Split(reader.ReadString, vbCrLf)
                    Dim ultimo_valore As Byte
                    ultimo_valore = UBound(valori_letti)
                    For contatore = 1 To ultimo_valore
                        valori_letti(contatore) = LTrim(valori_letti(contatore))
                        If contatore > 0 And contatore <= 8 Then
                            If dispositivo.disp = "DAT3019" Then
                                valori_default_3019_calys_rhi2000(contatore - 1) = Val(valori_letti(contatore))
                            End If
                            If dispositivo.disp = "DAT10019" Then
                                valori_default_10019_calys_rhi2000(contatore - 1) = Val(valori_letti(contatore))
                            End If
                        End If
                    Next
                End If
            End If
Salta1:
        End While
        ' Releases the file or string reader once the matching block has been read or the end of
        ' the input is reached.
        reader.Close()
    End Sub


    ''' <summary>
    ''' Fills Form1.porta with the ports the user can choose from. A generic COM1 to COM256 list is
    ''' used when Chk_porte is unticked, when port enumeration throws, or when no port is found or
    ''' none can be opened. Otherwise only ports that actually opened are listed. "TCP-IP" is always
    ''' added last and index 0 is selected.
    ''' </summary>
    Public Sub trova_porta()
        If Not Introduzione.Chk_porte.Checked Then
            If lingua_i Then
                MsgBox("Attenzione: verrà caricata una lista generica di porte; collegare una Porta Com libera o chiudere il software che sta usando la porta, poi cliccare il pulsante Aggiorna Lista Porte COM", MsgBoxStyle.Critical)
            ElseIf lingua_e Then
                MsgBox("Warning: it will be loaded a generic list of COM port; connect an active com port or close the software using the port, then click the button Refresh COM", MsgBoxStyle.Critical)
            End If

            Dim numero_com As Int32
            ' Without probing, the list is COM1 to COM256 followed by TCP-IP. Exit Sub skips the
            ' enumeration below.
            For numero_com = 1 To 256
                Form1.porta.Items.Add("COM" & numero_com)
            Next
            Form1.porta.Enabled = True
            Form1.Apri_porta.Enabled = True
            Form1.porta.Items.Add("TCP-IP")
            Form1.porta.SelectedIndex = 0
            Exit Sub
        End If

        Dim AvailablePorts() As String
        Try
            AvailablePorts = System.IO.Ports.SerialPort.GetPortNames()
        Catch ex As Exception
            ' The message box shows Yes/No/Cancel buttons, but the answer is not read. The generic
            ' list always follows.
            MsgBox(ex.Message, MsgBoxStyle.YesNoCancel)
            Dim numero_com As Int32
            For numero_com = 1 To 256
                Form1.porta.Items.Add("COM" & numero_com)
            Next
            Form1.porta.Items.Add("TCP-IP")
            Form1.porta.SelectedIndex = 0
            Form1.porta.Enabled = True
            Form1.Apri_porta.Enabled = True
            Exit Sub
        End Try


        If AvailablePorts.Length > 0 Then

            Dim indice_porte As Int32
            Dim vet_porte(256) As Double
            For indice_porte = 0 To UBound(AvailablePorts)
                ' Remove(0, 3) drops the "COM" prefix and Val reads the number that follows.
                ' Example: names "COM10" and "COM3" give 10 and 3, and after the sort the names
                ' are "COM3" and "COM10" with numbers 3 and 10.
                vet_porte(indice_porte) = Val(AvailablePorts(indice_porte).Remove(0, 3))
            Next
            ' Only the first Length slots are sorted. The remaining slots of the 257-element array
            ' are zero and would otherwise sort to the front. The names are sorted along, so each
            ' probed name is the one listed.
            Array.Sort(vet_porte, AvailablePorts, 0, AvailablePorts.Length)
            Dim indice_prova As Int32
            ' Each port is opened and closed again as a probe. A port whose Open throws is
            ' reported and skipped by Continue For, so it is not listed. A listed entry is rebuilt
            ' from its number, for example "COM" & 3 gives "COM3".
            For indice_prova = 0 To UBound(AvailablePorts)
                Form1.SerialPort1.PortName = AvailablePorts(indice_prova)
                If Not Form1.SerialPort1.IsOpen Then
                    Try
                        Form1.SerialPort1.Open()
                        If Form1.SerialPort1.IsOpen Then
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Continue For
                    End Try
                    Form1.SerialPort1.Close()
                End If
                Form1.porta.Items.Add("COM" & vet_porte(indice_prova))
            Next
            Try
                ' With no COM entry added (every probe failed), setting index 0 throws. The jump
                ' then lands in the generic-list branch below.
                Form1.porta.SelectedIndex = 0
            Catch ex As Exception
                GoTo salta1
            End Try

        Else
' Reached when enumeration finds no ports, or by the jump above when none could be opened. Either
' way the user is warned and the generic list is loaded.
salta1:
            If lingua_i Then
                MsgBox("Porta com non disponibile o in uso; verrà caricata una lista generica di porte; collegare una Porta Com libera o chiudere il software che sta usando la porta, poi cliccare il pulsante Aggiorna Lista Porte COM", MsgBoxStyle.Critical)
            ElseIf lingua_e Then
                MsgBox("Com Port Not available or used; it will be loaded a generic list of COM port; connect an active com port or close the software using the port, then click the button Refresh COM", MsgBoxStyle.Critical)
            End If
            Dim numero_com As Int32
            For numero_com = 1 To 256
                Form1.porta.Items.Add("COM" & numero_com)
            Next

            Form1.porta.Enabled = True
            Form1.Apri_porta.Enabled = True
        End If
        ' TCP-IP is appended after whichever COM list was built, so selecting index 0 picks the
        ' first COM entry.
        Form1.porta.Items.Add("TCP-IP")
        Form1.porta.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Turns the frame that crea_comando left in comando into two strings: spaced hex text in
    ''' .messaggio for display, and the send form (messaggio_rtu or messaggio_asci). It only reads
    ''' crc1, crc2 and lrc, so the checksum must already be computed. RTU and TCP use vettore_crc;
    ''' ASCII uses vettore_lrc.
    ''' </summary>
    Public Sub crea_messaggio()
        ' Holds one two-digit hex string per frame position. Positions reach lung_buff + 2 on the
        ' RTU path, so lung_buff must stay at or below 40 there. Slots that were not cleared are
        ' Nothing, which concatenates as an empty string.
        Dim ris_crc(42) As String
        For num_r = 0 To 39
            ris_crc(num_r) = ""
        Next

        If comando.rtu Then
            With comando
                .messaggio = ""
                If Not abilita_tcp Then
                    ' Position lung_buff is skipped. Position lung_buff + 1 shows crc2 (the low
                    ' byte) and lung_buff + 2 shows crc1 (the high byte), matching the order on
                    ' the wire. Example with lung_buff 6: bytes 0 to 5 are shown, then the low CRC
                    ' byte, then the high CRC byte.
                    For inc_messaggio = 0 To .lung_buff + 2
                        ris_crc(inc_messaggio) = dectohex(.vettore_crc(inc_messaggio), 2) & ris_crc(inc_messaggio)
                        If inc_messaggio <> .lung_buff Then
                            If inc_messaggio = .lung_buff + 1 Then
                                ris_crc(inc_messaggio) = dectohex(.crc2, 2)
                            End If
                            If inc_messaggio = .lung_buff + 2 Then
                                ris_crc(inc_messaggio) = dectohex(.crc1, 2)
                            End If
                            .messaggio = .messaggio & " " & ris_crc(inc_messaggio)
                        End If
                    Next
                    comando.messaggio_rtu = ""
                    ' ChrW turns each byte 0 to 255 into one char. seriale writes this string with
                    ' code page 28591 (ISO-8859-1), which maps each such char back to the same
                    ' single byte.
                    For ib = 0 To comando.lung_buff + 2
                        If ib <> comando.lung_buff Then
                            If ib <= comando.lung_buff - 1 Then
                                comando.messaggio_rtu = .messaggio_rtu & ChrW(.vettore_crc(ib))
                            End If
                        End If
                        If ib = .lung_buff + 1 Then
                            .messaggio_rtu = .messaggio_rtu & ChrW(.crc2)
                        End If
                        If ib = .lung_buff + 2 Then
                            .messaggio_rtu = .messaggio_rtu & ChrW(.crc1)
                        End If
                    Next
                Else
                    ' Displays bytes 6 to lung_buff + 5, that is the unit id and the PDU, and
                    ' leaves out the 6-byte header. The last pass, at lung_buff + 6, is converted
                    ' but not appended.
                    For inc_messaggio = 6 To comando.lung_buff + 6
                        If comando.funzion_ter = &HF Or comando.funzion_ter = &H10 Then
                            ris_crc(inc_messaggio - 6) = dectohex(comando.vettore_crc(inc_messaggio), 2) & ris_crc(inc_messaggio - 6)
                        Else
                            ris_crc(inc_messaggio - 6) = dectohex(comando.vettore_crc(inc_messaggio), 2) & ris_crc(inc_messaggio - 6)
                        End If


                        If inc_messaggio <> .lung_buff + 6 Then
                            .messaggio = .messaggio & " " & ris_crc(inc_messaggio - 6)
                        End If
                    Next
                    comando.messaggio_rtu = ""
                    ' Holds the full header plus PDU, lung_buff + 6 chars. invia_tcp sends the
                    ' bytes straight from vettore_crc, not from this string.
                    For ib = 0 To comando.lung_buff + 6 - 1
                        If ib <> comando.lung_buff + 6 Then
                            comando.messaggio_rtu = comando.messaggio_rtu & ChrW(comando.vettore_crc(ib))
                        End If
                    Next
                End If
            End With
        End If
        ' Example: address 1, function 3, start 0, count 10 gives bytes 01 03 00 00 00 0A and LRC
        ' F2. messaggio_asci becomes ":01030000000AF2" followed by CR LF, and .messaggio becomes
        ' ": 01 03 00 00 00 0A F2".
        If comando.asci Then
            With comando
                .messaggio = ":"
                Dim indice As Int32
                For indice = 0 To .lung_buff
                    If indice = .lung_buff Then
                        ris_crc(indice) = dectohex(.lrc, 2)
                    Else
                        ris_crc(indice) = dectohex(.vettore_lrc(indice), 2) & ris_crc(indice)
                    End If
                    comando.messaggio = .messaggio & " " & ris_crc(indice)
                Next
                comando.messaggio_asci = ":"
                Dim indice2 As Int32
                For indice2 = 0 To .lung_buff
                    If indice2 = .lung_buff Then
                        .messaggio_asci = .messaggio_asci & dectohex(.lrc, 2) & vbCrLf
                    Else
                        .messaggio_asci = .messaggio_asci & dectohex(.vettore_lrc(indice2), 2)
                    End If
                Next
            End With
        End If
    End Sub

    ''' <summary>
    ''' Adds the first l_buff bytes, keeps the low byte of the sum and takes its two's complement
    ''' (256 minus the sum). The result is stored in comando.lrc and also returned; callers read
    ''' comando.lrc. Example: a sum of 14 gives 242 (F2). A low byte of 0 gives 256, which is
    ''' clamped to 0.
    ''' </summary>
    Public Function calcola_lrc(ByVal vettore_lrc() As Byte, ByVal l_buff As Byte) As Byte
        Dim sum As Int32
        For rif_vettore = 0 To l_buff - 1
            sum = sum + vettore_lrc(rif_vettore)
        Next
        sum = sum And &HFF
        comando.lrc = &HFF - sum + 1
        If comando.lrc > 255 Then
            comando.lrc = 0
        End If
        Return comando.lrc
    End Function
    ''' <summary>
    ''' Computes the Modbus CRC-16: start at FFFF, XOR in each of the first l_buff bytes, then shift
    ''' 8 times, XOR-ing the reflected polynomial A001 whenever the bit shifted out was 1. crc1
    ''' receives the high byte and crc2 the low byte, which is sent first. Callers read both fields
    ''' rather than the return value.
    ''' </summary>
    Public Function calcola_crc(ByVal vettore_crc() As Byte, ByVal l_buff As Byte) As Byte
        Dim crc As Int32
        crc = &HFFFF

        For rif_vettore = 0 To l_buff - 1
            crc = crc Xor vettore_crc(rif_vettore)
            For i = 1 To 8
                ' A nonzero result of the And converts to True, so this tests the bit about to be
                ' shifted out.
                If (crc And 1) Then
                    crc = crc >> 1
                    crc = crc Xor &HA001
                Else
                    crc = crc >> 1
                End If
            Next i
        Next rif_vettore
        ' The division yields a Double, but the result is exact because the masked value is a
        ' multiple of 256. Example: a CRC of CDC5 gives crc1 CD and crc2 C5.
        comando.crc1 = (crc And &HFF00) / 256
        comando.crc2 = crc And &HFF
        calcola_crc = comando.crc2
    End Function

    ''' <summary>
    ''' Splits the value into four hex digits by dividing in turn by 4096, 256 and 16, mapping each
    ''' digit through assegna_h. cifre 4 returns all four digits and cifre 2 the lowest two.
    ''' Negative input has 65536 added first, so -1 gives "FFFF". Example: 300 with cifre 2 splits
    ''' into digits 0, 1, 2 and 12 and returns "2C", only the low byte.
    ''' </summary>
    Public Function dectohex(ByVal valorehex As Integer, ByVal cifre As Byte) As String
        If valorehex < 0 Then
            valorehex += 65536
        End If
        Dim cifra_3, cifra_2 As Byte
        Dim cifra_1 As Byte = Int(valorehex / &H1000)
        assegna_h(cifra_1)
        Dim valore_l, valore_h, valore_lb As Char
        ' Assigning the String to a Char takes its one character. Each digit is captured right
        ' after its assegna_h call, because the next call overwrites uscita.
        Dim valore_mb As Char = uscita
        cifra_2 = Int((valorehex - &H1000 * cifra_1) / &H100)
        assegna_h(cifra_2)
        valore_lb = uscita
        cifra_3 = Int((valorehex - &H1000 * cifra_1 - &H100 * cifra_2) / &H10)
        assegna_h(cifra_3)
        valore_h = uscita
        assegna_h(valorehex - &H1000 * cifra_1 - &H100 * cifra_2 - &H10 * cifra_3)
        valore_l = uscita
        If cifre = 4 Then
            Risultato = valore_mb & valore_lb & valore_h & valore_l
        End If
        If cifre = 2 Then
            Risultato = valore_h & valore_l
        End If
        Return Risultato
    End Function
    ''' <summary>
    ''' Maps 0 to 15 onto "0" to "F" in uscita. Any other value leaves uscita holding the previous
    ''' digit. dectohex reads uscita and ignores the return value.
    ''' </summary>
    Private Function assegna_h(ByVal entrata As Byte) As String
        If entrata = 0 Then uscita = "0"
        If entrata = 1 Then uscita = "1"
        If entrata = 2 Then uscita = "2"
        If entrata = 3 Then uscita = "3"
        If entrata = 4 Then uscita = "4"
        If entrata = 5 Then uscita = "5"
        If entrata = 6 Then uscita = "6"
        If entrata = 7 Then uscita = "7"
        If entrata = 8 Then uscita = "8"
        If entrata = 9 Then uscita = "9"
        If entrata = 10 Then uscita = "A"
        If entrata = 11 Then uscita = "B"
        If entrata = 12 Then uscita = "C"
        If entrata = 13 Then uscita = "D"
        If entrata = 14 Then uscita = "E"
        If entrata = 15 Then uscita = "F"
        Return uscita
    End Function

    ''' <summary>
    ''' Waits on the wall clock while calling DoEvents, so the window keeps repainting and
    ''' processing events, clicks included, during the wait. Because of this, event handlers can run
    ''' in the middle of an exchange and see the shared module state at that point.
    ''' </summary>
    Public Sub delay(ByVal millisecondi As Long)
        Dim attesa_delay As Date
        attesa_delay = Now
        attesa_delay = attesa_delay.AddMilliseconds(millisecondi)
        Do While Now <= attesa_delay
            Application.DoEvents()
        Loop
    End Sub


    ''' <summary>
    ''' Takes the first cifre characters from the left and weights each by 16 raised to the number
    ''' of places after it. Example: "2C" with 2 digits gives 2*16 + 12 = 44. Only digits and
    ''' uppercase A to F are recognised; any other character reuses the previous value of uscita_d.
    ''' In this module it is only called with 2 digits, so results stay within 0 to 255.
    ''' </summary>
    Public Function hextodec(ByVal valore_hex As String, ByVal cifre As Byte) As Int16
        Dim val_hex(5) As Char
        valore_decimale = 0
        For cic = 1 To cifre
            val_hex(cic) = Mid(valore_hex, cic, 1)
            assegna_D(val_hex(cic))
            valore_decimale = (valore_decimale + (16 ^ (cifre - cic)) * uscita_d)
        Next
        Return valore_decimale
    End Function


    ''' <summary>
    ''' Maps "0" to "F" onto 0 to 15 in uscita_d. Lowercase letters and other text leave uscita_d
    ''' unchanged.
    ''' </summary>
    Private Function assegna_D(ByVal entrata_h As String) As Byte
        If entrata_h = "0" Then uscita_d = 0
        If entrata_h = "1" Then uscita_d = 1
        If entrata_h = "2" Then uscita_d = 2
        If entrata_h = "3" Then uscita_d = 3
        If entrata_h = "4" Then uscita_d = 4
        If entrata_h = "5" Then uscita_d = 5
        If entrata_h = "6" Then uscita_d = 6
        If entrata_h = "7" Then uscita_d = 7
        If entrata_h = "8" Then uscita_d = 8
        If entrata_h = "9" Then uscita_d = 9
        If entrata_h = "A" Then uscita_d = 10
        If entrata_h = "B" Then uscita_d = 11
        If entrata_h = "C" Then uscita_d = 12
        If entrata_h = "D" Then uscita_d = 13
        If entrata_h = "E" Then uscita_d = 14
        If entrata_h = "F" Then uscita_d = 15
        Return uscita_d
    End Function

    ''' <summary>
    ''' Allocates new comando buffers: 33 value slots and 151 bytes each for the RTU and ASCII
    ''' frames. It resets the address to 1 and clears the request fields. It must run before
    ''' identifica_dispositivo, crea_comando or seriale, which all index these arrays. rtu and asci
    ''' are left as they were.
    ''' </summary>
    Public Sub inizializza()
        ReDim comando.bite_val(32)
        ReDim comando.vettore_lrc(150)
        ReDim comando.vettore_crc(150)
        With comando
            .indirizzo_ter = 1
            .funzion_ter = 0
            .start_low_ter = 0
            .start_hi_ter = 0
            .n_reg_low_ter = 0
            .n_reg_hi_ter = 0
            .byte_count_ter = 0
            For ind_bite = 0 To 31
                .bite_val(ind_bite) = 0
            Next
            If comando.rtu Then
                For ind_crc = 0 To 149
                    .vettore_crc(ind_crc) = 0
                Next
            End If
            If comando.asci Then
                For ind_lrc = 0 To 149
                    .vettore_lrc(ind_lrc) = 0
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Builds the request frame from comando's fields into vettore_crc (RTU and TCP) or vettore_lrc
    ''' (ASCII), adds the checksum or TCP header, renders it through crea_messaggio and shows it in
    ''' Txt_query. It also sets numero_bite, the reply length that seriale and ricevi_tcp wait for.
    ''' Each field written into a frame slot must be within 0 to 255, because the buffers are Byte
    ''' arrays.
    ''' </summary>
    Public Sub crea_comando()
        Dim num_byte As Single
        If Not abilita_tcp Then
            If comando.rtu Then
                With comando
                    .lung_buff = 0
                    ' Function codes outside the listed cases leave lung_buff at 0, so the frame
                    ' is empty and only the CRC of nothing is produced.
                    Select Case .funzion_ter
                        ' Functions 1 to 6 share one six-byte layout. For 5 and 6, the n_reg
                        ' fields fill the last two slots.
                        Case 1, 2, 3, 4, 5, 6
                            .lung_buff = 6
                            For indice = 0 To .lung_buff - 1
                                If indice = 0 Then
                                    .vettore_crc(0) = .indirizzo_ter
                                End If
                                If indice = 1 Then
                                    .vettore_crc(1) = .funzion_ter
                                End If
                                If indice = 2 Then
                                    .vettore_crc(2) = .start_hi_ter
                                End If
                                If indice = 3 Then
                                    .vettore_crc(3) = .start_low_ter
                                End If
                                If indice = 4 Then
                                    .vettore_crc(4) = .n_reg_hi_ter
                                End If
                                If indice = 5 Then
                                    .vettore_crc(5) = .n_reg_low_ter
                                End If
                            Next
                        Case 15, 16
                            ' Adds the byte count and the values. Example: byte_count 4 gives
                            ' lung_buff 11, with bite_val(0) to bite_val(3) in slots 7 to 10.
                            comando.lung_buff = 7 + comando.byte_count_ter
                            For indice = 0 To .lung_buff - 1
                                If indice = 0 Then
                                    .vettore_crc(0) = .indirizzo_ter
                                End If
                                If indice = 1 Then
                                    .vettore_crc(1) = .funzion_ter
                                End If
                                If indice = 2 Then
                                    .vettore_crc(2) = .start_hi_ter
                                End If
                                If indice = 3 Then
                                    .vettore_crc(3) = .start_low_ter
                                End If
                                If indice = 4 Then
                                    .vettore_crc(4) = .n_reg_hi_ter
                                End If
                                If indice = 5 Then
                                    .vettore_crc(5) = .n_reg_low_ter
                                End If
                                If indice = 6 Then
                                    .vettore_crc(6) = .byte_count_ter
                                End If
                                If indice > 6 And indice < .lung_buff Then
                                    .vettore_crc(indice) = comando.bite_val(indice - 7)
                                End If
                            Next
                        Case 23
                            ' Function 23 carries two address/count pairs: the first in slots 2 to
                            ' 5 and the _w23 pair in slots 6 to 9. The byte count goes in slot 10
                            ' and the values start at slot 11.
                            comando.lung_buff = 11 + comando.byte_count_ter
                            For indice = 0 To .lung_buff - 1
                                If indice = 0 Then
                                    .vettore_crc(0) = .indirizzo_ter
                                End If
                                If indice = 1 Then
                                    .vettore_crc(1) = .funzion_ter
                                End If
                                If indice = 2 Then
                                    .vettore_crc(2) = .start_hi_ter
                                End If
                                If indice = 3 Then
                                    .vettore_crc(3) = .start_low_ter
                                End If
                                If indice = 4 Then
                                    .vettore_crc(4) = .n_reg_hi_ter
                                End If
                                If indice = 5 Then
                                    .vettore_crc(5) = .n_reg_low_ter
                                End If
                                If indice = 6 Then
                                    .vettore_crc(6) = .start_hi_ter_w23
                                End If
                                If indice = 7 Then
                                    .vettore_crc(7) = .start_low_ter_w23
                                End If
                                If indice = 8 Then
                                    .vettore_crc(8) = .n_reg_hi_ter_w23
                                End If
                                If indice = 9 Then
                                    .vettore_crc(9) = .n_reg_low_ter_w23
                                End If
                                If indice = 10 Then
                                    .vettore_crc(10) = .byte_count_ter
                                End If
                                If indice > 10 And indice < .lung_buff Then
                                    .vettore_crc(indice) = .bite_val(indice - 11)
                                End If
                            Next
                    End Select
                    ' crea_messaggio reads crc1 and crc2, so the CRC has to be computed before it
                    ' is called.
                    calcola_crc(.vettore_crc, .lung_buff)
                    crea_messaggio()
                    Form1.Txt_query.Text = .messaggio
                    ' The short delay lets pending UI events, such as repainting the query text,
                    ' run before the exchange starts.
                    delay(1)
                    ' Expected RTU reply length: address, function, byte count, two bytes per
                    ' register and two CRC bytes. Example: 10 registers gives 5 + 20 = 25. With
                    ' n_reg_hi_ter above 0 the count is hi*256 + low, so hi 1 and low 4 gives 260
                    ' registers.
                    If .funzion_ter = 3 Or .funzion_ter = 4 Then
                        If .n_reg_hi_ter = 0 Then
                            comando.numero_bite = 5 + (comando.n_reg_low_ter - comando.n_reg_hi_ter) * 2
                        End If
                        If .n_reg_hi_ter > 0 Then
                            .numero_bite = 5 + (.n_reg_hi_ter * 256 + .n_reg_low_ter) * 2
                        End If
                    End If
                    ' Write functions expect a fixed 8-byte reply: address, function, four bytes
                    ' and the CRC.
                    If .funzion_ter = 5 Or .funzion_ter = 6 Or .funzion_ter = 15 Or .funzion_ter = 16 Then
                        .numero_bite = 8
                    End If
                    ' Bit reads pack 8 bits per byte, so the data length is the count divided by 8
                    ' and rounded up. Example: 10 bits gives 1.25, which becomes 1 + 1, so
                    ' numero_bite is 7. 16 bits gives 2, also 7. 17 bits gives 8.
                    If .funzion_ter = 1 Or .funzion_ter = 2 Then
                        If .n_reg_hi_ter = 0 Then
                            num_byte = (comando.n_reg_low_ter - comando.n_reg_hi_ter) / 8
                            If num_byte = CInt(num_byte) Then
                                comando.numero_bite = 5 + num_byte
                            Else
                                comando.numero_bite = 5 + Int(num_byte) + 1
                            End If
                        End If
                    End If
                    If .funzion_ter = 23 Then
                        If .n_reg_hi_ter = 0 Then
                            comando.numero_bite = 5 + (comando.n_reg_low_ter - comando.n_reg_hi_ter) * 2
                        End If
                        If .n_reg_hi_ter > 0 Then
                            .numero_bite = 5 + (.n_reg_hi_ter * 256 + .n_reg_low_ter) * 2
                        End If
                    End If
                End With
            End If
            ' ASCII uses the same layouts as RTU for functions 1 to 6, 15 and 16. Function 23 has
            ' no case here, so lung_buff stays 0 for it.
            If comando.asci Then
                With comando
                    .lung_buff = 0
                    Select Case comando.funzion_ter
                        Case 1, 2, 3, 4, 5, 6
                            comando.lung_buff = 6
                            For indice = 0 To comando.lung_buff - 1
                                If indice = 0 Then
                                    comando.vettore_lrc(0) = comando.indirizzo_ter
                                End If
                                If indice = 1 Then
                                    comando.vettore_lrc(1) = .funzion_ter
                                End If
                                If indice = 2 Then
                                    comando.vettore_lrc(2) = .start_hi_ter
                                End If
                                If indice = 3 Then
                                    comando.vettore_lrc(3) = .start_low_ter
                                End If
                                If indice = 4 Then
                                    comando.vettore_lrc(4) = .n_reg_hi_ter
                                End If
                                If indice = 5 Then
                                    comando.vettore_lrc(5) = .n_reg_low_ter
                                End If
                            Next
                        Case 15, 16
                            .lung_buff = 7 + .byte_count_ter
                            For indice = 0 To .lung_buff - 1
                                If indice = 0 Then
                                    .vettore_lrc(0) = .indirizzo_ter
                                End If
                                If indice = 1 Then
                                    .vettore_lrc(1) = .funzion_ter
                                End If
                                If indice = 2 Then
                                    .vettore_lrc(2) = .start_hi_ter
                                End If
                                If indice = 3 Then
                                    .vettore_lrc(3) = .start_low_ter
                                End If
                                If indice = 4 Then
                                    .vettore_lrc(4) = .n_reg_hi_ter
                                End If
                                If indice = 5 Then
                                    .vettore_lrc(5) = .n_reg_low_ter
                                End If
                                If indice = 6 Then
                                    .vettore_lrc(6) = .byte_count_ter
                                End If
                                If indice > 6 And indice < .lung_buff Then
                                    .vettore_lrc(indice) = .bite_val(indice - 7)
                                End If
                            Next
                    End Select
                    ' crea_messaggio reads comando.lrc, so the LRC has to be computed before it is
                    ' called.
                    calcola_lrc(.vettore_lrc, .lung_buff)
                    crea_messaggio()
                    Form1.Txt_query.Text = comando.messaggio
                    delay(1)
                    ' numero_bite uses the RTU byte counts. seriale keeps numero_bite - 1 decoded
                    ' bytes, which is the frame plus one LRC byte instead of two CRC bytes. For
                    ' functions 1 and 2 the value set here is replaced below by the bit-count
                    ' rule.
                    If .funzion_ter = 1 Or .funzion_ter = 2 Or .funzion_ter = 3 Or .funzion_ter = 4 Then
                        If .n_reg_hi_ter = 0 Then
                            comando.numero_bite = 5 + (comando.n_reg_low_ter - comando.n_reg_hi_ter) * 2
                        End If
                        If .n_reg_hi_ter > 0 Then
                            .numero_bite = 5 + (.n_reg_hi_ter * 256 + .n_reg_low_ter) * 2
                        End If
                    End If
                    If .funzion_ter = 5 Or .funzion_ter = 6 Or .funzion_ter = 15 Or .funzion_ter = 16 Then
                        .numero_bite = 8
                    End If
                    If .funzion_ter = 1 Or .funzion_ter = 2 Then
                        If .n_reg_hi_ter = 0 Then
                            num_byte = (comando.n_reg_low_ter - comando.n_reg_hi_ter) / 8
                            If num_byte = CInt(num_byte) Then
                                comando.numero_bite = 5 + num_byte
                            Else
                                comando.numero_bite = 5 + Int(num_byte) + 1
                            End If
                        End If
                    End If
                End With
            End If
        Else
            ' TCP frames put a 6-byte header in slots 0 to 5 and the unit id and PDU from slot 6
            ' onwards. No CRC is computed.
            With comando
                ' The counter is reset before it is incremented, so ids run from 1 to 65535 and
                ' then start again at 1. Example: id 300 is split into slot 0 = 1 and slot 1 = 44.
                If numero_messaggi_tcp >= 65535 Then
                    numero_messaggi_tcp = 0
                End If
                numero_messaggi_tcp = numero_messaggi_tcp + 1
                Form1.Text_num_mess_tcp.Text = numero_messaggi_tcp.ToString
                comando.vettore_crc(0) = Int(numero_messaggi_tcp / 256)
                comando.vettore_crc(1) = numero_messaggi_tcp - comando.vettore_crc(0) * 256
                .lung_buff = 0
                Select Case .funzion_ter
                    Case 1, 2, 3, 4, 5, 6
                        .lung_buff = 6
                        ' Slots 2 and 3 hold protocol id 0. Slots 4 and 5 hold the count of bytes
                        ' after the header (unit id plus PDU). lung_buff is a single byte, so slot
                        ' 4 stays 0.
                        .vettore_crc(2) = 0
                        .vettore_crc(3) = 0
                        .vettore_crc(4) = 0
                        .vettore_crc(5) = .lung_buff
                        For indice = 6 To .lung_buff - 1 + 6
                            If indice = 6 Then
                                .vettore_crc(6) = .indirizzo_ter
                            End If
                            If indice = 7 Then
                                .vettore_crc(7) = .funzion_ter
                            End If
                            If indice = 8 Then
                                .vettore_crc(8) = .start_hi_ter
                            End If
                            If indice = 9 Then
                                .vettore_crc(9) = .start_low_ter
                            End If
                            If indice = 10 Then
                                .vettore_crc(10) = .n_reg_hi_ter
                            End If
                            If indice = 11 Then
                                .vettore_crc(11) = .n_reg_low_ter
                            End If
                        Next
                    Case 15, 16
                        comando.lung_buff = 7 + comando.byte_count_ter
                        comando.vettore_crc(2) = 0
                        .vettore_crc(3) = 0
                        .vettore_crc(4) = 0
                        .vettore_crc(5) = comando.lung_buff
                        ' The loop runs one step past the frame. Example: byte_count 4 gives
                        ' lung_buff 11, the values land in slots 13 to 16, and the pass at 17
                        ' writes nothing, for 17 bytes in all.
                        For indice = 6 To comando.lung_buff + 6
                            If indice = 6 Then
                                comando.vettore_crc(6) = .indirizzo_ter
                            End If
                            If indice = 7 Then
                                comando.vettore_crc(7) = .funzion_ter
                            End If
                            If indice = 8 Then
                                comando.vettore_crc(8) = .start_hi_ter
                            End If
                            If indice = 9 Then
                                comando.vettore_crc(9) = .start_low_ter
                            End If
                            If indice = 10 Then
                                comando.vettore_crc(10) = .n_reg_hi_ter
                            End If
                            If indice = 11 Then
                                comando.vettore_crc(11) = .n_reg_low_ter
                            End If
                            If indice = 12 Then
                                comando.vettore_crc(12) = .byte_count_ter
                            End If
                            If indice > 12 And indice < 13 + comando.byte_count_ter Then
                                comando.vettore_crc(indice) = comando.bite_val(indice - 13)
                            End If
                        Next
                End Select
                ' The query is appended to the log with its transaction id rather than replacing
                ' the text, as the serial path does.
                crea_messaggio()
                If lingua_i Then
                    Form1.Txt_query.AppendText("Mess ID N° " & numero_messaggi_tcp.ToString & " : Domanda: " & comando.messaggio.ToString & vbCrLf)
                End If
                If lingua_e Then
                    Form1.Txt_query.AppendText("Mess ID N° " & numero_messaggi_tcp.ToString & " : Query: " & comando.messaggio.ToString & vbCrLf)
                End If
                delay(1)
                ' On TCP, numero_bite is the reply frame length plus 2, because ricevi_tcp reads
                ' numero_bite - 2 bytes. Example: 10 registers gives 31, and 29 bytes are read: 6
                ' header bytes, unit, function, count and 20 data bytes. Writes give 14, so 12
                ' bytes are read.
                If .funzion_ter = 1 Or .funzion_ter = 2 Then
                    If .n_reg_hi_ter = 0 Then
                        num_byte = (comando.n_reg_low_ter - comando.n_reg_hi_ter) / 8
                        If num_byte = CInt(num_byte) Then
                            comando.numero_bite = 11 + num_byte
                        Else
                            comando.numero_bite = 11 + Int(num_byte) + 1
                        End If
                    End If
                End If
                If .funzion_ter = 3 Or .funzion_ter = 4 Then
                    If .n_reg_hi_ter = 0 Then
                        comando.numero_bite = 11 + (comando.n_reg_low_ter - comando.n_reg_hi_ter) * 2
                    End If
                    If .n_reg_hi_ter > 0 Then
                        .numero_bite = 11 + (.n_reg_hi_ter * 256 + .n_reg_low_ter) * 2
                    End If
                End If
                If .funzion_ter = 5 Or .funzion_ter = 6 Or .funzion_ter = 15 Or .funzion_ter = 16 Then
                    .numero_bite = 14
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' The request fields are split into high and low bytes. lung_buff is the frame length without
    ''' its checksum (and, on TCP, without the header). vettore_crc and vettore_lrc hold the
    ''' outgoing frame; seriale then clears them and reuses them for the incoming bytes.
    ''' </summary>
    Public Structure comandi
        Public indirizzo_ter As Byte
        Public funzion_ter As Byte
        ''' <summary>
        ''' Declared as Integer, but crea_comando copies each of these into one Byte frame slot, so
        ''' every value must stay within 0 to 255.
        ''' </summary>
        Public start_low_ter As Integer
        Public start_hi_ter As Integer
        Public n_reg_low_ter As Integer
        Public n_reg_hi_ter As Integer
        Public start_low_ter_w23 As Integer
        Public start_hi_ter_w23 As Integer
        Public n_reg_low_ter_w23 As Integer
        Public n_reg_hi_ter_w23 As Integer
        Public byte_count_ter As Integer
        ''' <summary>
        ''' Values for the write functions, one byte each. inizializza allocates 33 slots, and
        ''' identifica_dispositivo clears slots 0 to 31.
        ''' </summary>
        Public bite_val() As Integer
        ''' <summary>
        ''' crc1 is the high byte and crc2 the low byte of the last calcola_crc result. lrc holds
        ''' the last calcola_lrc result.
        ''' </summary>
        Public crc1 As Integer
        Public crc2 As Integer
        Public lrc As Integer

        Public messaggio As String
        Public messaggio_rtu As String
        Public messaggio_asci As String
        ''' <summary>
        ''' Reply length in bytes that the receive step waits for. It is set by crea_comando;
        ''' seriale and ricevi_tcp both depend on it.
        ''' </summary>
        Public numero_bite As Int16
        Public lung_buff As Byte
        Public vettore_crc() As Byte
        Public vettore_lrc() As Byte
        ''' <summary>
        ''' Independent framing switches. If both are set, both frame forms are built and both
        ''' receive branches run.
        ''' </summary>
        Public rtu As Boolean
        Public asci As Boolean
    End Structure

    ''' <summary>
    ''' Filled by Leggi_file, each field from the XML element tested beside it there. tipo_input
    ''' keeps one entry per line, trimmed from entry 1 onwards.
    ''' </summary>
    Public Structure parametri
        Public contatori As Boolean
        Public disp As String
        Public n_analog_i As Byte
        Public n_analog_o As Byte
        Public n_dig_i As Byte
        Public n_dig_o As Byte
        Public reg_input_an As Int16
        Public reg_output_an As Int16

        Public reg_input_dig As Int16
        Public reg_output_dig As Int16
        Public reg_tot As Int16
        Public scalatura As Boolean
        Public cjc As Boolean
        Public tipo_input() As String
        Public descrizione As String
        Public voltmin As Int32
        Public voltmax As Int32
        Public consumov24 As Int32
        Public consumovmin As Int32
        Public consumovmax As Int32

    End Structure
    ''' <summary>
    ''' Runs one exchange. It clears the buffers and remembers the requested function code. On
    ''' serial it writes the frame and reads numero_bite bytes; on TCP it reads the reply to a
    ''' request invia_tcp already sent. It then checks the CRC or LRC and the function code, shows
    ''' the reply and the elapsed time. Errors appear in Txt_response, problema and
    ''' errore_collaudo_comm, and several of them leave early, skipping the time display.
    ''' </summary>
    Public Sub seriale()
        Dim resp_com As String
        Dim add_res As Byte

        Dim tempo_corrente_start As Double
        Dim tempo_corrente_stop As Double
        tempo_corrente_start = 0.0#
        tempo_corrente_stop = 0.0#
        errore_collaudo_comm = False
        Dim funzione_richiesta As Byte
        funzione_richiesta = 0
        For indice_risp = 0 To UBound(dati_ricevuti)
            dati_ricevuti(indice_risp) = "0"
        Next

        ' The function code is saved before the outgoing buffer is cleared for reuse as the
        ' receive buffer. On TCP this clearing also means invia_tcp must send vettore_crc before
        ' seriale runs.
        If comando.rtu Then
            funzione_richiesta = comando.vettore_crc(1)
            For indice_vett = 0 To UBound(comando.vettore_crc)
                comando.vettore_crc(indice_vett) = 0
            Next
        End If
        If comando.asci Then
            funzione_richiesta = comando.vettore_lrc(1)
            For indice_vett = 0 To UBound(comando.vettore_lrc)
                comando.vettore_lrc(indice_vett) = 0
            Next
        End If

        ' Remembers the address so the error branches can put it back into the form's address box.
        add_res = comando.indirizzo_ter
        If Not abilita_tcp Then
            Form1.Txt_response.Text = ""
        End If
        If abilita_tcp Then
            For in_mess = 0 To UBound(messaggio_Buffer)
                messaggio_Buffer(in_mess) = 0
            Next
        End If

        ' Seconds since midnight; the difference at the end gives the duration of the exchange.
        tempo_corrente_start = Now.TimeOfDay.TotalSeconds

        If Not abilita_tcp Then
            ' With the port closed, only a message is shown, and control falls through to the
            ' timing display at the end.
            If Not Form1.SerialPort1.IsOpen Then
                If lingua_i Then
                    MsgBox("Porta Com non aperta", MsgBoxStyle.Information)
                ElseIf lingua_e Then
                    MsgBox("Port not open", MsgBoxStyle.Information)
                End If
            Else
                ' Drops any stale bytes left in either buffer, so the reply read below belongs to
                ' this request.
                Form1.SerialPort1.DiscardInBuffer()
                Form1.SerialPort1.DiscardOutBuffer()

                Try
                    Form1.SerialPort1.RtsEnable = False
                    ' Code page 28591 (ISO-8859-1) maps chars 0 to 255 onto the same single bytes
                    ' in both directions. The frame string therefore goes out byte for byte, and
                    ' ReadChar returns raw byte values.
                    Form1.SerialPort1.Encoding = System.Text.Encoding.GetEncoding(28591)
                    If comando.rtu Then
                        Form1.SerialPort1.Write(comando.messaggio_rtu)
                    End If
                    If comando.asci Then
                        Form1.SerialPort1.Write(comando.messaggio_asci)
                    End If
                Catch ex As Exception
                    If lingua_i Then
                        Form1.Txt_response.Text = "Errore di Time-out" & vbCrLf
                        Form1.Txt_response.ForeColor = Color.Red
                        If collaudo Then
                            errore_collaudo_comm = True
                        End If
                    ElseIf lingua_e Then
                        Form1.Txt_response.Text = "Time-out error" & vbCrLf
                        Form1.Txt_response.ForeColor = Color.Red
                    End If
                End Try

                Dim risposta_letta As String
                Dim ind_com As Byte
                delay(0)
                Try
                    ricevi_messaggio = ""
                    ind_com = 0
                    Do
                        risposta_letta = ""
                        If comando.rtu Then
                            ' ReadChar returns the char code as an Integer; assigned to a String
                            ' it becomes decimal text, so byte 0x83 becomes "131". It blocks until
                            ' a char arrives or the port's ReadTimeout runs out, and the resulting
                            ' exception lands in the Catch below.
                            risposta_letta = Form1.SerialPort1.ReadChar
                        End If
                        If comando.asci Then
                            ' Example: a one-register reply has numero_bite 7. The ':' plus 12 hex
                            ' chars are kept, giving 6 bytes: address, function, count, two data
                            ' bytes and the LRC. Each pair passes through hextodec into
                            ' dati_ricevuti as decimal text and into vettore_lrc as a byte.
                            risposta_letta = Form1.SerialPort1.ReadLine
                            resp_com = risposta_letta
                            resp_com = Left(resp_com, (comando.numero_bite - 1) * 2 + 1)
                            resp_com = resp_com.Remove(0, 1)
                            ricevi_messaggio = ":"
                            Dim indice_caratteri As Int32
                            For indice_caratteri = 0 To comando.numero_bite - 2
                                dati_ricevuti(indice_caratteri) = Left(resp_com, 2)
                                If resp_com <> "" Then
                                    resp_com = resp_com.Remove(0, 2)
                                End If
                                ricevi_messaggio = ricevi_messaggio & " " & dati_ricevuti(indice_caratteri)
                                dati_ricevuti(indice_caratteri) = hextodec(dati_ricevuti(indice_caratteri), 2)
                                comando.vettore_lrc(indice_caratteri) = Val(dati_ricevuti(indice_caratteri))
                            Next
                            If ricevi_messaggio = "" Then
                                If lingua_i Then
                                    Form1.Txt_response.Text = "Errore di Time-out" & vbCrLf
                                    Form1.Txt_response.ForeColor = Color.Red
                                    If collaudo Then
                                        errore_collaudo_comm = True
                                    End If
                                ElseIf lingua_e Then
                                    Form1.Txt_response.Text = "Time-out error" & vbCrLf
                                    Form1.Txt_response.ForeColor = Color.Red
                                End If
                            End If
                            ' Leaves the read block at once, skipping the RTU formatting loop
                            ' below.
                            Exit Try
                        End If
                        If risposta_letta = "" Then
                            If lingua_i Then
                                Form1.Txt_response.Text = "Errore: Nessuna risposta" & vbCrLf
                                Form1.Txt_response.ForeColor = Color.Red
                                If collaudo Then
                                    errore_collaudo_comm = True
                                End If
                            ElseIf lingua_e Then
                                Form1.Txt_response.Text = "Error: No Response" & vbCrLf
                                Form1.Txt_response.ForeColor = Color.Red
                            End If
                            Exit Try
                        End If
                        'comando rtu
                        If comando.rtu Then
                            ' The loop ends after numero_bite bytes. A shorter reply ends only
                            ' when ReadChar times out.
                            dati_ricevuti(ind_com) = risposta_letta
                            comando.vettore_crc(ind_com) = Val(dati_ricevuti(ind_com))
                            ind_com = ind_com + 1
                            ' A function code with the high bit set marks an exception reply. Its
                            ' bytes are echoed into ricevi_messaggio as they arrive: bytes 0 and 1
                            ' when the second byte comes in, then each further byte. Their hex is
                            ' therefore kept even when the read then times out and the formatting
                            ' loop below is skipped.
                            If comando.vettore_crc(1) = &H81 Or comando.vettore_crc(1) = &H82 Or comando.vettore_crc(1) = &H83 Or comando.vettore_crc(1) = &H84 Or comando.vettore_crc(1) = &H85 Or comando.vettore_crc(1) = &H86 Or comando.vettore_crc(1) = &H8F Or comando.vettore_crc(1) = &H90 Then
                                If ind_com = 2 Then
                                    ricevi_messaggio = ricevi_messaggio & " " & dectohex(Val(dati_ricevuti(0)), 2)
                                End If
                                ricevi_messaggio = ricevi_messaggio & " " & dectohex(Val(dati_ricevuti(ind_com - 1)), 2)
                            End If
                            If ind_com = comando.numero_bite Then
                                Exit Do
                            End If
                        End If
                    Loop
                    ' Appends the hex of all numero_bite reply bytes to ricevi_messaggio.
                    For inc_risposta = 0 To comando.numero_bite - 1
                        ricevi_messaggio = ricevi_messaggio & " " & dectohex(Val(dati_ricevuti(inc_risposta)), 2)
                        If dati_ricevuti(0) = "00" And dati_ricevuti(1) = "00" Then
                            ricevi_messaggio = ""
                            If lingua_i Then
                                Form1.Txt_response.Text = "Errore di Time-out" & vbCrLf
                                Form1.Txt_response.ForeColor = Color.Red
                                If collaudo Then
                                    errore_collaudo_comm = True
                                End If
                            ElseIf lingua_e Then
                                Form1.Txt_response.Text = "Time-out error" & vbCrLf
                                Form1.Txt_response.ForeColor = Color.Red
                            End If
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                    If lingua_i Then
                        Form1.Txt_response.Text = "Errore di Time-out" & vbCrLf
                        Form1.Txt_response.ForeColor = Color.Red
                        If collaudo Then
                            errore_collaudo_comm = True
                        End If
                    ElseIf lingua_e Then
                        Form1.Txt_response.Text = "Time-out error" & vbCrLf
                        Form1.Txt_response.ForeColor = Color.Red
                    End If
                End Try

                Try
                    If comando.rtu Then
                        ' The CRC covers every byte except the last two, which it is compared
                        ' against: the high byte with the last byte and the low byte with the one
                        ' before it. Example: numero_bite 25 gives a CRC over bytes 0 to 22,
                        ' checked against bytes 23 and 24. The check assumes a reply of the full
                        ' expected length.
                        calcola_crc(comando.vettore_crc, comando.numero_bite - 2)

                        If comando.crc1 <> comando.vettore_crc(comando.numero_bite - 1) Or comando.crc2 <> comando.vettore_crc(comando.numero_bite - 2) Then
                            If risposta_letta = "" Then
                                If lingua_i Then
                                    Form1.Txt_response.AppendText("Errore: Nessuna risposta" & vbCrLf)
                                    Form1.Txt_response.ForeColor = Color.Red
                                    If collaudo Then
                                        errore_collaudo_comm = True
                                    End If
                                ElseIf lingua_e Then
                                    Form1.Txt_response.AppendText("Error: No response" & vbCrLf)
                                    Form1.Txt_response.ForeColor = Color.Red
                                End If
                            Else
                                If lingua_i Then
                                    Form1.Txt_response.Text = "Errore funzione: corrispondenza CRC errata" & vbCrLf
                                    Form1.Txt_response.AppendText(ricevi_messaggio)
                                    Form1.Txt_response.ForeColor = Color.Red
                                    If collaudo Then
                                        errore_collaudo_comm = True
                                    End If
                                ElseIf lingua_e Then
                                    Form1.Txt_response.Text = "Function error: no CRC match" & vbCrLf
                                    Form1.Txt_response.ForeColor = Color.Red
                                End If
                            End If
                            ' Error cleanup: the menu is re-enabled and the address box restored.
                            ' If a stop-on-error box is ticked on either form, polling stops and
                            ' the start buttons are reset.
                            Form1.MenuStrip1.Enabled = True
                            If device_send Then
                                Device.true_add.Text = add_res.ToString
                            End If
                            If terminale_send Then
                                terminale_comunicazione.addr.Text = add_res.ToString
                            End If
                            problema = True

                            If Device.chk_device_stop_err.Checked Or terminale_comunicazione.chk_tercom_stop_err.Checked Then
                                stop_misura = True
                                If device_send Then
                                    Device.button_single_poll.Enabled = True
                                    If lingua_i Then
                                        Device.Button_continuos.Text = "Lettura ciclica"
                                    ElseIf lingua_e Then
                                        Device.Button_continuos.Text = "Continuous Read"
                                    End If
                                    Device.button_single_poll.Enabled = True
                                End If
                                If terminale_send Then
                                    terminale_comunicazione.send_term.Enabled = True
                                    terminale_comunicazione.start_comm.Enabled = True
                                    terminale_comunicazione.start_comm.Text = "Start"
                                End If
                            End If
                            Form1.Chiudi_com.Enabled = True

                            ' Leaves before the delay and the timing display; Chiudi_com has
                            ' already been enabled.
                            Exit Sub
                        End If
                        ' A reply with a different function code fails here even when its CRC is
                        ' valid.
                        If comando.vettore_crc(1) <> funzione_richiesta Then
                            If lingua_i Then
                                Form1.Txt_response.Text = "Errore funzione: corrispondenza codice funzione errata" & vbCrLf
                                Form1.Txt_response.AppendText(ricevi_messaggio)
                                Form1.Txt_response.ForeColor = Color.Red
                                If collaudo Then
                                    errore_collaudo_comm = True
                                End If
                            ElseIf lingua_e Then
                                Form1.Txt_response.Text = "Function error: no function code match" & vbCrLf
                                Form1.Txt_response.ForeColor = Color.Red
                            End If
                            problema = True
                            Exit Sub
                        Else
                            problema = False
                        End If
                    End If

                    If comando.asci Then
                        If risposta_letta = "" Then
                            If lingua_i Then
                                Form1.Txt_response.AppendText("Errore: Nessuna risposta" & vbCrLf)
                                Form1.Txt_response.ForeColor = Color.Red
                                If collaudo Then
                                    errore_collaudo_comm = True
                                End If
                            ElseIf lingua_e Then
                                Form1.Txt_response.AppendText("Error: No response" & vbCrLf)
                                Form1.Txt_response.ForeColor = Color.Red
                            End If
                        Else
                            ' The function code is checked first. The LRC is then computed over
                            ' numero_bite - 2 decoded bytes and compared with byte numero_bite -
                            ' 2. Example: numero_bite 7 checks the LRC of bytes 0 to 4 against
                            ' byte 5.
                            If comando.vettore_lrc(1) <> funzione_richiesta Then
                                If lingua_i Then
                                    Form1.Txt_response.Text = "Errore funzione: corrispondenza codice funzione errata" & vbCrLf
                                    Form1.Txt_response.AppendText(ricevi_messaggio)
                                    Form1.Txt_response.ForeColor = Color.Red
                                    If collaudo Then
                                        errore_collaudo_comm = True
                                    End If
                                ElseIf lingua_e Then
                                    Form1.Txt_response.Text = "Function error: no function code match" & vbCrLf
                                    Form1.Txt_response.ForeColor = Color.Red
                                End If
                                problema = True
                                Exit Sub
                            Else
                                problema = False
                            End If
                            calcola_lrc(comando.vettore_lrc, comando.numero_bite - 2)
                            If comando.lrc <> comando.vettore_lrc(comando.numero_bite - 2) Then
                                If lingua_i Then
                                    Form1.Txt_response.Text = "Errore funzione: corrispondenza LRC errata" & vbCrLf
                                    Form1.Txt_response.AppendText(ricevi_messaggio)
                                    Form1.Txt_response.ForeColor = Color.Red
                                    If collaudo Then
                                        errore_collaudo_comm = True
                                    End If
                                ElseIf lingua_e Then
                                    Form1.Txt_response.Text = "Function error: no LRC match" & vbCrLf
                                    Form1.Txt_response.ForeColor = Color.Red
                                End If
                                problema = True
                            Else
                                problema = False
                            End If
                        End If

                        If comando.vettore_lrc(1) = &H81 Or comando.vettore_lrc(1) = &H82 Or comando.vettore_lrc(1) = &H83 Or comando.vettore_lrc(1) = &H84 Or comando.vettore_lrc(1) = &H85 Or comando.vettore_lrc(1) = &H86 Or comando.vettore_lrc(1) = &H8F Or comando.vettore_lrc(1) = &H90 Then
                            If lingua_i Then
                                Form1.Txt_response.Text = "Errore di funzione, eccezione generata" & vbCrLf
                                Form1.Txt_response.AppendText(ricevi_messaggio & vbCrLf)
                                Form1.Txt_response.ForeColor = Color.Red
                                If collaudo Then
                                    errore_collaudo_comm = True
                                End If
                            ElseIf lingua_e Then
                                Form1.Txt_response.Text = "Function error, exception occurred" & vbCrLf
                                Form1.Txt_response.ForeColor = Color.Red
                            End If
                            Form1.MenuStrip1.Enabled = True
                            If device_send Then
                                Device.true_add.Text = add_res.ToString
                            End If
                            If terminale_send Then
                                terminale_comunicazione.addr.Text = add_res.ToString
                            End If
                            Exit Sub
                        End If
                    End If

                    ' The poll delay runs after the checks and before the reply is displayed.
                    delay(tempo_poll)

                    ' With no reply text, only the address box is restored. Otherwise there is a
                    ' short pause (10 ms for the terminal form, 30 ms otherwise) before the reply
                    ' is shown in black.
                    If ricevi_messaggio = "" Then
                        Form1.MenuStrip1.Enabled = True
                        If device_send Then
                            Device.true_add.Text = add_res.ToString
                        End If
                        If terminale_send Then
                            terminale_comunicazione.addr.Text = add_res.ToString
                        End If
                    Else
                        If terminale_send Then
                            delay(10)
                        Else
                            delay(30)
                        End If
                        Form1.Txt_response.Text = ricevi_messaggio
                        Form1.Txt_response.ForeColor = Color.Black
                    End If
                Catch ex As Exception
                    ' Any exception during the checks ends the call without the timing display.
                    Exit Sub
                End Try
                If comando.vettore_crc(1) = &H81 Or comando.vettore_crc(1) = &H82 Or comando.vettore_crc(1) = &H83 Or comando.vettore_crc(1) = &H84 Or comando.vettore_crc(1) = &H85 Or comando.vettore_crc(1) = &H86 Or comando.vettore_crc(1) = &H8F Or comando.vettore_crc(1) = &H90 Then
                    If lingua_i Then
                        Form1.Txt_response.Text = "Errore di funzione, eccezione generata" & vbCrLf
                        Form1.Txt_response.AppendText(ricevi_messaggio & vbCrLf)
                        Form1.Txt_response.ForeColor = Color.Red
                        If collaudo Then
                            errore_collaudo_comm = True
                        End If
                    ElseIf lingua_e Then
                        Form1.Txt_response.Text = "Function error, exception occurred" & vbCrLf
                        Form1.Txt_response.ForeColor = Color.Red
                    End If
                    Form1.MenuStrip1.Enabled = True
                    If device_send Then
                        Device.true_add.Text = add_res.ToString
                    End If
                    If terminale_send Then
                        terminale_comunicazione.addr.Text = add_res.ToString
                    End If
                End If
            End If
        Else
            ' On TCP the request has already been sent by invia_tcp, so this branch only reads.
            Form1.MenuStrip1.Enabled = True
            ricevi_tcp()
            ricevi_messaggio = ""
            Dim il As Byte
            il = 0
            ' Byte 7 is the function code. The buffer was zeroed beforehand, so 0 there means
            ' nothing arrived. numero_bite 0 means no command was built.
            If comando.numero_bite = 0 Or messaggio_Buffer(7) = 0 Then
                If lingua_i Then
                    Form1.Txt_response.AppendText("Errore di Time-out" & vbCrLf)
                    Form1.Txt_response.AppendText("Nessuna risposta" & vbCrLf)
                    Form1.Txt_response.ForeColor = Color.Red
                    If collaudo Then
                        errore_collaudo_comm = True
                    End If
                ElseIf lingua_e Then
                    Form1.Txt_response.AppendText("Time-out error" & vbCrLf)
                    Form1.Txt_response.AppendText("No Response" & vbCrLf)
                    Form1.Txt_response.ForeColor = Color.Red
                End If
                If Device.chk_device_stop_err.Checked Or terminale_comunicazione.chk_tercom_stop_err.Checked Then
                    If device_send Then
                        Device.button_single_poll.Enabled = True
                        If lingua_i Then
                            Device.Button_continuos.Text = "Lettura ciclica"
                        ElseIf lingua_e Then
                            Device.Button_continuos.Text = "Continuous Read"
                        End If
                        Device.button_single_poll.Enabled = True
                    End If
                    If terminale_send Then
                        terminale_comunicazione.send_term.Enabled = True
                        terminale_comunicazione.start_comm.Enabled = True
                        terminale_comunicazione.start_comm.Text = "Start"
                    End If
                    stop_misura = True
                End If
                problema = True
                Exit Sub
            End If

            ' Copies bytes 6 to numero_bite - 3 into dati_ricevuti from index 0, giving the RTU
            ' layout: index 0 unit id, 1 function, 2 byte count, 3 first data byte. Example:
            ' numero_bite 31 copies bytes 6 to 28, which is 23 entries.
            For il = 6 To comando.numero_bite - 3
                dati_ricevuti(il - 6) = messaggio_Buffer(il)
                ricevi_messaggio = ricevi_messaggio & " " & dectohex(Val(dati_ricevuti(il - 6)), 2)
            Next
            ' For an exception reply, bytes 6, 7 and 8 are shown: the unit id, the function with
            ' its high bit set, and the exception code.
            If messaggio_Buffer(7) = &H81 Or messaggio_Buffer(7) = &H82 Or messaggio_Buffer(7) = &H83 Or messaggio_Buffer(7) = &H84 Or messaggio_Buffer(7) = &H85 Or messaggio_Buffer(7) = &H86 Or messaggio_Buffer(7) = &H8F Or messaggio_Buffer(7) = &H90 Then
                If lingua_i Then
                    Form1.Txt_response.AppendText("Errore di funzione, eccezione generata" & vbCrLf)
                    Form1.Txt_response.ForeColor = Color.Red
                    If collaudo Then
                        errore_collaudo_comm = True
                    End If
                ElseIf lingua_e Then
                    Form1.Txt_response.AppendText("Function error, exception occurred" & vbCrLf)
                    Form1.Txt_response.ForeColor = Color.Red
                End If
                If terminale_send Then
                    delay(10)
                Else
                    delay(30)
                End If
                Form1.Txt_response.AppendText(dectohex(messaggio_Buffer(6), 2) & " " & dectohex(messaggio_Buffer(7), 2) & " " & dectohex(messaggio_Buffer(8), 2) & vbCrLf)
                problema = True
                Exit Sub
            End If
            If il = comando.numero_bite Then
                If dati_ricevuti(0) = "00" And dati_ricevuti(1) = "00" Then
                    ricevi_messaggio = ""
                    If lingua_i Then
                        Form1.Txt_response.AppendText("Errore di Time-out" & vbCrLf)
                        Form1.Txt_response.ForeColor = Color.Red
                        If collaudo Then
                            errore_collaudo_comm = True
                        End If
                    ElseIf lingua_e Then
                        Form1.Txt_response.AppendText("Time-out error" & vbCrLf)
                        Form1.Txt_response.ForeColor = Color.Red
                    End If
                End If
            End If
            ' Waits at least 5 ms before logging the reply, even when tempo_poll is smaller.
            If tempo_poll < 5 Then
                delay(5)
            End If

            If lingua_i Then
                Form1.Txt_response.AppendText("Mess ID N° " & numero_messaggi_tcp.ToString & " : Risposta: " & ricevi_messaggio & vbCrLf)
            End If
            If lingua_e Then
                Form1.Txt_response.AppendText("Mess ID N° " & numero_messaggi_tcp.ToString & " : Response: " & ricevi_messaggio & vbCrLf)
            End If
            Form1.Txt_response.ForeColor = Color.Black
            delay(tempo_poll)
        End If
        ' Elapsed seconds since the exchange began, shown with three decimals.
        tempo_corrente_stop = Now.TimeOfDay.TotalSeconds - tempo_corrente_start
        Form1.txt_tempo_mess.Text = tempo_corrente_stop.ToString("0.000")
    End Sub

    ''' <summary>
    ''' Returns the numeric format string for index dato_ingresso on the current device family. An
    ''' unknown device or unmatched index leaves formato unchanged, so the previous call's string is
    ''' returned. Examples: DAT3015-V with 4 gives "0.000", DAT3014 with 4 gives no change, and
    ''' DAT3011 with 18 gives "0".
    ''' </summary>
    Public Function formattazione(ByVal dato_ingresso As Integer) As String
        Select Case dispositivo.disp
            Case "DAT3014", "DAT3015-I", "DAT3015-V", "DAT3017-I", "DAT3017-V", "DAT3016", "DAT3018"
                If dato_ingresso = 1 Then
                    formato = "0.00"
                End If
                If dato_ingresso = 2 Then
                    formato = "0.00"
                End If
                If dato_ingresso = 3 Then
                    formato = "0.0"
                End If
                ' In this family index 4 depends on the model: "0.0" for DAT3016 and DAT3018,
                ' "0.000" for the -V variants, and unchanged for the others.
                If dispositivo.disp = "DAT3016" Or dispositivo.disp = "DAT3018" Then
                    If dato_ingresso = 4 Then
                        formato = "0.0"
                    End If
                Else
                    If dispositivo.disp = "DAT3015-V" Or dispositivo.disp = "DAT3017-V" Then
                        If dato_ingresso = 4 Then
                            formato = "0.000"
                        End If
                    End If
                End If
                If dato_ingresso = 6 Then
                    formato = "0.000"
                End If
                If dato_ingresso = 7 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 8 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 14 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 15 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 16 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 17 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 18 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 19 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 20 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 21 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 23 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 24 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 25 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 26 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 27 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 28 Then
                    formato = "0.0"
                End If

            Case "DAT10017-V", "DAT10017-I", "DAT10015", "DAT10016", "DAT10018", _
            "DAT3015P-I", "DAT3015P-V", "DAT3017P-I", "DAT3017P-V"
                ' An empty format string makes numeric ToString use its general format.
                If dato_ingresso = 0 Then
                    formato = ""
                End If
                If dato_ingresso = 1 Then
                    formato = "0.00"
                End If
                If dato_ingresso = 2 Then
                    formato = "0.00"
                End If
                If dato_ingresso = 3 Then
                    formato = "0.00"
                End If
                ' Indices 4 and 5 get three decimals only for the models listed here. The second
                ' inner Select below adds index 15 for DAT10016 and DAT10018 only.
                Select Case dispositivo.disp
                    Case "DAT3015P-I", "DAT3015P-V", "DAT3017P-I", "DAT3017P-V", "DAT10017-V", "DAT10017-I", "DAT10015"
                        If dato_ingresso = 4 Then
                            formato = "0.000"
                        End If
                        If dato_ingresso = 5 Then
                            formato = "0.000"
                        End If
                End Select


                If dato_ingresso = 8 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 9 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 10 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 11 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 12 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 13 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 14 Then
                    formato = "0.0"
                End If
                Select Case dispositivo.disp
                    Case "DAT10016", "DAT10018"
                        If dato_ingresso = 15 Then
                            formato = "0.0"
                        End If
                End Select
            Case "DAT3018-P", "DAT3016-P"
                If dato_ingresso = 0 Then
                    formato = ""
                End If
                If dato_ingresso = 1 Then
                    formato = "0.00"
                End If
                If dato_ingresso = 2 Then
                    formato = "0.00"
                End If
                If dato_ingresso = 3 Then
                    formato = "0.00"
                End If
                If dato_ingresso = 4 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 8 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 9 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 10 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 11 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 12 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 13 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 14 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 15 Then
                    formato = "0.0"
                End If
            Case "DAT10014"
                If dato_ingresso = 1 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 2 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 3 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 4 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 5 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 6 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 7 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 8 Then
                    formato = "0.0"
                End If
            ' Indices 3 and 4 are not assigned for these two models.
            Case "DAT10019", "DAT3019"


                If dato_ingresso = 1 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 2 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 5 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 6 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 7 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 8 Then
                    formato = "0.0"
                End If
            Case "DAT3011", "DAT3012"
                If dato_ingresso = 0 Then
                    formato = ""
                End If
                If dato_ingresso = 1 Then
                    formato = "0.00"
                End If
                If dato_ingresso = 2 Then
                    formato = "0.000"
                End If
                If dato_ingresso = 3 Then
                    formato = "0.000"
                End If
                If dato_ingresso = 7 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 8 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 4 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 5 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 6 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 7 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 8 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 9 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 10 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 11 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 12 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 13 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 14 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 15 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 16 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 17 Then
                    formato = "0.0"
                End If
                If dato_ingresso = 18 Then
                    formato = "0"
                End If

        End Select
        Return formato


    End Function


    ''' <summary>
    ''' Prepares comando to read a device's registers from the address in Device.true_add.
    ''' inizializza must run first, because bite_val is cleared here. The function code is not set.
    ''' </summary>
    Public Sub identifica_dispositivo()
        With comando
            ' Boolean And Long is a bitwise And on Long values. With Val at 1 or more the left
            ' side is -1 (all bits set), so the test is true for any nonzero CLng, and addresses
            ' below 1 fall through. CLng rounds, so "1.5" becomes 2. indirizzo_ter is a Byte, so
            ' the text must not exceed 255.
            If Val(Device.true_add.Text) >= 1 And CLng(Val(Device.true_add.Text)) Then
                .indirizzo_ter = CLng(Val(Device.true_add.Text))
            Else
                ' Both branches below end with address 1, because the text has just been set to
                ' "1".
                Device.true_add.Text = "1"
                If Taratura.Visible Then
                    .indirizzo_ter = 1
                Else
                    .indirizzo_ter = CLng(Val(Device.true_add.Text))
                End If
            End If
            .start_hi_ter = 0
            .n_reg_hi_ter = 0
            .byte_count_ter = 0
            For i = 0 To 31
                .bite_val(i) = 0
            Next
            ' Without scaling, all reg_tot registers from 0 are requested. With scaling, 40
            ' registers from 30 are requested, or 8 for DAT3019.
            If Not evento_scalatura Then
                .start_low_ter = 0
                .n_reg_low_ter = dispositivo.reg_tot
            Else
                If dispositivo.disp <> "DAT3019" Then
                    .start_low_ter = 30
                    .n_reg_low_ter = 40
                Else
                    .start_low_ter = 30
                    .n_reg_low_ter = 8
                End If

            End If
        End With
    End Sub

    ''' <summary>
    ''' Reads one TCP reply into messaggio_Buffer, connecting first if needed. Every exception is
    ''' swallowed, so a failure shows up only as a zero function byte, which seriale checks.
    ''' </summary>
    Public Sub ricevi_tcp()
        Try
            If tcpClient.Client.Connected = False Then
                tcpClient.Connect(indirizzo_ip, porta_ip)
            End If
            ' NetworkStream.ReadTimeout is in milliseconds and rejects 0. A blank or non-numeric
            ' time_com therefore throws here and no read is done.
            tcpClient.GetStream.ReadTimeout = Val(Form1.time_com.Text)
            ' A single Read returns up to numero_bite - 2 bytes and may return fewer. Slots it
            ' does not fill keep the zeros written by seriale.
            tcpClient.GetStream.Read(messaggio_Buffer, 0, comando.numero_bite - 2)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Sends the request frame over TCP, connecting first if needed. When the connection fails,
    ''' polling stops, the form buttons are reset and Chiudi_com is clicked.
    ''' </summary>
    Public Sub invia_tcp(ByVal messageBytes() As Byte)
        If tcpClient.Client.Connected = False Then
            Try
                tcpClient.Client.Connect(indirizzo_ip, porta_ip)
            Catch ex As Exception
                If lingua_i Then
                    MsgBox("Socket non aperto", MsgBoxStyle.Information)
                ElseIf lingua_e Then
                    MsgBox("Socket not open", MsgBoxStyle.Information)
                End If
                stop_misura = True

                If device_send Then
                    Device.button_single_poll.Enabled = True
                    If lingua_i Then
                        Device.Button_continuos.Text = "Lettura ciclica"
                    ElseIf lingua_e Then
                        Device.Button_continuos.Text = "Continuous Read"
                    End If
                    Device.button_single_poll.Enabled = True
                End If
                If terminale_send Then
                    terminale_comunicazione.send_term.Enabled = True
                    terminale_comunicazione.start_comm.Enabled = True
                    terminale_comunicazione.start_comm.Text = "Start"
                End If
                Form1.Chiudi_com.Enabled = True
                ' PerformClick runs Chiudi_com's Click handler as if the user had pressed it.
                Form1.Chiudi_com.PerformClick()
            End Try
        End If
        If tcpClient.Client.Connected Then
            ' Sends the 6 header bytes plus lung_buff, for example 12 bytes for a read.
            ' messageBytes must be the vettore_crc that crea_comando built.
            tcpClient.GetStream.Write(messageBytes, 0, comando.lung_buff + 6)
        End If
    End Sub
    ''' <summary>
    ''' Requests 21 input registers and decodes the counters, frequencies, type bytes and signed
    ''' output values into the module fields. The values are decoded whatever the outcome. If the
    ''' exchange fails, the entries still hold "0" and decode to 0 unless some bytes arrived.
    ''' </summary>
    Public Sub leggi_in_3011()
        valore_pup_3011_outan_0 = 0.0
        valore_pup_3011_outan_1 = 0.0
        valore_safe_3011_outan_0 = 0.0
        valore_safe_3011_outan_1 = 0.0

        contatore0_3011 = 0
        contatore1_3011 = 0
        contatore2_3011 = 0
        frequenza0_3011 = 0
        frequenza1_3011 = 0
        frequenza2_3011 = 0
        reset_cont_3011 = 0
        ' Function 4, start 4*256 + 0xB3 = 1203, count 0x15 = 21 registers, which is 42 data bytes
        ' at dati_ricevuti(3) to dati_ricevuti(44).
        comando.funzion_ter = 4
        comando.start_hi_ter = 4
        comando.start_low_ter = &HB3
        comando.n_reg_hi_ter = 0
        comando.n_reg_low_ter = &H15
        crea_comando()
        If Not abilita_tcp Then
            seriale()
            ' Register k sits at index 3 + 2k (high byte) and 4 + 2k (low byte). Register 0 is the
            ' reset value, registers 1 to 3 are frequencies and register 4 is a fourth frequency,
            ' read only for DAT3012.
            reset_cont_3011 = Val(dati_ricevuti(3)) * 256 + Val(dati_ricevuti(4))
            frequenza0_3011 = Val(dati_ricevuti(5)) * 256 + Val(dati_ricevuti(6))
            frequenza1_3011 = Val(dati_ricevuti(7)) * 256 + Val(dati_ricevuti(8))
            frequenza2_3011 = Val(dati_ricevuti(9)) * 256 + Val(dati_ricevuti(10))
            If dispositivo.disp = "DAT3012" Then
                frequenza3_3011 = Val(dati_ricevuti(11)) * 256 + Val(dati_ricevuti(12))
            End If

            ' Each counter is built from two registers, low word first. Example: bytes 00 05 00 01
            ' give 5 + 1*65536 = 65541.
            contatore0_3011 = Val(dati_ricevuti(13)) * 256 + Val(dati_ricevuti(14)) + (Val(dati_ricevuti(15)) * 256 + Val(dati_ricevuti(16))) * 65536
            contatore1_3011 = Val(dati_ricevuti(17)) * 256 + Val(dati_ricevuti(18)) + (Val(dati_ricevuti(19)) * 256 + Val(dati_ricevuti(20))) * 65536
            contatore2_3011 = Val(dati_ricevuti(21)) * 256 + Val(dati_ricevuti(22)) + (Val(dati_ricevuti(23)) * 256 + Val(dati_ricevuti(24))) * 65536
            If dispositivo.disp = "DAT3012" Then
                contatore3_3011 = Val(dati_ricevuti(25)) * 256 + Val(dati_ricevuti(26)) + (Val(dati_ricevuti(27)) * 256 + Val(dati_ricevuti(28))) * 65536
            End If
            ' Register 13 (bytes 29 and 30): the high byte goes to tipo(1) and the low byte to
            ' tipo(0).
            tipo(1) = Val(dati_ricevuti(29))
            tipo(0) = Val(dati_ricevuti(30))
            ' Registers 17 to 20 are signed. Values of 32768 and above are read as two's
            ' complement, so bytes FF FE give 65534, which becomes -2.
            valore_pup_3011_outan_0 = Val(dati_ricevuti(37)) * 256 + Val(dati_ricevuti(38))
            If valore_pup_3011_outan_0 >= 32768 Then
                valore_pup_3011_outan_0 = valore_pup_3011_outan_0 - 65536
            End If

            valore_pup_3011_outan_1 = Val(dati_ricevuti(39)) * 256 + Val(dati_ricevuti(40))
            If valore_pup_3011_outan_1 >= 32768 Then
                valore_pup_3011_outan_1 = valore_pup_3011_outan_1 - 65536
            End If

            valore_safe_3011_outan_0 = Val(dati_ricevuti(41)) * 256 + Val(dati_ricevuti(42))
            If valore_safe_3011_outan_0 >= 32768 Then
                valore_safe_3011_outan_0 = valore_safe_3011_outan_0 - 65536
            End If

            valore_safe_3011_outan_1 = Val(dati_ricevuti(43)) * 256 + Val(dati_ricevuti(44))
            If valore_safe_3011_outan_1 >= 32768 Then
                valore_safe_3011_outan_1 = valore_safe_3011_outan_1 - 65536
            End If
        Else
            ' The request goes out first, because seriale clears vettore_crc before it reads. The
            ' decoding that follows matches the serial branch, since both paths put the address or
            ' unit id at index 0.
            invia_tcp(comando.vettore_crc)
            seriale()

            reset_cont_3011 = Val(dati_ricevuti(3)) * 256 + Val(dati_ricevuti(4))
            frequenza0_3011 = Val(dati_ricevuti(5)) * 256 + Val(dati_ricevuti(6))
            frequenza1_3011 = Val(dati_ricevuti(7)) * 256 + Val(dati_ricevuti(8))
            frequenza2_3011 = Val(dati_ricevuti(9)) * 256 + Val(dati_ricevuti(10))
            If dispositivo.disp = "DAT3012" Then
                frequenza3_3011 = Val(dati_ricevuti(11)) * 256 + Val(dati_ricevuti(12))
            End If

            contatore0_3011 = Val(dati_ricevuti(13)) * 256 + Val(dati_ricevuti(14)) + (Val(dati_ricevuti(15)) * 256 + Val(dati_ricevuti(16))) * 65536
            contatore1_3011 = Val(dati_ricevuti(17)) * 256 + Val(dati_ricevuti(18)) + (Val(dati_ricevuti(19)) * 256 + Val(dati_ricevuti(20))) * 65536
            contatore2_3011 = Val(dati_ricevuti(21)) * 256 + Val(dati_ricevuti(22)) + (Val(dati_ricevuti(23)) * 256 + Val(dati_ricevuti(24))) * 65536
            If dispositivo.disp = "DAT3012" Then
                contatore3_3011 = Val(dati_ricevuti(25)) * 256 + Val(dati_ricevuti(26)) + (Val(dati_ricevuti(27)) * 256 + Val(dati_ricevuti(28))) * 65536
            End If
            tipo(1) = Val(dati_ricevuti(29))
            tipo(0) = Val(dati_ricevuti(30))
            valore_pup_3011_outan_0 = Val(dati_ricevuti(37)) * 256 + Val(dati_ricevuti(38))
            If valore_pup_3011_outan_0 >= 32768 Then
                valore_pup_3011_outan_0 = valore_pup_3011_outan_0 - 65536
            End If

            valore_pup_3011_outan_1 = Val(dati_ricevuti(39)) * 256 + Val(dati_ricevuti(40))
            If valore_pup_3011_outan_1 >= 32768 Then
                valore_pup_3011_outan_1 = valore_pup_3011_outan_1 - 65536
            End If

            valore_safe_3011_outan_0 = Val(dati_ricevuti(41)) * 256 + Val(dati_ricevuti(42))
            If valore_safe_3011_outan_0 >= 32768 Then
                valore_safe_3011_outan_0 = valore_safe_3011_outan_0 - 65536
            End If

            valore_safe_3011_outan_1 = Val(dati_ricevuti(43)) * 256 + Val(dati_ricevuti(44))
            If valore_safe_3011_outan_1 >= 32768 Then
                valore_safe_3011_outan_1 = valore_safe_3011_outan_1 - 65536
            End If
        End If

    End Sub

End Module
End Namespace
