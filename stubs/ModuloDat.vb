' Stands in for a DAT3000/DAT10000 Modbus I/O module (the device the program configures and
' polls), for a machine that has none. It answers Modbus RTU and Modbus ASCII on the device end of
' a serial line (COMn.dev, the socat pseudo-terminal whose other end the program opens as COMn)
' and Modbus TCP on 127.0.0.1. Every reply is computed from one register table (functions 3, 4, 6,
' 16 and 23 read and write the same registers) and one coil table (functions 1 and 2 read the bits
' that 5 and 15 write); as on the module, the coils are bits of the registers that image them, so
' a coil write shows in the register and back. Unknown functions and addresses past the tables get
' exception replies. It answers the unit address in its register 6, and &HFF.
'
' On the calibration bench (Taratura) its inputs are all wired to the calibrator stand-in set last
' in this process (Calibratori.collegato): each channel whose type takes that source reads it, and
' the Zero and Span commands (register 0) set the channel's correction; its analog outputs are
' wired to the multimeter stand-in (Strumenti.vb). See Misura, Comando and Uscite.
'
' Argument: module=MODEL[,addr=N][,com=COMn][,tcp=PORT], e.g. module=DAT3016,addr=1,com=COM1,tcp=5020
' MODEL is one of the codes of Form1's Model menu; its starting table (ModuloDat.Tabella) holds
' what such a module reports at the addresses the program reads.

Public Class ModuloDat
    Private ReadOnly com As String = ""
    Private ReadOnly porta As Integer
    Private ReadOnly registri() As Integer
    ' The coil table: numero_coil coils from address primo_coil, sixteen to a register from
    ' registro_coil, coil primo_coil in bit 0.
    Private ReadOnly primo_coil As Integer = 0
    Private ReadOnly registro_coil As Integer = 9
    Private ReadOnly numero_coil As Integer = 16
    Private ReadOnly blocco As New Object()
    Private ascoltatore As TcpListener
    ''' <summary>The module hosted in this process, whose outputs the multimeter reads.</summary>
    Public Shared presente As ModuloDat
    Private ReadOnly modello As String
    ''' <summary>
    ''' By channel * 256 + input type: the correction {gain, offset} (reading = gain * raw + offset)
    ''' and the point {raw, source} that the last Zero took, as Zero and Span set them.
    ''' </summary>
    Private ReadOnly taratura As New Dictionary(Of Integer, Double())

    Public Sub New(ByVal impostazioni As String)
        Dim parti() As String = impostazioni.Split(","c)
        modello = parti(0)
        Dim indirizzo As Integer = 1
        For i As Integer = 1 To parti.Length - 1
            Dim coppia() As String = parti(i).Split("="c)
            Select Case coppia(0)
                Case "addr"
                    indirizzo = CInt(coppia(1))
                Case "com"
                    com = coppia(1)
                Case "tcp"
                    porta = CInt(coppia(1))
            End Select
        Next
        registri = Tabella(modello, indirizzo)
        Select Case Famiglia(modello)
            Case "DIG"
                registro_coil = 8
                numero_coil = 48
            Case "3011"
                ' Out_alarm 1 and 2.
                primo_coil = &H23
                registro_coil = &H13
                numero_coil = 2
        End Select
        If com <> "" Then
            ' One stream reads and one writes, so a reply never waits on the blocked read.
            Dim entrata As New FileStream(com & ".dev", FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
            Dim uscita As New FileStream(com & ".dev", FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
            Avvia(Sub() Seriale(entrata, uscita))
        End If
        If porta > 0 Then
            ascoltatore = New TcpListener(IPAddress.Loopback, porta)
            ascoltatore.Start()
            Avvia(AddressOf AccettaTcp)
        End If
        presente = Me
    End Sub

    Private Shared Sub Avvia(ByVal lavoro As ThreadStart)
        Dim t As New Thread(lavoro)
        t.IsBackground = True
        t.Start()
    End Sub

    ''' <summary>
    ''' The model's family: AI (analog inputs), AO, AOISO, 3011 (DAT3011/3012), DIG (digital
    ''' modules with coils from register 8) or DIGC (digital inputs with counters).
    ''' </summary>
    Private Shared Function Famiglia(ByVal modello As String) As String
        Select Case modello
            Case "DAT3011", "DAT3012"
                Return "3011"
            Case "DAT3022", "DAT3024", "DAT3028"
                Return "AO"
            Case "DAT3024ISO", "DAT10024"
                Return "AOISO"
            Case "DAT3130", "DAT3140", "DAT3188", "DAT3138", "DAT3116", "DAT10130", "DAT10188"
                Return "DIG"
            Case "DAT3148", "DAT10148"
                Return "DIGC"
            Case Else
                Return "AI"
        End Select
    End Function

    ''' <summary>
    ''' Starting registers of a fresh module of the given model at unit address addr: firmware
    ''' "D102" at 1-2, the model number as name at 3-4, 9600 baud RTU no parity, the address at 6,
    ''' delay 5 ms, watchdog 10 s, input types and values, output values and, on the analog input
    ''' models, offsets 0 and scaling 0..10000 to 0..10000 at 30 to 69; on DAT3011/DAT3012 the
    ''' counter block at &H4B3.
    ''' </summary>
    Public Shared Function Tabella(ByVal modello As String, ByVal addr As Integer) As Integer()
        Dim r() As Integer
        Dim famiglia_ As String = Famiglia(modello)
        Dim i As Integer
        Select Case famiglia_
            Case "AI"
                ReDim r(69)
                Dim canali As Integer = Canali_ingresso(modello)
                ' A type that is on, and its values in the units of its last digit: tenths of
                ' degrees (25.0 up) or thousandths of V or mA (5.000 up).
                Dim codice As Integer
                Select Case modello
                    Case "DAT3014"
                        codice = &H17
                    Case "DAT3016", "DAT3018"
                        codice = &HE
                    Case "DAT3015-V", "DAT3017-V", "DAT10015", "DAT10017-V", "DAT3015P-V", "DAT3017P-V"
                        codice = 4
                    Case "DAT3015-I", "DAT3017-I"
                        codice = 6
                    Case "DAT10017-I", "DAT3015P-I", "DAT3017P-I"
                        codice = 5
                    Case "DAT10014", "DAT10019", "DAT3019"
                        codice = 5
                    Case Else
                        codice = 8
                End Select
                Dim millesimi As Boolean = Array.IndexOf({4, 5, 6}, codice) >= 0 And Array.IndexOf({"DAT10014", "DAT10019", "DAT3019"}, modello) < 0
                For i = 0 To canali - 1
                    r(&HE + i) = If(millesimi, 5000 + 1000 * i, 250 + 10 * i)
                    r(38 + i * 4 + 1) = 10000
                    r(38 + i * 4 + 3) = 10000
                Next
                If Tipo_unico(modello) Then
                    ' One type for all channels, and the channel enable bits.
                    r(&HA) = codice
                    r(&HB) = (1 << canali) - 1
                Else
                    ' Four bits of type per channel; DAT10015 takes code 5 on channels 4-7.
                    For i = 0 To canali - 1
                        r(&HA + i \ 4) += If(modello = "DAT10015" And i >= 4, 5, codice) << (4 * (i Mod 4))
                    Next
                End If
                ' Cold junction at 25.0 degrees.
                If Con_giunto(modello) Then r(&HD) = 250
            Case "AO", "AOISO"
                ' DAT3024ISO/DAT10024: past the 50 registers the poll reads, the outputs' calibration
                ' (Uscite) at &H32-&H41.
                ReDim r(If(famiglia_ = "AOISO", &H41, If(modello = "DAT3022", 23, If(modello = "DAT3024", 25, 29))))
                ' Outputs 0-20 mA at 4.000 mA up; power-up values 4.000 mA on DAT3024ISO/DAT10024.
                For i = 0 To If(modello = "DAT3022", 1, If(modello = "DAT3028", 7, 3))
                    r(&HE + i) = 4000 + 1000 * i
                    If famiglia_ = "AOISO" Then r(&H16 + i) = 4000
                Next
            Case "3011"
                ReDim r(&H4C7)
                ' Input 0 on; watchdog; both inputs of type 4 (tenths) at 25.0 and 26.0; line
                ' settings and delay at &H12; outputs at 4.000 and 5.000 mA, power-up 4.000 mA.
                r(8) = &H100
                r(&HC) = 20
                r(&H4C0) = &H404
                r(&HE) = 250
                r(&HF) = 260
                r(&H12) = &H4300 + 5
                r(&H20) = 4000
                r(&H21) = 5000
                r(&H4C4) = 4000
                r(&H4C5) = 4000
                ' Frequencies (Hz) and 32-bit counters, low word first.
                For i = 0 To 3
                    r(&H4B4 + i) = 50 * (i + 1)
                    r(&H4B8 + i * 2) = 1000 * (i + 1)
                Next
            Case Else
                ReDim r(23)
                ' Inputs 0 and 2 on; watchdog at &HC (DIG) or 8 (DIGC); counters on DIGC.
                r(&H16) = 5
                If famiglia_ = "DIG" Then
                    r(&HC) = 20
                Else
                    For i = 0 To 7
                        r(&HE + i) = 10 * (i + 1)
                    Next
                End If
        End Select
        If famiglia_ <> "3011" Then
            r(5) = &H43
            r(7) = 5
        End If
        If famiglia_ <> "3011" And famiglia_ <> "DIG" Then r(8) = 20
        Testo(r, 1, "D102")
        Dim numero As String = New String(modello.Where(AddressOf Char.IsDigit).ToArray())
        Testo(r, 3, numero.Substring(numero.Length - 4))
        r(6) = addr
        Return r
    End Function

    Private Shared Function Canali_ingresso(ByVal modello As String) As Integer
        If modello = "DAT3014" Then Return 1
        If Array.IndexOf({"DAT3017-I", "DAT3017-V", "DAT3018", "DAT3018-P", "DAT3019", "DAT3017P-I", "DAT3017P-V", "DAT10015", "DAT10017-I", "DAT10017-V", "DAT10018", "DAT10019"}, modello) >= 0 Then Return 8
        Return 4
    End Function

    ''' <summary>The input models with one type code for all channels (low byte of &HA).</summary>
    Private Shared Function Tipo_unico(ByVal modello As String) As Boolean
        Return Array.IndexOf({"DAT3014", "DAT3015-I", "DAT3015-V", "DAT3016", "DAT3017-I", "DAT3017-V", "DAT3018"}, modello) >= 0
    End Function

    Private Shared Function Con_giunto(ByVal modello As String) As Boolean
        Return Array.IndexOf({"DAT3016", "DAT3018", "DAT3016-P", "DAT3018-P", "DAT10016", "DAT10018"}, modello) >= 0
    End Function

    Private Shared Sub Testo(ByVal r() As Integer, ByVal da As Integer, ByVal t As String)
        For i As Integer = 0 To t.Length \ 2 - 1
            r(da + i) = AscW(t(i * 2)) + AscW(t(i * 2 + 1)) * 256
        Next
    End Sub

    ''' <summary>
    ''' Refreshes what the inputs read (analog input models): each channel whose type takes the
    ''' connected calibrator's source reads it through its correction; the cold junction reads the
    ''' room 1.5 °C warm, plus the offset in &HC (hundredths) as the module adds it.
    ''' </summary>
    Private Sub Misura()
        If Famiglia(modello) <> "AI" Then Return
        If Con_giunto(modello) Then registri(&HD) = CInt(Math.Round((temperatura_ambiente + 1.5) * 10 + Con_segno(registri(&HC)) / 10)) And &HFFFF
        Dim x, grezzo As Double
        For n As Integer = 0 To Canali_ingresso(modello) - 1
            If Ingresso(n, x, grezzo) Then
                Dim t() As Double = Correzione(n)
                registri(&HE + n) = CInt(Math.Round(t(0) * grezzo + t(1))) And &HFFFF
            End If
        Next
    End Sub

    ''' <summary>
    ''' A write to register 0: 21-28 (20 for channel 0 of the old series) is Zero of channel 0-7,
    ''' 31-38 (30) Span. Zero sets the channel's offset so that it reads the source it has now; Span
    ''' then sets its gain so that it reads this source too, keeping the Zero point.
    ''' </summary>
    Private Sub Comando(ByVal valore As Integer)
        Dim n As Integer = If(valore = 20 Or valore = 30, 0, (valore - 1) Mod 10)
        Dim x, grezzo As Double
        If valore < 20 Or valore > 38 Or n > 7 OrElse Not Ingresso(n, x, grezzo) Then Return
        Dim t() As Double = Correzione(n)
        If valore < 30 Then
            t(2) = grezzo
            t(3) = x
        ElseIf grezzo <> t(2) Then
            t(0) = (x - t(3)) / (grezzo - t(2))
        End If
        t(1) = t(3) - t(0) * t(2)
    End Sub

    Private Function Correzione(ByVal n As Integer) As Double()
        Dim chiave As Integer = n * 256 + Codice(n)
        If Not taratura.ContainsKey(chiave) Then taratura(chiave) = New Double() {1, 0, 0, 0}
        Return taratura(chiave)
    End Function

    Private Function Codice(ByVal n As Integer) As Integer
        If Tipo_unico(modello) Then Return registri(&HA) And &HFF
        Return registri(&HA + n \ 4) >> (4 * (n Mod 4)) And &HF
    End Function

    ''' <summary>
    ''' Channel n, wired to the connected calibrator: its source x in units of the register's last
    ''' digit, and what the channel makes of it before correction (grezzo). A range (mV, V, mA, Ohm)
    ''' has a gain error of 0.1 % and an offset of 3 units times n + 1, and a bow of n + 1 units at
    ''' half scale that a correction through two points leaves; a sensor type (°C) reads exactly.
    ''' False when the channel's type takes no such source.
    ''' </summary>
    Private Function Ingresso(ByVal n As Integer, ByRef x As Double, ByRef grezzo As Double) As Boolean
        ' By type code: the source's unit, the register's decimals and the range's full scale.
        Dim unita As String = ""
        Dim decimali As Integer = 1
        Dim fondo As Double = 0
        Dim c As Integer = Codice(n)
        Select Case modello
            Case "DAT3016", "DAT3018", "DAT10016", "DAT10018", "DAT3016-P", "DAT3018-P"
                Dim serie_3000 As Boolean = Tipo_unico(modello)
                If c >= 1 And c <= 4 Then
                    unita = "mV"
                    fondo = {50, 100, 250, 1000}(c - 1)
                    decimali = If(c = 4 Or (c = 3 And serie_3000), 1, 2)
                ElseIf c >= If(serie_3000, 14, 8) Then
                    unita = "CEL"
                End If
            Case "DAT10014", "DAT10019", "DAT3019"
                If c = 1 Or c = 2 Then
                    unita = "Ohm"
                    fondo = If(c = 1, 500, 2000)
                ElseIf c >= 5 Then
                    unita = "CEL"
                End If
            Case "DAT3014"
            Case Else
                ' Voltage (0-10 V) and current (0-20 mA) inputs.
                decimali = 3
                If c = 4 Then unita = "V" : fondo = 10
                If c = 5 Or c = 6 Then unita = "mA" : fondo = 20
        End Select
        Dim s As Sorgente = collegato
        If unita = "" Or s Is Nothing Then Return False
        Select Case unita
            Case "mV", "V"
                If Not s.tipo.StartsWith("VOLT") Then Return False
                x = If(s.unita = "V", s.valore * 1000, s.valore) / If(unita = "V", 1000, 1)
            Case "mA"
                If Not s.tipo.StartsWith("CURR") Then Return False
                x = s.valore
            Case "Ohm"
                If Not s.tipo.StartsWith("RES") Then Return False
                x = s.valore
            Case "CEL"
                If s.unita <> "CEL" Then Return False
                x = s.valore
        End Select
        x *= 10 ^ decimali
        grezzo = x
        If fondo > 0 Then
            fondo *= 10 ^ decimali
            grezzo = x * (1 + 0.001 * (n + 1)) + 3 * (n + 1) + 4 * (n + 1) * x / fondo * (1 - Math.Abs(x) / fondo)
        End If
        Return True
    End Function

    Public ReadOnly Property Con_uscite As Boolean
        Get
            Return Famiglia(modello) = "AO" Or Famiglia(modello) = "AOISO"
        End Get
    End Property

    ''' <summary>
    ''' What the analog outputs give the multimeter wired to all of them (the outputs are isolated:
    ''' the 0-20 mA ones in parallel, the 0-10 V ones in series), in mA (corrente) or V: the sum of
    ''' the outputs of that type. Output n gives its value (thousandths, at &HE + n) with a gain
    ''' error of 0.2 % times n + 1; on DAT3024ISO/DAT10024 first corrected by its zero and span
    ''' corrections (signed thousandths at &H32 + 8 * type + 2n and the register after), which
    ''' move the value linearly from zero to full scale (20 mA, 10 V).
    ''' </summary>
    Public Function Uscite(ByVal corrente As Boolean) As Double
        Dim somma As Double = 0
        SyncLock blocco
            For n As Integer = 0 To If(modello = "DAT3022", 1, If(modello = "DAT3028", 7, 3))
                Dim tipo As Integer = registri(&HD) >> n And 1
                If (tipo = 0) <> corrente Then Continue For
                Dim v As Double = registri(&HE + n)
                If Famiglia(modello) = "AOISO" Then
                    Dim zero As Integer = Con_segno(registri(&H32 + 8 * tipo + 2 * n))
                    Dim span As Integer = Con_segno(registri(&H33 + 8 * tipo + 2 * n))
                    v += zero + (span - zero) * v / If(tipo = 0, 20000, 10000)
                End If
                somma += v * (1 + 0.002 * (n + 1)) / 1000
            Next
        End SyncLock
        Return somma
    End Function

    Private Shared Function Con_segno(ByVal parola As Integer) As Integer
        Return If(parola >= &H8000, parola - &H10000, parola)
    End Function

    ''' <summary>
    ''' Answers one request: unit address, function code and data, without checksum or header.
    ''' Returns the reply in the same form, or Nothing when the request is for another unit.
    ''' </summary>
    Public Function Rispondi(ByVal richiesta() As Byte) As Byte()
        If richiesta.Length < 2 OrElse (richiesta(0) <> registri(6) And richiesta(0) <> &HFF) Then Return Nothing
        Dim funzione As Byte = richiesta(1)
        Dim dati As New List(Of Byte) From {richiesta(0), funzione}
        Dim errore As Byte = 0
        SyncLock blocco
            Select Case funzione
                Case 1, 2, 3, 4, 5, 6
                    If richiesta.Length < 6 Then
                        errore = 3
                    Else
                        Dim inizio As Integer = Parola(richiesta, 2)
                        Dim valore As Integer = Parola(richiesta, 4)
                        Select Case funzione
                            Case 1, 2
                                errore = Verifica(inizio - primo_coil, valore, 2000, numero_coil)
                                If errore = 0 Then
                                    dati.Add(CByte((valore + 7) \ 8))
                                    dati.AddRange(Bit(inizio, valore))
                                End If
                            Case 3, 4
                                errore = Verifica(inizio, valore, 125, registri.Length)
                                If errore = 0 Then
                                    Misura()
                                    dati.Add(CByte(valore * 2))
                                    dati.AddRange(Parole(inizio, valore))
                                End If
                            Case 5
                                If valore <> &HFF00 And valore <> 0 Then
                                    errore = 3
                                Else
                                    errore = Verifica(inizio - primo_coil, 1, 1, numero_coil)
                                End If
                                If errore = 0 Then Coil(inizio, valore = &HFF00)
                            Case 6
                                errore = Verifica(inizio, 1, 1, registri.Length)
                                If errore = 0 Then registri(inizio) = valore
                                If errore = 0 And inizio = 0 Then Comando(valore)
                        End Select
                        If funzione = 5 Or funzione = 6 Then dati.AddRange(Sezione(richiesta, 2, 4))
                    End If
                Case 15, 16
                    If richiesta.Length < 7 OrElse richiesta.Length < 7 + richiesta(6) Then
                        errore = 3
                    Else
                        Dim inizio As Integer = Parola(richiesta, 2)
                        Dim quanti As Integer = Parola(richiesta, 4)
                        If funzione = 15 Then
                            errore = Verifica(inizio - primo_coil, quanti, 1968, numero_coil)
                            If errore = 0 And richiesta(6) <> (quanti + 7) \ 8 Then errore = 3
                            If errore = 0 Then
                                For i As Integer = 0 To quanti - 1
                                    Coil(inizio + i, (richiesta(7 + i \ 8) And (1 << (i Mod 8))) <> 0)
                                Next
                            End If
                        Else
                            errore = Verifica(inizio, quanti, 123, registri.Length)
                            If errore = 0 And richiesta(6) <> quanti * 2 Then errore = 3
                            If errore = 0 Then Scrivi(inizio, quanti, richiesta, 7)
                        End If
                        dati.AddRange(Sezione(richiesta, 2, 4))
                    End If
                Case 23
                    If richiesta.Length < 11 OrElse richiesta.Length < 11 + richiesta(10) Then
                        errore = 3
                    Else
                        Dim inizio As Integer = Parola(richiesta, 2)
                        Dim quanti As Integer = Parola(richiesta, 4)
                        Dim inizio_w As Integer = Parola(richiesta, 6)
                        Dim quanti_w As Integer = Parola(richiesta, 8)
                        errore = Verifica(inizio, quanti, 125, registri.Length)
                        If errore = 0 Then errore = Verifica(inizio_w, quanti_w, 121, registri.Length)
                        If errore = 0 And richiesta(10) <> quanti_w * 2 Then errore = 3
                        If errore = 0 Then
                            ' The write comes first, so the read sees it.
                            Scrivi(inizio_w, quanti_w, richiesta, 11)
                            Misura()
                            dati.Add(CByte(quanti * 2))
                            dati.AddRange(Parole(inizio, quanti))
                        End If
                    End If
                Case Else
                    errore = 1
            End Select
        End SyncLock
        If errore <> 0 Then Return New Byte() {richiesta(0), CByte(funzione Or &H80), errore}
        Return dati.ToArray()
    End Function

    ''' <summary>
    ''' Modbus exception code for a request of quanti items from inizio: 3 for a count outside
    ''' 1..massimo, 2 for items past the table, 0 when it fits.
    ''' </summary>
    Private Shared Function Verifica(ByVal inizio As Integer, ByVal quanti As Integer, ByVal massimo As Integer, ByVal lunghezza As Integer) As Byte
        If quanti < 1 Or quanti > massimo Then Return 3
        If inizio < 0 Or inizio + quanti > lunghezza Then Return 2
        Return 0
    End Function

    Private Shared Function Parola(ByVal b() As Byte, ByVal i As Integer) As Integer
        Return b(i) * 256 + b(i + 1)
    End Function

    Private Shared Function Sezione(ByVal b() As Byte, ByVal da As Integer, ByVal quanti As Integer) As Byte()
        Dim s(quanti - 1) As Byte
        Array.Copy(b, da, s, 0, quanti)
        Return s
    End Function

    Private Function Parole(ByVal inizio As Integer, ByVal quanti As Integer) As Byte()
        Dim s(quanti * 2 - 1) As Byte
        For i As Integer = 0 To quanti - 1
            s(i * 2) = CByte(registri(inizio + i) >> 8)
            s(i * 2 + 1) = CByte(registri(inizio + i) And &HFF)
        Next
        Return s
    End Function

    Private Function Bit(ByVal inizio As Integer, ByVal quanti As Integer) As Byte()
        Dim s((quanti + 7) \ 8 - 1) As Byte
        For i As Integer = 0 To quanti - 1
            Dim c As Integer = inizio + i - primo_coil
            If (registri(registro_coil + c \ 16) >> (c Mod 16) And 1) = 1 Then s(i \ 8) = CByte(s(i \ 8) Or (1 << (i Mod 8)))
        Next
        Return s
    End Function

    ''' <summary>Sets or clears coil c, a bit of the register that images it.</summary>
    Private Sub Coil(ByVal c As Integer, ByVal acceso As Boolean)
        c -= primo_coil
        If acceso Then
            registri(registro_coil + c \ 16) = registri(registro_coil + c \ 16) Or (1 << (c Mod 16))
        Else
            registri(registro_coil + c \ 16) = registri(registro_coil + c \ 16) And Not (1 << (c Mod 16))
        End If
    End Sub

    Private Sub Scrivi(ByVal inizio As Integer, ByVal quanti As Integer, ByVal b() As Byte, ByVal da As Integer)
        For i As Integer = 0 To quanti - 1
            registri(inizio + i) = Parola(b, da + i * 2)
        Next
    End Sub

    ''' <summary>
    ''' Modbus RTU CRC-16 (start FFFF, polynomial A001) of the first n bytes.
    ''' </summary>
    Public Shared Function Crc(ByVal b() As Byte, ByVal n As Integer) As Integer
        Dim c As Integer = &HFFFF
        For i As Integer = 0 To n - 1
            c = c Xor b(i)
            For j As Integer = 1 To 8
                If (c And 1) <> 0 Then
                    c = (c >> 1) Xor &HA001
                Else
                    c >>= 1
                End If
            Next
        Next
        Return c
    End Function

    ''' <summary>
    ''' Modbus ASCII LRC: two's complement of the byte sum.
    ''' </summary>
    Public Shared Function Lrc(ByVal b() As Byte, ByVal n As Integer) As Byte
        Dim somma As Integer = 0
        For i As Integer = 0 To n - 1
            somma += b(i)
        Next
        Return CByte((256 - (somma And &HFF)) And &HFF)
    End Function

    ''' <summary>
    ''' Serial line. A frame that starts with ':' is Modbus ASCII and ends at LF; any other frame
    ''' is Modbus RTU and ends when the line stays silent for 20 ms. Frames with a wrong LRC or CRC
    ''' are dropped, as a module does.
    ''' </summary>
    Private Sub Seriale(ByVal entrata As FileStream, ByVal linea As FileStream)
        Dim ricevuti As New BlockingCollection(Of Byte)
        ' Reading ends when the line goes away (socat stopped).
        Avvia(Sub()
                  Dim buffer(255) As Byte
                  Try
                      Do
                          Dim n As Integer = entrata.Read(buffer, 0, buffer.Length)
                          For i As Integer = 0 To n - 1
                              ricevuti.Add(buffer(i))
                          Next
                      Loop
                  Catch ex As IOException
                  End Try
              End Sub)
        Do
            Dim trama As New List(Of Byte) From {ricevuti.Take()}
            Dim b As Byte
            If trama(0) = AscW(":"c) Then
                Do While ricevuti.TryTake(b, 1000)
                    trama.Add(b)
                    If b = AscW(ControlChars.Lf) Then Exit Do
                Loop
                Dim risposta() As Byte = RispondiAscii(Text.Encoding.ASCII.GetString(trama.ToArray()))
                If risposta IsNot Nothing Then linea.Write(risposta, 0, risposta.Length) : linea.Flush()
            Else
                Do While ricevuti.TryTake(b, 20)
                    trama.Add(b)
                Loop
                Dim risposta() As Byte = RispondiRtu(trama.ToArray())
                If risposta IsNot Nothing Then linea.Write(risposta, 0, risposta.Length) : linea.Flush()
            End If
        Loop
    End Sub

    Private Function RispondiRtu(ByVal trama() As Byte) As Byte()
        Dim n As Integer = trama.Length - 2
        If n < 2 OrElse Crc(trama, n) <> trama(n) + trama(n + 1) * 256 Then Return Nothing
        Dim risposta() As Byte = Rispondi(Sezione(trama, 0, n))
        If risposta Is Nothing Then Return Nothing
        Dim c As Integer = Crc(risposta, risposta.Length)
        Dim uscita As New List(Of Byte)(risposta)
        uscita.Add(CByte(c And &HFF))
        uscita.Add(CByte(c >> 8))
        Return uscita.ToArray()
    End Function

    Private Function RispondiAscii(ByVal testo As String) As Byte()
        testo = testo.Trim()
        If testo.Length < 7 Or testo.Length Mod 2 = 0 Then Return Nothing
        Dim trama((testo.Length - 1) \ 2 - 1) As Byte
        For i As Integer = 0 To trama.Length - 1
            If Not Byte.TryParse(testo.Substring(1 + i * 2, 2), Globalization.NumberStyles.HexNumber, Nothing, trama(i)) Then Return Nothing
        Next
        Dim n As Integer = trama.Length - 1
        If Lrc(trama, n) <> trama(n) Then Return Nothing
        Dim risposta() As Byte = Rispondi(Sezione(trama, 0, n))
        If risposta Is Nothing Then Return Nothing
        Dim uscita As String = ":" & BitConverter.ToString(risposta).Replace("-", "") & Lrc(risposta, risposta.Length).ToString("X2") & vbCrLf
        Return Text.Encoding.ASCII.GetBytes(uscita)
    End Function

    ''' <summary>
    ''' Modbus TCP: each connection is served on its own thread, request after request, until the
    ''' client closes it. The reply (MBAP header, unit id and PDU) goes out in one write.
    ''' </summary>
    Private Sub AccettaTcp()
        Do
            Dim cliente As TcpClient = ascoltatore.AcceptTcpClient()
            Avvia(Sub() ServiTcp(cliente))
        Loop
    End Sub

    Private Sub ServiTcp(ByVal cliente As TcpClient)
        Try
            Using cliente
                Dim flusso As NetworkStream = cliente.GetStream()
                Do
                    Dim testa() As Byte = Leggi(flusso, 6)
                    If testa Is Nothing Then Exit Do
                    Dim lunghezza As Integer = Parola(testa, 4)
                    Dim corpo() As Byte = Leggi(flusso, lunghezza)
                    If corpo Is Nothing Then Exit Do
                    Dim risposta() As Byte = Rispondi(corpo)
                    If risposta IsNot Nothing Then
                        Dim uscita(5 + risposta.Length) As Byte
                        uscita(0) = testa(0)
                        uscita(1) = testa(1)
                        uscita(4) = CByte(risposta.Length >> 8)
                        uscita(5) = CByte(risposta.Length And &HFF)
                        risposta.CopyTo(uscita, 6)
                        flusso.Write(uscita, 0, uscita.Length)
                    End If
                Loop
            End Using
        Catch ex As IOException
        End Try
    End Sub

    ''' <summary>
    ''' Reads exactly n bytes, or returns Nothing when the connection ends first.
    ''' </summary>
    Private Shared Function Leggi(ByVal flusso As NetworkStream, ByVal n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Dim letti As Integer = 0
        Do While letti < n
            Dim r As Integer = flusso.Read(b, letti, n - letti)
            If r = 0 Then Return Nothing
            letti += r
        Loop
        Return b
    End Function
End Class
