' Stand-ins for the bench's smaller instruments on serial lines, each answering what Taratura
' sends it (lines ending in CR LF):
' - Alimentatore, the power supply (Test_alim): VOLT <v>, OUTP ON|OFF, MEAS:CURR? (amperes). Its
'   load, the module, draws a constant power of potenza watts (DAT3016's figures in prodotti.xml).
' - Multimetro, the multimeter (Conf_mult, GetMult): SYST:REM|LOC, CONF:VOLT|CURR (in remote only),
'   READ? (volts or amperes). Its terminals are on the supply's output, or on the analog outputs
'   of the module stand-in hosted in this process when it has some (ModuloDat.Uscite).
' - UnitaSwitch, the switch unit (Switch): rout:open|close (@bcc) opens or closes channel cc of
'   bank b; chiusi holds the closed ones.
Public Class Alimentatore
    Inherits StrumentoSeriale

    Public Const potenza As Double = 0.6
    Public Shared tensione As Double
    Public Shared uscita As Boolean

    Public Sub New(ByVal nome As String)
        MyBase.New(nome)
    End Sub

    Public Shared Function corrente() As Double
        Return If(uscita And tensione > 0, potenza / tensione, 0)
    End Function

    Protected Overrides Sub Ricevi()
        Dim comando() As String = Riga().ToUpperInvariant().Split(" "c)
        Select Case comando(0)
            Case "VOLT" : tensione = Numero(comando(1))
            Case "OUTP" : uscita = (comando(1) = "ON")
            Case "MEAS:CURR?" : Rispondi(corrente())
        End Select
    End Sub
End Class

Public Class Multimetro
    Inherits StrumentoSeriale

    Private remoto As Boolean
    Private funzione As String = "VOLT"

    Public Sub New(ByVal nome As String)
        MyBase.New(nome)
    End Sub

    Protected Overrides Sub Ricevi()
        Dim comando As String = Riga().ToUpperInvariant()
        If comando.StartsWith("SYST:") Then
            remoto = (comando = "SYST:REM")
        ElseIf comando.StartsWith("CONF:") And remoto Then
            funzione = comando.Substring(5)
        ElseIf comando = "READ?" And ModuloDat.presente IsNot Nothing AndAlso ModuloDat.presente.Con_uscite Then
            Rispondi(ModuloDat.presente.Uscite(funzione = "CURR") / If(funzione = "CURR", 1000, 1))
        ElseIf comando = "READ?" Then
            Rispondi(If(funzione = "CURR", Alimentatore.corrente(), If(Alimentatore.uscita, Alimentatore.tensione, 0)))
        End If
    End Sub
End Class

Public Class UnitaSwitch
    Inherits StrumentoSeriale

    Public ReadOnly chiusi As New HashSet(Of String)

    Public Sub New(ByVal nome As String)
        MyBase.New(nome)
    End Sub

    Protected Overrides Sub Ricevi()
        Dim comando As String = Riga().ToLowerInvariant()
        Dim canale As String = comando.Substring(comando.IndexOf("(@") + 2).TrimEnd(")"c)
        If comando.StartsWith("rout:close ") Then chiusi.Add(canale)
        If comando.StartsWith("rout:open ") Then chiusi.Remove(canale)
    End Sub
End Class
