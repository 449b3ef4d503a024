' Stands in for a Microcal 200 calibrator on a serial line. It reads 8-byte frames: id, command,
' four data bytes, and the Modbus CRC-16 of the data bytes (ModuloDat.Crc, high byte first, as
' Taratura.calcola_crc_cal computes it); a frame whose CRC is wrong is dropped. Command 0x80 sets
' the function (data1: 0 mV, 1 mV upper range, 2 V, 3 mA, 4 and 5 Ohm, 8 thermocouple, 9 RTD; data2
' the sensor), 0x81 the value (a 32-bit two's complement number of the function's steps, high
' byte first), 0x82 with data1 = 1 turns its reading to the reference junction (the room
' temperature, in hundredths of °C) and with 0 back to the source. Command 1 reads: the reply is a
' frame of the same form holding the reading. What it sources is kept in Calibratori.mcal, which a
' setting (0x80, 0x81) makes Calibratori.collegato.
Public Class Mcal200
    Inherits StrumentoSeriale

    ' By function code: the kind of source, its unit and its steps per unit.
    Private Shared ReadOnly tipi() As String = {"VOLT", "VOLT", "VOLT", "CURR", "RES", "RES", "", "", "TC", "RTD"}
    Private Shared ReadOnly unita() As String = {"mV", "mV", "V", "mA", "Ohm", "Ohm", "", "", "CEL", "CEL"}
    Private Shared ReadOnly passi() As Double = {1000, 100, 10000, 10000, 1000, 100, 1, 1, 10, 10}

    Private funzione As Byte
    Private grezzo As Integer
    Private giunto As Boolean

    Public Sub New(ByVal nome As String)
        MyBase.New(nome)
    End Sub

    Protected Overrides Sub Ricevi()
        Dim trama(7) As Byte
        ' A frame cut by a pause is dropped by the timeout; the next one starts afresh.
        For i As Integer = 0 To 7
            trama(i) = CByte(porta.ReadByte())
        Next
        If ModuloDat.Crc(New Byte() {trama(2), trama(3), trama(4), trama(5)}, 4) <> trama(6) * 256 + trama(7) Then Return
        Select Case trama(1)
            Case &H80
                If trama(2) >= tipi.Length OrElse tipi(trama(2)) = "" Then Return
                funzione = trama(2)
                mcal.tipo = tipi(funzione) & If(funzione >= 8, ":" & trama(3), "")
                mcal.unita = unita(funzione)
            Case &H81
                grezzo = BitConverter.ToInt32(New Byte() {trama(5), trama(4), trama(3), trama(2)}, 0)
            Case &H82
                giunto = (trama(2) = 1)
            Case 1
                Dim dati() As Byte = BitConverter.GetBytes(If(giunto, CInt(Math.Round(temperatura_ambiente * 100)), grezzo))
                Array.Reverse(dati)
                Dim crc_risposta As Integer = ModuloDat.Crc(dati, 4)
                porta.Write(New Byte() {trama(0), 1, dati(0), dati(1), dati(2), dati(3), CByte(crc_risposta >> 8), CByte(crc_risposta And &HFF)}, 0, 8)
        End Select
        mcal.valore = grezzo / passi(funzione)
        If trama(1) = &H80 Or trama(1) = &H81 Then collegato = mcal
    End Sub
End Class
