' Stands in for a Calys 1200 calibrator on a serial line. It reads LF-terminated commands: REM
' and LOC; in remote only, SOUR:<function>:RANG, SOUR:RTD:TYPE and SOUR:TC:TYPE (the source
' setting), SOUR:<function> <value> [unit] (the value), RAMP:LOW/HIGH/TIME/DELAY and PLAY UP|DOWN
' (a single ramp), CRAMP:LOW/HIGH/LTIME/RTIME/HTIME/FTIME/REPEAT/DELAY and PLAY UP|DOWN, n (a cyclic
' ramp), RAMP:STOP and RAMP:CONTINUE (pause and go on). Times are in seconds. What it sources,
' following a running ramp, is kept in Calibratori.calys, which a value or a ramp makes
' Calibratori.collegato. SOUR:TC:RJUN:TEMP? answers the temperature of its internal reference
' junction, the room's.
Public Class Calys
    Inherits StrumentoSeriale

    Private remoto As Boolean
    Private ReadOnly parametri As New Dictionary(Of String, Double)
    ''' <summary>The running ramp as pieces {seconds, from, to}, or Nothing.</summary>
    Private pezzi As List(Of Double())
    Private ReadOnly orologio As New Stopwatch

    Public Sub New(ByVal nome As String)
        MyBase.New(nome)
    End Sub

    Protected Overrides Sub Ricevi()
        Dim testo As String = Riga()
        Dim i As Integer = testo.IndexOf(" "c)
        Dim nome As String = If(i < 0, testo, testo.Substring(0, i)).ToUpperInvariant()
        Dim argomenti() As String = If(i < 0, "", testo.Substring(i + 1)).Split(New Char() {" "c, ","c}, StringSplitOptions.RemoveEmptyEntries)
        If nome = "REM" Or nome = "LOC" Then
            remoto = (nome = "REM")
        ElseIf nome = "SOUR:TC:RJUN:TEMP?" Then
            Rispondi(temperatura_ambiente)
        ElseIf Not remoto Or nome = "SOUR:TC:RJUN:TYPE" Then
        ElseIf nome.EndsWith(":RANG") Then
            Calibratori.calys.tipo = nome.Split(":"c)(1)
            Calibratori.calys.portata = argomenti(0)
        ElseIf nome.EndsWith(":TYPE") Then
            Calibratori.calys.tipo = nome.Split(":"c)(1) & ":" & argomenti(0)
        ElseIf nome.StartsWith("SOUR:") Then
            Dim funzione As String = nome.Substring(5)
            If Not Calibratori.calys.tipo.StartsWith(funzione) Then Calibratori.calys.tipo = funzione
            pezzi = Nothing
            Calibratori.calys.valore = Numero(argomenti(0))
            Calibratori.collegato = Calibratori.calys
            Calibratori.calys.unita = If(argomenti.Length > 1, argomenti(1), If(funzione = "VOLT", "V", If(funzione = "CURR", "mA", If(funzione = "RES", "Ohm", "CEL"))))
        ElseIf nome = "RAMP:STOP" Then
            orologio.Stop()
        ElseIf nome = "RAMP:CONTINUE" Then
            orologio.Start()
        ElseIf nome.EndsWith(":PLAY") Then
            Avvia_rampa(nome.Split(":"c)(0), argomenti)
        Else
            parametri(nome) = Numero(argomenti(0))
        End If
    End Sub

    ''' <summary>Starts the single (RAMP) or cyclic (CRAMP) ramp that the parameters describe.</summary>
    Private Sub Avvia_rampa(ByVal rampa As String, ByVal argomenti() As String)
        Dim basso As Double = Parametro(rampa & ":LOW")
        Dim alto As Double = Parametro(rampa & ":HIGH")
        Dim su As Boolean = argomenti(0).ToUpperInvariant() = "UP"
        Dim inizio As Double = If(su, basso, alto)
        pezzi = New List(Of Double()) From {New Double() {Parametro(rampa & ":DELAY"), inizio, inizio}}
        If rampa = "RAMP" Then
            pezzi.Add(New Double() {Parametro("RAMP:TIME"), inizio, If(su, alto, basso)})
        Else
            Dim ciclo As New List(Of Double()) From {
                New Double() {Parametro("CRAMP:LTIME"), basso, basso}, New Double() {Parametro("CRAMP:RTIME"), basso, alto},
                New Double() {Parametro("CRAMP:HTIME"), alto, alto}, New Double() {Parametro("CRAMP:FTIME"), alto, basso}}
            ' Going down starts from the high level: the same cycle, from its third piece.
            If Not su Then ciclo = ciclo.Skip(2).Concat(ciclo.Take(2)).ToList()
            Dim cicli As Double = If(argomenti.Length > 1, Numero(argomenti(1)), Parametro("CRAMP:REPEAT"))
            For n As Integer = 1 To CInt(cicli)
                pezzi.AddRange(ciclo)
            Next
        End If
        orologio.Restart()
        Calibratori.collegato = Calibratori.calys
    End Sub

    Private Function Parametro(ByVal nome As String) As Double
        Dim valore As Double = 0
        parametri.TryGetValue(nome, valore)
        Return valore
    End Function

    ''' <summary>Follows the running ramp; a stopped one holds its value.</summary>
    Protected Overrides Sub Aggiorna()
        If pezzi Is Nothing Then Return
        Dim t As Double = orologio.Elapsed.TotalSeconds
        Dim valore As Double = pezzi(0)(1)
        For Each pezzo As Double() In pezzi
            If t < pezzo(0) Then
                valore = pezzo(1) + (pezzo(2) - pezzo(1)) * t / pezzo(0)
                Exit For
            End If
            t -= pezzo(0)
            valore = pezzo(2)
        Next
        Calibratori.calys.valore = valore
    End Sub
End Class
