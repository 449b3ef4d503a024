' Drives a calibrator over a serial port from a WinForms form. It builds newline-terminated text
' commands that pick an input type and range, set a source value, and then program and start a
' single ramp, a cyclic ramp, or a fixed value. Each setup path first sends "REM" through
' Conf_calys, then writes one command at a time, with DiscardOutBuffer before each Write and a
' delay call after it. The checking buttons chain the form's own handlers through PerformClick:
' start a ramp, then at each step stop it, trigger Taratura.Button7, copy the chosen channel's
' reading from Device, compare it against txt_toll, and continue. Seriale_calibratore1 is shared
' by every path and is set to COM6 at 115200, 8 data bits, no parity, one stop bit only when it is
' found closed.
Imports System.IO.Ports

Namespace Modbus
Public Class Form_rampa_calys1200

    ' The calibrator takes numbers with a point as decimal separator.
    Private ReadOnly numeri_calibratore As New System.Globalization.CultureInfo("en-US")

    ''' <summary>
    ''' Copies every item of Taratura.sel_cal into Combo_sens, so an index here matches the same
    ''' entry there; that index is later passed on as tipo_ingr. The array is sized Count - 1, so an
    ''' empty sel_cal gives a zero-length array and SelectedIndex = 0 then throws
    ''' ArgumentOutOfRangeException. At least one item must be present.
    ''' </summary>
    Private Sub Form_rampa_calys1200_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Elenco_sens(Taratura.sel_cal.Items.Count - 1) As Object
        Taratura.sel_cal.Items.CopyTo(Elenco_sens, 0)
        Combo_sens.Items.AddRange(Elenco_sens)
        Combo_sens.SelectedIndex = 0

        ' Channels 0 to 7 match the eight Device.Misura_ cases read by the checking loops, so
        ' Cb_canale.SelectedIndex always picks one of them.
        For i = 0 To 7
            Cb_canale.Items.Add(i.ToString)
        Next
        Cb_canale.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Programs and starts a single ramp. The steps run in this order: port setup, REM through
    ''' Conf_calys, range or sensor type, source value, a settle wait, then RAMP:LOW, HIGH, TIME and
    ''' DELay, and last PLAY in the direction chosen by Chk_positiva or Chk_negativa. A failure in
    ''' the first Try only shows a message and the method goes on, so the same fault usually
    ''' surfaces again on the first write in the second Try.
    ''' </summary>
    Public Sub Set_rampa_calys(ByVal tipo_ingr As Byte, ByVal inizio As Double, ByVal fine As Double, ByVal durata As Single)
        'funz che setta e avvia la rampa
        'imposto il tipo di ingresso e faccio la rampa
        Dim valore As Single = 0
        Dim rampa_str As String = ""
        Dim in_str As String = ""
        Dim un_str As String = ""
        Dim Val_str As String = ""
        Dim conv_str As String = ""
        Try
            ' Port settings are applied only when the port is closed. A port that is already open
            ' keeps whatever settings it was opened with.
            If Seriale_calibratore1.IsOpen = False Then
                If Seriale_calibratore1.IsOpen Then Seriale_calibratore1.Close()
                Seriale_calibratore1.PortName = "COM6"
                Seriale_calibratore1.BaudRate = 115200
                Seriale_calibratore1.DataBits = 8
                Seriale_calibratore1.Encoding = System.Text.Encoding.ASCII
                Seriale_calibratore1.Parity = IO.Ports.Parity.None
                Seriale_calibratore1.StopBits = IO.Ports.StopBits.One
                Seriale_calibratore1.Handshake = IO.Ports.Handshake.None
                Seriale_calibratore1.DtrEnable = False
                Seriale_calibratore1.Open()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly Or vbCritical)
        End Try

        ' Maps tipo_ingr to a command keyword (in_str) and a unit (un_str): 0 and 16 are millivolt
        ' inputs, 1 volts, 2 milliamps, 3 and 4 resistance, 5 to 7 RTD, 8 to 15 thermocouple. A
        ' code above 16 matches no case and leaves all four strings empty. conv_str and Val_str
        ' are formatted with the thread culture.
        Select Case tipo_ingr
            Case 0, 16
                in_str = "VOLT "
                conv_str = (valore / 1000.0!).ToString
                un_str = "mV"
                Val_str = valore.ToString
            Case 1
                in_str = "VOLT "
                conv_str = valore.ToString
                un_str = "V"
                Val_str = valore.ToString
            Case 2
                in_str = "CURR "
                conv_str = (valore * 1000.0!).ToString
                un_str = "mA"
                Val_str = valore.ToString
            Case 3, 4
                in_str = "RES "
                conv_str = valore.ToString
                un_str = "Ohm"
                Val_str = valore.ToString
            Case 5, 6, 7
                in_str = "RTD "
                conv_str = valore.ToString
                un_str = "CEL"
                Val_str = valore.ToString
            Case 8, 9, 10, 11, 12, 13, 14, 15
                in_str = "TC "
                conv_str = valore.ToString
                un_str = "CEL"
                Val_str = valore.ToString
        End Select
        ' Every write is inside this Try. A timeout or port error stops the sequence at the
        ' failing command, and later commands are not sent.
        Try
            Conf_calys("REM")
            Call delay(500)
            ' Conf_calys may already have opened the port; this Open only runs if it is still
            ' closed, and it reuses whatever settings the port object holds.
            If Seriale_calibratore1.IsOpen = False Then
                Seriale_calibratore1.Open()
            End If
            ' Both timeouts are 3000 ms, so a blocked Write throws TimeoutException after three
            ' seconds and lands in the Catch below.
            Seriale_calibratore1.ReadTimeout = 3000
            Seriale_calibratore1.WriteTimeout = 3000
            Seriale_calibratore1.DiscardOutBuffer()
            If tipo_ingr = 0 Then rampa_str = "SOUR:VOLT:RANG 100MV" & ControlChars.Lf
            If tipo_ingr = 1 Then rampa_str = "SOUR:VOLT:RANG 10V" & ControlChars.Lf
            If tipo_ingr = 16 Then rampa_str = "SOUR:VOLT:RANG 1V" & ControlChars.Lf
            If tipo_ingr = 2 Then rampa_str = "SOUR:CURR:RANG 0mA" & ControlChars.Lf
            If tipo_ingr = 3 Or tipo_ingr = 4 Then
                ' Resistance range follows fine, the ramp's upper bound. For example, fine 250 is
                ' not below 40 but is below 400, so the 400OHM,10mA range is sent; fine 400 gets
                ' 4000OHM,1mA.
                If fine < 40 Then
                    rampa_str = "SOUR:RES:RANG 40OHM,10mA" & ControlChars.Lf
                ElseIf fine < 400 Then
                    rampa_str = "SOUR:RES:RANG 400OHM,10mA" & ControlChars.Lf
                Else
                    rampa_str = "SOUR:RES:RANG 4000OHM,1mA" & ControlChars.Lf
                End If

            End If
            If tipo_ingr = 5 Or tipo_ingr = 6 Or tipo_ingr = 7 Then
                If tipo_ingr = 5 Then rampa_str = "SOUR:RTD:TYPE Pt100" & ControlChars.Lf
                If tipo_ingr = 6 Then rampa_str = "SOUR:RTD:TYPE Pt1000" & ControlChars.Lf
                If tipo_ingr = 7 Then rampa_str = "SOUR:RTD:TYPE Ni100" & ControlChars.Lf
            End If
            ' For thermocouple codes the type and then the internal reference junction setting are
            ' written here. rampa_str is emptied after each write, so the shared Write that
            ' follows sends an empty string for these codes.
            If tipo_ingr = 8 Or tipo_ingr = 9 Or tipo_ingr = 10 Or tipo_ingr = 11 Or tipo_ingr = 12 Or tipo_ingr = 13 Or tipo_ingr = 14 Or tipo_ingr = 15 Then
                If tipo_ingr = 8 Then rampa_str = "SOUR:TC:TYPE J" & ControlChars.Lf
                If tipo_ingr = 9 Then rampa_str = "SOUR:TC:TYPE K" & ControlChars.Lf
                If tipo_ingr = 10 Then rampa_str = "SOUR:TC:TYPE T" & ControlChars.Lf
                If tipo_ingr = 11 Then rampa_str = "SOUR:TC:TYPE R" & ControlChars.Lf
                If tipo_ingr = 12 Then rampa_str = "SOUR:TC:TYPE S" & ControlChars.Lf
                If tipo_ingr = 13 Then rampa_str = "SOUR:TC:TYPE B" & ControlChars.Lf
                If tipo_ingr = 14 Then rampa_str = "SOUR:TC:TYPE N" & ControlChars.Lf
                If tipo_ingr = 15 Then rampa_str = "SOUR:TC:TYPE E" & ControlChars.Lf
                Seriale_calibratore1.DiscardOutBuffer()
                Seriale_calibratore1.Write(rampa_str) 'e quindi inviamo il comando in base all'ingresso


                rampa_str = ""
                Call delay(50)
                rampa_str = "SOUR:TC:RJUN:TYPE INT" & ControlChars.Lf
                Seriale_calibratore1.DiscardOutBuffer()
                Seriale_calibratore1.Write(rampa_str) 'e quindi inviamo il comando in base all'ingresso
                rampa_str = ""
                Call delay(50)
            End If

            ' For voltage, current, resistance and RTD codes, this write sends the range or type
            ' command chosen above. For any code that set nothing, it sends an empty string.
            Seriale_calibratore1.DiscardOutBuffer()
            Seriale_calibratore1.Write(rampa_str) 'e quindi inviamo il comando in base all'ingresso
            rampa_str = ""
            Call delay(50)
            ' The first source line carries conv_str with no unit. The next one sends the same
            ' quantity as Val_str followed by un_str.
            rampa_str = "SOUR:" & in_str & conv_str & ControlChars.Lf
            Seriale_calibratore1.DiscardOutBuffer()
            Seriale_calibratore1.Write(rampa_str) 'e quindi inviamo il comando in base all'ingresso
            rampa_str = ""
            Call delay(50)
            ' Val_str was produced by ToString in the thread culture and Double.Parse also reads
            ' in the thread culture, so the value round-trips before it is reformatted for the
            ' calibrator.
            valore = Double.Parse(Val_str)
            ' Val_str is rebuilt with the en-US culture, so this line always goes out with a point
            ' as decimal separator. For example, 12,5 under an Italian culture becomes "12.5". The
            ' ramp limits, time and delay below go out the same way.
            Val_str = valore.ToString("G", numeri_calibratore)
            rampa_str = "SOUR:" & in_str & Val_str & " " & un_str & ControlChars.Lf
            Seriale_calibratore1.DiscardOutBuffer()
            Seriale_calibratore1.Write(rampa_str) 'e quindi inviamo il comando in base all'ingresso
            If tipo_ingr = 0 Or tipo_ingr = 16 Then
                Call delay(2000)
            Else
                Call delay(800)
            End If
            ' A typed start of "2,5" reaches here as 2.5 through Button1's comma swap and goes out
            ' as "RAMP:LOW 2.5".
            rampa_str = "RAMP:LOW " & inizio.ToString(numeri_calibratore) & ControlChars.Lf
            Seriale_calibratore1.DiscardOutBuffer()
            Seriale_calibratore1.Write(rampa_str) 'e quindi inviamo il comando in base all'ingresso
            Call delay(100)
            rampa_str = "RAMP:HIGH " & fine.ToString(numeri_calibratore) & ControlChars.Lf
            Seriale_calibratore1.DiscardOutBuffer()
            Seriale_calibratore1.Write(rampa_str) 'e quindi inviamo il comando in base all'ingresso
            Call delay(100)
            ' durata is sent exactly as typed, with no scaling. The cyclic method divides it by
            ' 1000 for its low and high times.
            rampa_str = "RAMP:TIME " & durata.ToString(numeri_calibratore) & ControlChars.Lf
            Seriale_calibratore1.DiscardOutBuffer()
            Seriale_calibratore1.Write(rampa_str) 'e quindi inviamo il comando in base all'ingresso
            Call delay(100)
            ' RAMP:DELay sends valore, which at this point holds the number parsed back from
            ' Val_str.
            rampa_str = "RAMP:DELay " & valore.ToString(numeri_calibratore) & ControlChars.Lf
            Seriale_calibratore1.DiscardOutBuffer()
            Seriale_calibratore1.Write(rampa_str) 'e quindi inviamo il comando in base all'ingresso
            Call delay(100)
            ' With neither box checked, rampa_str is still the empty string left from the previous
            ' step, so the final write sends nothing and no PLAY command goes out. If both boxes
            ' are checked, DOWN wins because it is assigned last.
            If Chk_positiva.Checked = True Then
                rampa_str = "RAMP:PLAY UP" & ControlChars.Lf
            End If
            If Chk_negativa.Checked = True Then
                rampa_str = "RAMP:PLAY DOWN" & ControlChars.Lf
            End If
            Seriale_calibratore1.DiscardOutBuffer()
            Seriale_calibratore1.Write(rampa_str) 'e quindi inviamo il comando in base all'ingresso
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly Or vbCritical)
        End Try


    End Sub
    ''' <summary>
    ''' Programs and starts a cyclic ramp with the same setup sequence as Set_rampa_calys, then
    ''' CRAMP settings in place of RAMP ones. It adds separate low, rise, high and fall times, a
    ''' repeat count, and a PLAY command that carries the cycle count. Button5 calls it, and Button4
    ''' calls it through Button5.
    ''' </summary>
    Public Sub Set_rampa_ciclica_calys(ByVal tipo_ingr As Byte, ByVal inizio As Double, ByVal fine As Double, ByVal durata As Single, ByVal cicli As Short)
        'funz che setta e avvia la rampa
        'imposto il tipo di ingresso e faccio la rampa
        Dim valore As Single = 0
        Dim rampa_str As String = ""
        Dim in_str As String = ""
        Dim un_str As String = ""
        Dim Val_str As String = ""
        Dim conv_str As String = ""
        Try
            If Seriale_calibratore1.IsOpen = False Then
                If Seriale_calibratore1.IsOpen Then Seriale_calibratore1.Close()
                Seriale_calibratore1.PortName = "COM6"
                Seriale_calibratore1.BaudRate = 115200
                Seriale_calibratore1.DataBits = 8
                Seriale_calibratore1.Encoding = System.Text.Encoding.ASCII
                Seriale_calibratore1.Parity = IO.Ports.Parity.None
                Seriale_calibratore1.StopBits = IO.Ports.StopBits.One
                Seriale_calibratore1.Handshake = IO.Ports.Handshake.None
                Seriale_calibratore1.DtrEnable = False
                Seriale_calibratore1.Open()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly Or vbCritical)
        End Try

        ' Same tipo_ingr mapping as the single ramp: 0 and 16 are millivolts, 1 volts, 2
        ' milliamps, 3 and 4 resistance, 5 to 7 RTD, 8 to 15 thermocouple.
        Select Case tipo_ingr
            Case 0, 16
                in_str = "VOLT "
                conv_str = (valore / 1000.0!).ToString
                un_str = "mV"
                Val_str = valore.ToString
            Case 1
                in_str = "VOLT "
                conv_str = valore.ToString
                un_str = "V"
                Val_str = valore.ToString
            Case 2
                in_str = "CURR "
                conv_str = (valore * 1000.0!).ToString
                un_str = "mA"
                Val_str = valore.ToString
            Case 3, 4
                in_str = "RES "
                conv_str = valore.ToString
                un_str = "Ohm"
                Val_str = valore.ToString
            Case 5, 6, 7
                in_str = "RTD "
                conv_str = valore.ToString
                un_str = "CEL"
                Val_str = valore.ToString
            Case 8, 9, 10, 11, 12, 13, 14, 15
                in_str = "TC "
                conv_str = valore.ToString
                un_str = "CEL"
                Val_str = valore.ToString
        End Select
        ' Port open, REM and timeouts follow the same order as in Set_rampa_calys. A write failure
        ' stops the sequence at that command.
        Try
            Conf_calys("REM")
            Call delay(500)
            If Seriale_calibratore1.IsOpen = False Then
                Seriale_calibratore1.Open()
            End If
            Seriale_calibratore1.ReadTimeout = 3000
            Seriale_calibratore1.WriteTimeout = 3000
            Seriale_calibratore1.DiscardOutBuffer()
            If tipo_ingr = 0 Then rampa_str = "SOUR:VOLT:RANG 100MV" & ControlChars.Lf
            If tipo_ingr = 1 Then rampa_str = "SOUR:VOLT:RANG 10V" & ControlChars.Lf
            If tipo_ingr = 16 Then rampa_str = "SOUR:VOLT:RANG 1V" & ControlChars.Lf
            If tipo_ingr = 2 Then rampa_str = "SOUR:CURR:RANG 0mA" & ControlChars.Lf
            If tipo_ingr = 3 Or tipo_ingr = 4 Then
                If fine < 40 Then
                    rampa_str = "SOUR:RES:RANG 40OHM,10mA" & ControlChars.Lf
                ElseIf fine < 400 Then
                    rampa_str = "SOUR:RES:RANG 400OHM,10mA" & ControlChars.Lf
                Else
                    rampa_str = "SOUR:RES:RANG 4000OHM,1mA" & ControlChars.Lf
                End If

            End If
            If tipo_ingr = 5 Or tipo_ingr = 6 Or tipo_ingr = 7 Then
                If tipo_ingr = 5 Then rampa_str = "SOUR:RTD:TYPE Pt100" & ControlChars.Lf
                If tipo_ingr = 6 Then rampa_str = "SOUR:RTD:TYPE Pt1000" & ControlChars.Lf
                If tipo_ingr = 7 Then rampa_str = "SOUR:RTD:TYPE Ni100" & ControlChars.Lf
            End If
            ' Thermocouple type is followed by the internal reference junction command, and
            ' rampa_str is emptied between them.
            If tipo_ingr = 8 Or tipo_ingr = 9 Or tipo_ingr = 10 Or tipo_ingr = 11 Or tipo_ingr = 12 Or tipo_ingr = 13 Or tipo_ingr = 14 Or tipo_ingr = 15 Then
                If tipo_ingr = 8 Then rampa_str = "SOUR:TC:TYPE J" & ControlChars.Lf
                If tipo_ingr = 9 Then rampa_str = "SOUR:TC:TYPE K" & ControlChars.Lf
                If tipo_ingr = 10 Then rampa_str = "SOUR:TC:TYPE T" & ControlChars.Lf
                If tipo_ingr = 11 Then rampa_str = "SOUR:TC:TYPE R" & ControlChars.Lf
                If tipo_ingr = 12 Then rampa_str = "SOUR:TC:TYPE S" & ControlChars.Lf
                If tipo_ingr = 13 Then rampa_str = "SOUR:TC:TYPE B" & ControlChars.Lf
                If tipo_ingr = 14 Then rampa_str = "SOUR:TC:TYPE N" & ControlChars.Lf
                If tipo_ingr = 15 Then rampa_str = "SOUR:TC:TYPE E" & ControlChars.Lf
                Seriale_calibratore1.DiscardOutBuffer()
                Seriale_calibratore1.Write(rampa_str) 'e quindi inviamo il comando in base all'ingresso


                rampa_str = ""
                Call delay(50)
                rampa_str = "SOUR:TC:RJUN:TYPE INT" & ControlChars.Lf
                Seriale_calibratore1.DiscardOutBuffer()
                Seriale_calibratore1.Write(rampa_str) 'e quindi inviamo il comando in base all'ingresso
                rampa_str = ""
                Call delay(50)
            End If

            Seriale_calibratore1.DiscardOutBuffer()
            Seriale_calibratore1.Write(rampa_str) 'e quindi inviamo il comando in base all'ingresso
            rampa_str = ""
            Call delay(50)
            rampa_str = "SOUR:" & in_str & conv_str & ControlChars.Lf
            Seriale_calibratore1.DiscardOutBuffer()
            Seriale_calibratore1.Write(rampa_str) 'e quindi inviamo il comando in base all'ingresso
            rampa_str = ""
            Call delay(50)
            valore = Double.Parse(Val_str)
            ' Converts the parsed value back to en-US text, so the unit line always uses a point
            ' as the decimal separator.
            Val_str = valore.ToString("G", numeri_calibratore)
            rampa_str = "SOUR:" & in_str & Val_str & " " & un_str & ControlChars.Lf
            Seriale_calibratore1.DiscardOutBuffer()
            Seriale_calibratore1.Write(rampa_str) 'e quindi inviamo il comando in base all'ingresso
            If tipo_ingr = 0 Or tipo_ingr = 16 Then
                Call delay(2000)
            Else
                Call delay(800)
            End If
            ' CRAMP:LOW and HIGH take inizio and fine unchanged, e.g. 0 and 10 go out as
            ' "CRAMP:LOW 0" and "CRAMP:HIGH 10".
            rampa_str = "CRAMP:LOW " & inizio.ToString(numeri_calibratore) & ControlChars.Lf
            Seriale_calibratore1.DiscardOutBuffer()
            Seriale_calibratore1.Write(rampa_str) 'e quindi inviamo il comando in base all'ingresso
            Call delay(100)
            rampa_str = "CRAMP:HIGH " & fine.ToString(numeri_calibratore) & ControlChars.Lf
            Seriale_calibratore1.DiscardOutBuffer()
            Seriale_calibratore1.Write(rampa_str) 'e quindi inviamo il comando in base all'ingresso
            Call delay(100)
            ' durata / 1000 is Single division, so durata 2500 sends "CRAMP:LTIMe 2.5" and
            ' "CRAMP:HTIMe 2.5", while RTIMe and FTIMe below send "2500".
            rampa_str = "CRAMP:LTIMe " & (durata / 1000.0!).ToString(numeri_calibratore) & ControlChars.Lf
            Seriale_calibratore1.DiscardOutBuffer()
            Seriale_calibratore1.Write(rampa_str) 'e quindi inviamo il comando in base all'ingresso
            Call delay(100)
            rampa_str = "CRAMP:RTIMe " & durata.ToString(numeri_calibratore) & ControlChars.Lf
            Seriale_calibratore1.DiscardOutBuffer()
            Seriale_calibratore1.Write(rampa_str) 'e quindi inviamo il comando in base all'ingresso
            Call delay(100)
            rampa_str = "CRAMP:HTIMe " & (durata / 1000.0!).ToString(numeri_calibratore) & ControlChars.Lf
            Seriale_calibratore1.DiscardOutBuffer()
            Seriale_calibratore1.Write(rampa_str) 'e quindi inviamo il comando in base all'ingresso
            Call delay(100)
            rampa_str = "CRAMP:FTIMe " & durata.ToString(numeri_calibratore) & ControlChars.Lf
            Seriale_calibratore1.DiscardOutBuffer()
            Seriale_calibratore1.Write(rampa_str) 'e quindi inviamo il comando in base all'ingresso
            Call delay(100)
            ' cicli is a Short, so it formats as plain digits with no separator, e.g. 3 gives
            ' "CRAMP:REPeat 3".
            rampa_str = "CRAMP:REPeat " & cicli.ToString & ControlChars.Lf
            Seriale_calibratore1.DiscardOutBuffer()
            Seriale_calibratore1.Write(rampa_str) 'e quindi inviamo il comando in base all'ingresso
            Call delay(100)
            rampa_str = "CRAMP:DELay " & valore.ToString(numeri_calibratore) & ControlChars.Lf
            Seriale_calibratore1.DiscardOutBuffer()
            Seriale_calibratore1.Write(rampa_str) 'e quindi inviamo il comando in base all'ingresso
            Call delay(100)
            ' The cycle count is sent again in PLAY, e.g. "CRAMP:PLAY UP, 3". With neither box
            ' checked, rampa_str still holds the DELay command, so that command is written a
            ' second time.
            If Chk_positiva.Checked = True Then
                rampa_str = "CRAMP:PLAY UP, " & cicli.ToString & ControlChars.Lf
            End If
            If Chk_negativa.Checked = True Then
                rampa_str = "CRAMP:PLAY DOWN, " & cicli.ToString & ControlChars.Lf
            End If
            Seriale_calibratore1.DiscardOutBuffer()
            Seriale_calibratore1.Write(rampa_str) 'e quindi inviamo il comando in base all'ingresso
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly Or vbCritical)
        End Try


    End Sub
    ''' <summary>
    ''' Sets one fixed value with no ramp, using the same setup sequence as the ramp methods; here
    ''' numero also decides the resistance range. Given porta (Taratura's calibrator port, set up
    ''' by its caller), it goes there instead of COM6.
    ''' </summary>
    Public Sub Set_valore_calys(ByVal tipo_ingr As Byte, ByVal numero As Double, Optional ByVal porta As SerialPort = Nothing)
        Dim comando_calys As String = ""
        Dim in_str As String = ""
        Dim un_str As String = ""
        Dim Val_str As String = ""
        Dim conv_str As String = ""
        Try
            ' The COM6 setup runs only when no porta is given. A caller-supplied port is left
            ' exactly as the caller configured it.
            If porta Is Nothing AndAlso Seriale_calibratore1.IsOpen = False Then
                If Seriale_calibratore1.IsOpen Then Seriale_calibratore1.Close()
                Seriale_calibratore1.PortName = "COM6"
                Seriale_calibratore1.BaudRate = 115200
                Seriale_calibratore1.DataBits = 8
                Seriale_calibratore1.Encoding = System.Text.Encoding.ASCII
                Seriale_calibratore1.Parity = IO.Ports.Parity.None
                Seriale_calibratore1.StopBits = IO.Ports.StopBits.One
                Seriale_calibratore1.Handshake = IO.Ports.Handshake.None
                Seriale_calibratore1.DtrEnable = False
                Seriale_calibratore1.Open()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly Or vbCritical)
        End Try
        ' From here on every command goes through porta, so one code path serves both
        ' Seriale_calibratore1 and the caller's port.
        If porta Is Nothing Then porta = Seriale_calibratore1

        ' Same tipo_ingr mapping as the ramp methods, but built from numero. For example, tipo 0
        ' with numero 50 gives conv_str "0.05" (mV divided by 1000), Val_str "50" and un_str "mV";
        ' tipo 2 with numero 0.004 gives conv_str "4".
        Select Case tipo_ingr
            Case 0, 16
                in_str = "VOLT "
                conv_str = (numero / 1000.0!).ToString
                un_str = "mV"
                Val_str = numero.ToString
            Case 1
                in_str = "VOLT "
                conv_str = numero.ToString
                un_str = "V"
                Val_str = numero.ToString
            Case 2
                in_str = "CURR "
                conv_str = (numero * 1000.0!).ToString
                un_str = "mA"
                Val_str = numero.ToString
            Case 3, 4
                in_str = "RES "
                conv_str = numero.ToString
                un_str = "Ohm"
                Val_str = numero.ToString
            Case 5, 6, 7
                in_str = "RTD "
                conv_str = numero.ToString
                un_str = "CEL"
                Val_str = numero.ToString
            Case 8, 9, 10, 11, 12, 13, 14, 15
                in_str = "TC "
                conv_str = numero.ToString
                un_str = "CEL"
                Val_str = numero.ToString
        End Select
        Try
            ' REM is sent on the same porta that carries the value, so a caller's port gets the
            ' whole sequence.
            Conf_calys("REM", porta)
            Call delay(500)
            If porta.IsOpen = False Then
                porta.Open()
            End If
            porta.ReadTimeout = 3000
            porta.WriteTimeout = 3000
            porta.DiscardOutBuffer()
            If tipo_ingr = 0 Then comando_calys = "SOUR:VOLT:RANG 100MV" & ControlChars.Lf
            If tipo_ingr = 1 Then comando_calys = "SOUR:VOLT:RANG 10V" & ControlChars.Lf
            If tipo_ingr = 16 Then comando_calys = "SOUR:VOLT:RANG 1V" & ControlChars.Lf
            If tipo_ingr = 2 Then comando_calys = "SOUR:CURR:RANG 0mA" & ControlChars.Lf
            ' The range follows numero: below 40 gives 40 Ω at 10 mA, below 400 gives 400 Ω at 10
            ' mA, 400 and above gives 4000 Ω at 1 mA.
            If tipo_ingr = 3 Or tipo_ingr = 4 Then
                If numero < 40 Then
                    comando_calys = "SOUR:RES:RANG 40OHM,10mA" & ControlChars.Lf
                ElseIf numero < 400 Then
                    comando_calys = "SOUR:RES:RANG 400OHM,10mA" & ControlChars.Lf
                Else
                    comando_calys = "SOUR:RES:RANG 4000OHM,1mA" & ControlChars.Lf
                End If

            End If
            If tipo_ingr = 5 Or tipo_ingr = 6 Or tipo_ingr = 7 Then
                If tipo_ingr = 5 Then comando_calys = "SOUR:RTD:TYPE Pt100" & ControlChars.Lf
                If tipo_ingr = 6 Then comando_calys = "SOUR:RTD:TYPE Pt1000" & ControlChars.Lf
                If tipo_ingr = 7 Then comando_calys = "SOUR:RTD:TYPE Ni100" & ControlChars.Lf
            End If
            ' Thermocouple codes send their type and the internal reference junction command here,
            ' clearing comando_calys after each write.
            If tipo_ingr = 8 Or tipo_ingr = 9 Or tipo_ingr = 10 Or tipo_ingr = 11 Or tipo_ingr = 12 Or tipo_ingr = 13 Or tipo_ingr = 14 Or tipo_ingr = 15 Then
                If tipo_ingr = 8 Then comando_calys = "SOUR:TC:TYPE J" & ControlChars.Lf
                If tipo_ingr = 9 Then comando_calys = "SOUR:TC:TYPE K" & ControlChars.Lf
                If tipo_ingr = 10 Then comando_calys = "SOUR:TC:TYPE T" & ControlChars.Lf
                If tipo_ingr = 11 Then comando_calys = "SOUR:TC:TYPE R" & ControlChars.Lf
                If tipo_ingr = 12 Then comando_calys = "SOUR:TC:TYPE S" & ControlChars.Lf
                If tipo_ingr = 13 Then comando_calys = "SOUR:TC:TYPE B" & ControlChars.Lf
                If tipo_ingr = 14 Then comando_calys = "SOUR:TC:TYPE N" & ControlChars.Lf
                If tipo_ingr = 15 Then comando_calys = "SOUR:TC:TYPE E" & ControlChars.Lf
                porta.DiscardOutBuffer()
                porta.Write(comando_calys) 'e quindi inviamo il comando in base all'ingresso


                comando_calys = ""
                Call delay(50)
                comando_calys = "SOUR:TC:RJUN:TYPE INT" & ControlChars.Lf
                porta.DiscardOutBuffer()
                porta.Write(comando_calys) 'e quindi inviamo il comando in base all'ingresso
                comando_calys = ""
                Call delay(50)
            End If

            porta.DiscardOutBuffer()
            porta.Write(comando_calys) 'e quindi inviamo il comando in base all'ingresso
            comando_calys = ""
            Call delay(50)
            ' The first source line sends conv_str with no unit. For tipo 0 with numero 50, the
            ' wire sees "SOUR:VOLT 0.05" (or "0,05" under a comma culture), then "SOUR:VOLT 50
            ' mV".
            comando_calys = "SOUR:" & in_str & conv_str & ControlChars.Lf
            porta.DiscardOutBuffer()
            porta.Write(comando_calys) 'e quindi inviamo il comando in base all'ingresso
            comando_calys = ""
            Call delay(50)
            ' numero is rebuilt from Val_str, which holds the same value, before being reformatted
            ' in en-US. For tipo 1 with 12.5 this sends "SOUR:VOLT 12.5 V".
            numero = Double.Parse(Val_str)
            Val_str = numero.ToString("G", numeri_calibratore)
            comando_calys = "SOUR:" & in_str & Val_str & " " & un_str & ControlChars.Lf
            porta.DiscardOutBuffer()
            porta.Write(comando_calys) 'e quindi inviamo il comando in base all'ingresso
            ' No ramp commands follow, so the method ends once the settle wait is over and the
            ' value stays set. Button6 waits again before it reads.
            If tipo_ingr = 0 Or tipo_ingr = 16 Then
                Call delay(2000)
            Else
                Call delay(800)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly Or vbCritical)
        End Try

    End Sub

    ''' <summary>
    ''' A comma is read as the decimal separator, as in the default "10,00" of txt_fine, whatever
    ''' the culture. Combo_sens.SelectedIndex is passed on as the tipo_ingr Byte.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Val reads the leading number and stops at the first character it cannot use, returning 0
        ' for empty or non-numeric text. For example, "1.234,5" becomes "1.234.5" after the swap,
        ' and Val gives 1.234.
        Dim inizio As Single = Val(Txt_inizio.Text.Replace(",", "."))
        Dim fine As Single = Val(txt_fine.Text.Replace(",", "."))
        Dim durata As Single = Val(Txt_durata.Text.Replace(",", "."))
        ' SelectedIndex is an Integer passed into a Byte parameter. The form sets it to 0 on load,
        ' but an index of -1 would not fit in a Byte and would raise OverflowException.
        Set_rampa_calys(Combo_sens.SelectedIndex, inizio, fine, durata)

    End Sub
    ''' <summary>
    ''' Conf_calys sends stato followed by LF, on porta when given, else on Seriale_calibratore1.
    ''' Open here uses whatever settings the port already has, so callers set it up first. Any
    ''' error shows one generic message and is swallowed, so the caller carries on with its own
    ''' writes.
    ''' </summary>
    Public Sub Conf_calys(ByVal stato As String, Optional ByVal porta As SerialPort = Nothing)
        'configura pagware in ritmo rem
        Dim msgATxString As String = ""
        ' Without porta, the shared Seriale_calibratore1 is used, and the ramp methods and buttons
        ' rely on that default.
        If porta Is Nothing Then porta = Seriale_calibratore1
        Try
            If porta.IsOpen = False Then
                porta.Open()
            End If
            ' The same 3000 ms timeouts set by the other paths are reapplied, so REM cannot block
            ' longer than that.
            porta.ReadTimeout = 3000
            porta.WriteTimeout = 3000
            porta.DiscardOutBuffer()
            msgATxString = stato & ControlChars.Lf ' tutti i comandi terminano con LF
            porta.DiscardOutBuffer()
            porta.Write(msgATxString) 'e quindi inviamo il comando in base all'ingresso
            Call delay(100)

        Catch exception As System.Exception
            MsgBox("Errore di comunicazione calibratore", vbOKOnly Or vbCritical)
        End Try
    End Sub

    ''' <summary>
    ''' Together with Chk_negativa_Click, this makes the two boxes behave like a radio pair: the
    ''' clicked one ends up checked and the other cleared, even if it was already checked.
    ''' Set_rampa_calys and Set_rampa_ciclica_calys then read a single direction.
    ''' </summary>
    Private Sub Chk_positiva_Click(sender As Object, e As EventArgs) Handles Chk_positiva.Click
        Chk_positiva.Checked = True
        Chk_negativa.Checked = False

    End Sub

    Private Sub Chk_negativa_Click(sender As Object, e As EventArgs) Handles Chk_negativa.Click
        Chk_positiva.Checked = False
        Chk_negativa.Checked = True
    End Sub

    ''' <summary>
    ''' Stops the ramp: opens and configures the port if needed, sends REM, then RAMP:STOP. The port
    ''' is closed afterwards, so the next sender finds it closed and reapplies the COM6 settings.
    ''' The checking loops call this and Button3 on every step, so the port is opened and closed
    ''' twice per step.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        'ferma la rampa
        Try
            If Seriale_calibratore1.IsOpen = False Then
                If Seriale_calibratore1.IsOpen Then Seriale_calibratore1.Close()
                Seriale_calibratore1.PortName = "COM6"
                Seriale_calibratore1.BaudRate = 115200
                Seriale_calibratore1.DataBits = 8
                Seriale_calibratore1.Encoding = System.Text.Encoding.ASCII
                Seriale_calibratore1.Parity = IO.Ports.Parity.None
                Seriale_calibratore1.StopBits = IO.Ports.StopBits.One
                Seriale_calibratore1.Handshake = IO.Ports.Handshake.None
                Seriale_calibratore1.DtrEnable = False
                Seriale_calibratore1.Open()
            End If
            Conf_calys("REM")
            Call delay(500)

            Dim rampa_str As String = "RAMP:STOP" & ControlChars.Lf
            Seriale_calibratore1.DiscardOutBuffer()
            Seriale_calibratore1.Write(rampa_str) 'e quindi inviamo il comando in base all'ingresso
            Call delay(100)
            ' Closing here means any later Set_ call reconfigures the port from scratch.
            Seriale_calibratore1.Close()
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly Or vbCritical)

        End Try
    End Sub

    ''' <summary>
    ''' Resumes the ramp with RAMP:CONTinue after REM, then closes the port, using the same pattern
    ''' as Button2.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        'continua la rampa
        Try
            If Seriale_calibratore1.IsOpen = False Then
                If Seriale_calibratore1.IsOpen Then Seriale_calibratore1.Close()
                Seriale_calibratore1.PortName = "COM6"
                Seriale_calibratore1.BaudRate = 115200
                Seriale_calibratore1.DataBits = 8
                Seriale_calibratore1.Encoding = System.Text.Encoding.ASCII
                Seriale_calibratore1.Parity = IO.Ports.Parity.None
                Seriale_calibratore1.StopBits = IO.Ports.StopBits.One
                Seriale_calibratore1.Handshake = IO.Ports.Handshake.None
                Seriale_calibratore1.DtrEnable = False
                Seriale_calibratore1.Open()
            End If
            Conf_calys("REM")
            Call delay(500)

            Dim rampa_str As String = "RAMP:CONTinue" & ControlChars.Lf
            Seriale_calibratore1.DiscardOutBuffer()
            Seriale_calibratore1.Write(rampa_str) 'e quindi inviamo il comando in base all'ingresso
            Call delay(100)
            Seriale_calibratore1.Close()
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly Or vbCritical)
        End Try

    End Sub

    ''' <summary>
    ''' Checks a single ramp step by step. It starts the ramp through Button1, then on each pass
    ''' stops it, triggers Taratura.Button7, copies the chosen channel's text from Device into
    ''' Txt_misura, and compares it with the previous reading. It then continues the ramp through
    ''' Button3. Any difference above txt_toll turns Txt_misura red and ends the check.
    ''' </summary>
    Private Sub Btcontrollo_misura_Click(sender As Object, e As EventArgs) Handles Btcontrollo_misura.Click
        Dim misura As Single
        Dim passo As Double

        Button1.PerformClick()
        delay(1000)
        ' The upper bound is read once and the range is inclusive. Txt_durata "10" gives eleven
        ' passes (0 to 10), and empty text gives Val 0 and a single pass.
        For passo = 0 To Val(Txt_durata.Text)
            ' On the first pass this is whatever Txt_misura held before the ramp started, so that
            ' pass only takes the first reading.
            misura = CSng(Val(Txt_misura.Text))
            Button2.PerformClick()
            delay(10)
            Taratura.Button7.PerformClick()
            ' Only indexes 0 to 7 exist in Cb_canale, so each one copies exactly one
            ' Device.Misura_ box; another index would leave Txt_misura unchanged.
            Select Case Cb_canale.SelectedIndex
                Case 0
                    Txt_misura.Text = Device.Misura_0.Text
                Case 1
                    Txt_misura.Text = Device.Misura_1.Text
                Case 2
                    Txt_misura.Text = Device.Misura_2.Text
                Case 3
                    Txt_misura.Text = Device.Misura_3.Text
                Case 4
                    Txt_misura.Text = Device.Misura_4.Text
                Case 5
                    Txt_misura.Text = Device.Misura_5.Text
                Case 6
                    Txt_misura.Text = Device.Misura_6.Text
                Case 7
                    Txt_misura.Text = Device.Misura_7.Text
            End Select
            ' Val reads Txt_misura only up to a point separator, so "4,3" counts as 4. CDbl reads
            ' txt_toll in the thread culture and throws on empty text. For example, previous 4.0,
            ' new 4.3 and tolerance 0.2 give 0.3 > 0.2, so the box turns red.
            If passo > 0 AndAlso Math.Abs(CSng(Val(Txt_misura.Text)) - misura) > CDbl(txt_toll.Text) Then
                Txt_misura.BackColor = Color.Red
                ' Leaving here skips Button3, so the ramp stays stopped by the Button2 call made
                ' earlier in this pass.
                Exit Sub
            Else
                Txt_misura.BackColor = Color.LawnGreen
            End If
            Button3.PerformClick()
        Next
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim inizio As Single = Val(Txt_inizio.Text.Replace(",", "."))
        Dim fine As Single = Val(txt_fine.Text.Replace(",", "."))
        Dim durata As Single = Val(Txt_durata.Text.Replace(",", "."))
        ' CShort rounds Val's result and throws OverflowException for counts above 32767 or below
        ' -32768, before Set_rampa_ciclica_calys is reached.
        Dim cicli As Short = CShort(Val(numero_cicli.Text))
        Set_rampa_ciclica_calys(Combo_sens.SelectedIndex, inizio, fine, durata, cicli)

    End Sub

    ''' <summary>
    ''' Checks a cyclic ramp. It starts it through Button5, then for each cycle steps up and then
    ''' down, with the same stop, read, compare and continue pattern as Btcontrollo_misura. For
    ''' example, durata 3 and 2 cycles give 3 up passes plus 4 down passes per cycle, 14 readings in
    ''' all, unless a reading fails earlier.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        Dim misura As Single
        Dim ciclo As Double
        Dim passo_su As Double
        Dim passo_giu As Double

        Button5.PerformClick()
        delay(1000)
        For ciclo = 1 To Val(numero_cicli.Text)
            For passo_su = 1 To Val(Txt_durata.Text)
                misura = CSng(Val(Txt_misura.Text))
                Button2.PerformClick()
                delay(10)
                Taratura.Button7.PerformClick()
                Select Case Cb_canale.SelectedIndex
                    Case 0
                        Txt_misura.Text = Device.Misura_0.Text
                    Case 1
                        Txt_misura.Text = Device.Misura_1.Text
                    Case 2
                        Txt_misura.Text = Device.Misura_2.Text
                    Case 3
                        Txt_misura.Text = Device.Misura_3.Text
                    Case 4
                        Txt_misura.Text = Device.Misura_4.Text
                    Case 5
                        Txt_misura.Text = Device.Misura_5.Text
                    Case 6
                        Txt_misura.Text = Device.Misura_6.Text
                    Case 7
                        Txt_misura.Text = Device.Misura_7.Text
                End Select
                ' The very first up pass of the first cycle only takes a reading, because misura
                ' still holds what Txt_misura showed before the ramp. Every later pass compares
                ' against the previous reading.
                If (ciclo > 1 Or passo_su > 1) AndAlso Math.Abs(CSng(Val(Txt_misura.Text)) - misura) > CDbl(txt_toll.Text) Then
                    Txt_misura.BackColor = Color.Red
                    Exit Sub
                Else
                    Txt_misura.BackColor = Color.LawnGreen
                End If
                Button3.PerformClick()
            Next
            ' The down loop includes 0, so it runs one pass more than the up loop, and each of its
            ' passes compares, including the first, which is checked against the last up reading.
            For passo_giu = Val(Txt_durata.Text) To 0 Step -1
                misura = CSng(Val(Txt_misura.Text))
                Button2.PerformClick()
                delay(10)
                Taratura.Button7.PerformClick()
                Select Case Cb_canale.SelectedIndex
                    Case 0
                        Txt_misura.Text = Device.Misura_0.Text
                    Case 1
                        Txt_misura.Text = Device.Misura_1.Text
                    Case 2
                        Txt_misura.Text = Device.Misura_2.Text
                    Case 3
                        Txt_misura.Text = Device.Misura_3.Text
                    Case 4
                        Txt_misura.Text = Device.Misura_4.Text
                    Case 5
                        Txt_misura.Text = Device.Misura_5.Text
                    Case 6
                        Txt_misura.Text = Device.Misura_6.Text
                    Case 7
                        Txt_misura.Text = Device.Misura_7.Text
                End Select
                If Math.Abs(CSng(Val(Txt_misura.Text)) - misura) > CDbl(txt_toll.Text) Then
                    Txt_misura.BackColor = Color.Red
                    Exit Sub
                Else
                    Txt_misura.BackColor = Color.LawnGreen
                End If
                Button3.PerformClick()
            Next
        Next
    End Sub

    ''' <summary>
    ''' Both boxes are cleared on every click, but the generator runs only when Button6's caption is
    ''' exactly "Generatore valore Calys". In fixed mode it alternates the Txt_inizio and txt_fine
    ''' values; in random mode it draws integers between them. Each value is set with
    ''' Set_valore_calys and logged, then txt_n_misure + 1 readings are taken and logged. Only the
    ''' last reading is checked against the value.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Txt_val_generato.Clear()
        Txt_misura.Clear()
        If Button6.Text = "Generatore valore Calys" Then

            Dim Val_gen As Double
            Dim ripetizione As Double
            Dim misura As Double

            If Chk_random.Checked = False Then
                ' This range is inclusive from 0, so Txt_ripetizione "3" gives four repetitions;
                ' the random branch counts from 1 and gives three.
                For ripetizione = 0 To CDbl(Txt_ripetizione.Text)
                    ' CDbl follows the thread culture here, whereas Button1 reads these same boxes
                    ' with Val after swapping comma for point.
                    Val_gen = CDbl(Txt_inizio.Text)
                    delay(1000)
                    Set_valore_calys(Combo_sens.SelectedIndex, Val_gen)
                    Txt_val_generato.AppendText(Val_gen.ToString() & vbCrLf)
                    delay(1000)
                    ' Inclusive from 0: txt_n_misure "4" takes five readings, and each is appended
                    ' to Txt_misura.
                    For i As Double = 0 To CDbl((txt_n_misure.Text))
                        Taratura.Button7.PerformClick()
                        Select Case Cb_canale.SelectedIndex
                            Case 0
                                ' CDbl throws InvalidCastException if the Device box is empty or
                                ' not a number in the thread culture, and nothing here catches it.
                                misura = CDbl(Device.Misura_0.Text)

                            Case 1
                                misura = CDbl(Device.Misura_1.Text)
                            Case 2
                                misura = CDbl(Device.Misura_2.Text)
                            Case 3
                                misura = CDbl(Device.Misura_3.Text)
                            Case 4
                                misura = CDbl(Device.Misura_4.Text)
                            Case 5
                                misura = CDbl(Device.Misura_5.Text)
                            Case 6
                                misura = CDbl(Device.Misura_6.Text)
                            Case 7
                                misura = CDbl(Device.Misura_7.Text)
                        End Select

                        Txt_misura.AppendText(misura.ToString() & vbCrLf)
                    Next

                    ' Only the last of the readings is compared. With Val_gen 10, a last reading
                    ' of 10.15 and tolerance 0.1, the difference 0.15 exceeds the tolerance, so
                    ' the box turns red and the whole run stops.
                    If Math.Abs(misura - Val_gen) > CDbl(txt_toll.Text) Then
                        Txt_misura.BackColor = Color.Red
                        Exit Sub
                    Else
                        Txt_misura.BackColor = Color.LawnGreen
                        ' txt_ciclifatti shows the repetition index, which starts at 0 in this
                        ' mode, so after the first good pair it still reads 0.
                        txt_ciclifatti.Text = ""
                        txt_ciclifatti.Text = ripetizione.ToString
                    End If
                    Val_gen = CDbl(txt_fine.Text)
                    delay(1000)
                    Set_valore_calys(Combo_sens.SelectedIndex, Val_gen)
                    Txt_val_generato.AppendText(Val_gen.ToString() & vbCrLf)
                    delay(1000)
                    ' The second value triggers Taratura.Button7 once more before its reading
                    ' loop, so it is triggered one time more than the first value.
                    Taratura.Button7.PerformClick()
                    For i As Double = 0 To CDbl((txt_n_misure.Text))
                        Taratura.Button7.PerformClick()
                        Select Case Cb_canale.SelectedIndex
                            Case 0
                                misura = CDbl(Device.Misura_0.Text)

                            Case 1
                                misura = CDbl(Device.Misura_1.Text)
                            Case 2
                                misura = CDbl(Device.Misura_2.Text)
                            Case 3
                                misura = CDbl(Device.Misura_3.Text)
                            Case 4
                                misura = CDbl(Device.Misura_4.Text)
                            Case 5
                                misura = CDbl(Device.Misura_5.Text)
                            Case 6
                                misura = CDbl(Device.Misura_6.Text)
                            Case 7
                                misura = CDbl(Device.Misura_7.Text)
                        End Select

                        Txt_misura.AppendText(misura.ToString() & vbCrLf)
                    Next


                    If Math.Abs(misura - Val_gen) > CDbl(txt_toll.Text) Then
                        Txt_misura.BackColor = Color.Red
                        Exit Sub
                    Else
                        Txt_misura.BackColor = Color.LawnGreen
                        txt_ciclifatti.Text = ""
                        txt_ciclifatti.Text = ripetizione.ToString
                    End If
                Next

            Else
                For ripetizione = 1 To CDbl(Txt_ripetizione.Text)
                    ' The return value is ignored; the drawn integer is read back from
                    ' valore_random_calys on the next line. CSng(CDbl(...)) parses the bounds in
                    ' the thread culture.
                    Call genera_numero_random(CSng(CDbl(Txt_inizio.Text)), CSng(CDbl(txt_fine.Text)))
                    Val_gen = valore_random_calys
                    delay(1000)
                    Set_valore_calys(Combo_sens.SelectedIndex, Val_gen)
                    Txt_val_generato.AppendText(Val_gen.ToString() & vbCrLf)
                    ' In random mode the wait before reading comes from ritardo_misura through
                    ' Val, while fixed mode always uses 1000. Empty text gives a wait of 0.
                    delay(CLng(Val(ritardo_misura.Text)))
                    For i As Double = 0 To CDbl((txt_n_misure.Text))
                        Taratura.Button7.PerformClick()
                        Select Case Cb_canale.SelectedIndex
                            Case 0
                                misura = CDbl(Device.Misura_0.Text)

                            Case 1
                                misura = CDbl(Device.Misura_1.Text)
                            Case 2
                                misura = CDbl(Device.Misura_2.Text)
                            Case 3
                                misura = CDbl(Device.Misura_3.Text)
                            Case 4
                                misura = CDbl(Device.Misura_4.Text)
                            Case 5
                                misura = CDbl(Device.Misura_5.Text)
                            Case 6
                                misura = CDbl(Device.Misura_6.Text)
                            Case 7
                                misura = CDbl(Device.Misura_7.Text)
                        End Select
                        Txt_misura.AppendText(misura.ToString() & vbCrLf)
                    Next

                    If Math.Abs(misura - Val_gen) > CDbl(txt_toll.Text) Then
                        Txt_misura.BackColor = Color.Red
                        Exit Sub
                    Else
                        Txt_misura.BackColor = Color.LawnGreen
                        txt_ciclifatti.Text = ""
                        txt_ciclifatti.Text = ripetizione.ToString
                    End If
                Next
            End If

        End If

    End Sub

    ''' <summary>
    ''' Random.Next(a, b + 1) returns an integer from a up to b, and CInt first rounds the bounds
    ''' half to even. With inizio 0 and fine 10 the results are 0 to 10. Equal bounds always give
    ''' that bound, and fine below inizio makes Next throw ArgumentOutOfRangeException. The result is
    ''' also left in valore_random_calys, which is what Button6_Click reads.
    ''' </summary>
    Function genera_numero_random(ByVal min As Single, ByVal max As Single)

        ' A new Random is built on every call, and the draw uses it once.
        Dim rndnum As New Random

        valore_random_calys = 0.0
        ' For example, min 2.5 and max 7.5 round half to even to 2 and 8, so Next(2, 9) gives an
        ' integer from 2 to 8.
        valore_random_calys = rndnum.Next(CInt(min), CInt(max) + 1)
        ' The Function has no As clause, so it returns Object holding the same value as
        ' valore_random_calys.
        Return valore_random_calys
    End Function
End Class
End Namespace
