' Stands in for a DAT3000/DAT10000 Modbus I/O module (the device the program configures and
' polls), for a machine that has none. It answers Modbus RTU and Modbus ASCII on the device end of
' a serial line (COMn.dev, the socat pseudo-terminal whose other end the program opens as COMn)
' and Modbus TCP on 127.0.0.1. Every reply is computed from one register table (functions 3, 4, 6,
' 16 and 23 read and write the same registers) and one coil table (functions 1 and 2 read the bits
' that 5 and 15 write). Unknown functions and addresses past the tables get exception replies.
' It answers its own unit address and &HFF.
'
' Argument: module=MODEL[,addr=N][,com=COMn][,tcp=PORT], e.g. module=DAT3016,addr=1,com=COM1,tcp=5020
' MODEL is one of the codes of Form1's Model menu; its starting table (ModuloDat.Tabella) holds
' what such a module reports at the addresses the program reads.
Imports System.Net
Imports System.Net.Sockets
Imports System.Collections.Concurrent

Public Class ModuloDat
    Private ReadOnly modello As String
    Private ReadOnly indirizzo As Byte = 1
    Private ReadOnly com As String = ""
    Private ReadOnly porta As Integer
    Private ReadOnly registri() As Integer
    Private ReadOnly coil() As Boolean
    Private ReadOnly blocco As New Object()
    Private ascoltatore As TcpListener

    Public Sub New(ByVal impostazioni As String)
        Dim parti() As String = impostazioni.Split(","c)
        modello = parti(0)
        For i As Integer = 1 To parti.Length - 1
            Dim coppia() As String = parti(i).Split("="c)
            Select Case coppia(0)
                Case "addr"
                    indirizzo = CByte(coppia(1))
                Case "com"
                    com = coppia(1)
                Case "tcp"
                    porta = CInt(coppia(1))
            End Select
        Next
        registri = Tabella(modello, indirizzo)
        ReDim coil(63)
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
    End Sub

    Private Shared Sub Avvia(ByVal lavoro As ThreadStart)
        Dim t As New Thread(lavoro)
        t.IsBackground = True
        t.Start()
    End Sub

    ''' <summary>
    ''' Starting registers of a module of the given model at unit address addr: command register 0,
    ''' firmware, name, line settings (9600 baud, RTU, no parity), address, delay, watchdog, input
    ''' types, and input values at the registers the Device form reads; offsets 0 and unit scaling
    ''' (30 to 69) on the analog models; the counter block at &H4B3 on DAT3011/DAT3012.
    ''' </summary>
    Public Shared Function Tabella(ByVal modello As String, ByVal addr As Byte) As Integer()
        Dim r() As Integer
        If modello = "DAT3011" Or modello = "DAT3012" Then
            ReDim r(&H4CF)
            ' Counter block read from &H4B3: frequencies, 32-bit counters (low word first), input
            ' type, then power-up and safe values of the two analog outputs.
            For i As Integer = 0 To 3
                r(&H4B4 + i) = 50 * (i + 1)
                r(&H4B8 + i * 2) = 1000 * (i + 1)
            Next
            r(&H4C4) = 4000
            r(&H4C5) = 4000
            r(&H12) = &H300 + 5
        Else
            ReDim r(127)
            r(5) = 3
            r(7) = 5
            r(8) = 20
            ' Input values, in hundredths, at 14 to 21; offsets 0 at 30 to 37; from 38 each
            ' channel's real zero, real span, scaled zero and scaled span.
            For i As Integer = 0 To 7
                r(14 + i) = 1000 * (i + 1)
                r(38 + i * 4 + 1) = 10000
                r(38 + i * 4 + 3) = 10000
            Next
        End If
        ' Firmware at 1 and 2 and name at 3 and 4, two characters per register with the first in
        ' the low byte, as the Device form writes the name.
        Testo(r, 1, "D102")
        Testo(r, 3, modello.Substring(3, 4))
        r(6) = addr
        Return r
    End Function

    Private Shared Sub Testo(ByVal r() As Integer, ByVal da As Integer, ByVal t As String)
        For i As Integer = 0 To t.Length \ 2 - 1
            r(da + i) = AscW(t(i * 2)) + AscW(t(i * 2 + 1)) * 256
        Next
    End Sub

    ''' <summary>
    ''' Answers one request: unit address, function code and data, without checksum or header.
    ''' Returns the reply in the same form, or Nothing when the request is for another unit.
    ''' </summary>
    Public Function Rispondi(ByVal richiesta() As Byte) As Byte()
        If richiesta.Length < 2 OrElse (richiesta(0) <> indirizzo And richiesta(0) <> &HFF) Then Return Nothing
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
                                errore = Verifica(inizio, valore, 2000, coil.Length)
                                If errore = 0 Then
                                    dati.Add(CByte((valore + 7) \ 8))
                                    dati.AddRange(Bit(inizio, valore))
                                End If
                            Case 3, 4
                                errore = Verifica(inizio, valore, 125, registri.Length)
                                If errore = 0 Then
                                    dati.Add(CByte(valore * 2))
                                    dati.AddRange(Parole(inizio, valore))
                                End If
                            Case 5
                                If valore <> &HFF00 And valore <> 0 Then
                                    errore = 3
                                Else
                                    errore = Verifica(inizio, 1, 1, coil.Length)
                                End If
                                If errore = 0 Then coil(inizio) = (valore = &HFF00)
                            Case 6
                                errore = Verifica(inizio, 1, 1, registri.Length)
                                If errore = 0 Then registri(inizio) = valore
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
                            errore = Verifica(inizio, quanti, 1968, coil.Length)
                            If errore = 0 And richiesta(6) <> (quanti + 7) \ 8 Then errore = 3
                            If errore = 0 Then
                                For i As Integer = 0 To quanti - 1
                                    coil(inizio + i) = (richiesta(7 + i \ 8) And (1 << (i Mod 8))) <> 0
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
        If inizio + quanti > lunghezza Then Return 2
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
            If coil(inizio + i) Then s(i \ 8) = CByte(s(i \ 8) Or (1 << (i Mod 8)))
        Next
        Return s
    End Function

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
        Avvia(Sub()
                  Dim buffer(255) As Byte
                  Do
                      Dim n As Integer = entrata.Read(buffer, 0, buffer.Length)
                      For i As Integer = 0 To n - 1
                          ricevuti.Add(buffer(i))
                      Next
                  Loop
              End Sub)
        Do
            Dim trama As New List(Of Byte) From {ricevuti.Take()}
            Dim b As Byte
            If trama(0) = AscW(":"c) Then
                Do While ricevuti.TryTake(b, 1000)
                    trama.Add(b)
                    If b = 10 Then Exit Do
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
