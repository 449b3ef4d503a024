' Checks the channel and output settings on the device configuration form, and handles several of
' its buttons and the protocol-mode selector. controlla_dispositivo reads the per-channel input
' codes in impostazione, sorts them into signal-level groups by device model, and stores the
' result in the shared flag controllo. It shows an Italian or English message, chosen by lingua_i
' and lingua_e, when the channels mix groups. controlla_uscita_dispositivo first refreshes valore
' from the output-type combo boxes, then checks one output value against that channel's range and
' leaves the result in controllo_uscita. The click handlers copy channel 0's type to the other
' channels or open the scaling and calibration windows, and the mode handler rebuilds the parity
' and stop lists from the mode, model and firmware text.
Namespace Modbus
Partial Public Class Device
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Returns controllo. It is True for any model outside the seven named in the outer If, because
    ''' no check runs for them. The Byte counters cannot overflow, since at most eight channels are
    ''' counted.
    ''' </summary>
    Function controlla_dispositivo()
        Dim livello1 As Byte = 0
        Dim livello3 As Byte = 0
        Dim livello2 As Byte = 0
        Dim nch As Byte = 0
        ' controllo is reset first so that a failure from an earlier call does not carry over;
        ' only the failing branches below set it to False.
        controllo = True
        If dispositivo.disp = "DAT10016" Or dispositivo.disp = "DAT10018" Or dispositivo.disp = "DAT3018-P" Or dispositivo.disp = "DAT3016-P" Or dispositivo.disp = "DAT10019" Or dispositivo.disp = "DAT10014" Or dispositivo.disp = "DAT3019" Then
            If dispositivo.disp = "DAT10016" Or dispositivo.disp = "DAT10018" Or dispositivo.disp = "DAT3018-P" Or dispositivo.disp = "DAT3016-P" Then
                ' For these models, code 0 marks an unused channel and is skipped. Codes 1 and 8
                ' to 15 count as livello1, 2 as livello2, and 3 and 4 as livello3.
                For i = 0 To 3
                    If impostazione(i) <> 0 Then
                        Select Case impostazione(i)
                            Case Is = 1
                                livello1 += 1
                            Case Is = 2
                                livello2 += 1
                            Case Is = 3
                                livello3 += 1
                            Case Is = 4
                                livello3 += 1
                            Case Is = 8
                                livello1 += 1
                            Case Is = 9
                                livello1 += 1
                            Case Is = 10
                                livello1 += 1
                            Case Is = 11
                                livello1 += 1
                            Case Is = 12
                                livello1 += 1
                            Case Is = 13
                                livello1 += 1
                            Case Is = 14
                                livello1 += 1
                            Case Is = 15
                                livello1 += 1
                        End Select
                        ' nch counts every non-zero setting, including codes no Case matches. Such
                        ' a code adds to no group, so the check below fails for it.
                        nch += 1
                    End If
                Next
            End If
            If dispositivo.disp = "DAT10018" Or dispositivo.disp = "DAT3018-P" Then
                ' Only the 8-channel models in this family also check channels 4 to 7.
                For i = 4 To 7
                    If impostazione(i) <> 0 Then
                        Select Case impostazione(i)
                            Case Is = 1
                                livello1 += 1
                            Case Is = 2
                                livello2 += 1
                            Case Is = 3
                                livello3 += 1
                            Case Is = 4
                                livello3 += 1
                            Case Is = 8
                                livello1 += 1
                            Case Is = 9
                                livello1 += 1
                            Case Is = 10
                                livello1 += 1
                            Case Is = 11
                                livello1 += 1
                            Case Is = 12
                                livello1 += 1
                            Case Is = 13
                                livello1 += 1
                            Case Is = 14
                                livello1 += 1
                            Case Is = 15
                                livello1 += 1
                        End Select
                        nch += 1
                    End If
                Next
            End If
            ' These models check all eight channels. Codes 1, 5 and 6 count as livello1, and 2, 7
            ' and 8 as livello2. Any other non-zero code still raises nch, so the check below
            ' fails.
            If dispositivo.disp = "DAT10019" Or dispositivo.disp = "DAT3019" Then
                For i = 0 To 7
                    If impostazione(i) <> 0 Then
                        Select Case impostazione(i)
                            Case Is = 1
                                livello1 += 1
                            Case Is = 5
                                livello1 += 1
                            Case Is = 6
                                livello1 += 1
                            Case Is = 2
                                livello2 += 1
                            Case Is = 7
                                livello2 += 1
                            Case Is = 8
                                livello2 += 1
                        End Select
                        nch += 1
                    End If
                Next
            End If

            ' DAT10014 checks four channels, with odd-looking pairs split as 1, 3, 5, 6 for
            ' livello1 and 2, 4, 7, 8 for livello2.
            If dispositivo.disp = "DAT10014" Then
                For i = 0 To 3
                    If impostazione(i) <> 0 Then
                        Select Case impostazione(i)
                            Case Is = 1, 3, 5, 6
                                livello1 += 1
                            Case Is = 2, 4, 7, 8
                                livello2 += 1
                        End Select
                        nch += 1
                    End If
                Next

            End If


            ' If every channel is 0, nch and all three counters are 0, so the first alternative
            ' holds and the check passes.
            If dispositivo.disp = "DAT10016" Or dispositivo.disp = "DAT10018" Or dispositivo.disp = "DAT3018-P" Or dispositivo.disp = "DAT3016-P" Then
                ' This passes only when every counted channel falls in one group. Example: codes 1,
                ' 8, 0, 3 give livello1=2, livello3=1, nch=3 and fail.
                If livello1 = nch And livello2 = 0 And livello3 = 0 Or livello1 = 0 And livello2 = nch And livello3 = 0 Or livello1 = 0 And livello2 = 0 And livello3 = nch Then
                Else
                    controllo = False
                    ' Both message texts list the same groups, except that the -P models add a
                    ' ±1000 mV line.
                    If dispositivo.disp = "DAT3018-P" Or dispositivo.disp = "DAT3016-P" Then
                        ' If neither language flag is set, no message appears, but controllo is
                        ' still False.
                        If lingua_i = True Then
                            MsgBox("Errore: i canali devono essere programmati con lo stesso livello segnale:" & vbCrLf & _
                            "±50 mV o TC" & vbCrLf & " oppure ±100 mV" & vbCrLf & "oppure ±250 mV" & vbCrLf & "oppure ±1000 mV" & vbCrLf & "Correggere i tipi ingresso", MsgBoxStyle.Exclamation)
                        ElseIf lingua_e = True Then
                            MsgBox("Error: the channels must be programmed as the same level:" & vbCrLf & "±50 mV or TC" & vbCrLf & " Or ±100 mV" & vbCrLf & "Or ±250 mV" & vbCrLf & "Or ±1000 mV" & vbCrLf & "Correct the input types", MsgBoxStyle.Exclamation)
                        End If
                    Else
                        If lingua_i = True Then
                            MsgBox("Errore: i canali devono essere programmati con lo stesso livello segnale:" & vbCrLf & _
                            "±50 mV o TC" & vbCrLf & " oppure ±100 mV" & vbCrLf & "oppure ±250 mV" & vbCrLf & "Correggere i tipi ingresso", MsgBoxStyle.Exclamation)
                        ElseIf lingua_e = True Then
                            MsgBox("Error: the channels must be programmed as the same level:" & vbCrLf & "±50 mV or TC" & vbCrLf & " Or ±100 mV" & vbCrLf & "Or ±250 mV" & vbCrLf & "Correct the input types", MsgBoxStyle.Exclamation)
                        End If
                    End If
                End If
            End If
            If dispositivo.disp = "DAT10019" Or dispositivo.disp = "DAT3019" Then
                ' And binds tighter than Or, so this reads as (all livello1) Or (all livello2).
                ' Example: codes 1, 5, 2, 0 give livello1=2, livello2=1, nch=3, and the check
                ' fails.
                If livello1 = nch And livello2 = 0 Or livello1 = 0 And livello2 = nch Then
                Else
                    controllo = False
                    If lingua_i = True Then
                        MsgBox("Errore: i canali devono essere programmati con lo stesso livello segnale:" & vbCrLf & _
                        "ResL o Pt100 o Ni100" & vbCrLf & " oppure ResH o Pt1000 o Ni1000" & vbCrLf & "Correggere i tipi ingresso", MsgBoxStyle.Exclamation)
                    ElseIf lingua_e = True Then
                        MsgBox("Error: the channels must be programmed as the same level:" & vbCrLf & "ResL or Pt100 or Ni100" & vbCrLf & " Or ResH or Pt1000 or Ni1000" & vbCrLf & "Correct the input types", MsgBoxStyle.Exclamation)
                    End If
                End If
            End If

            If dispositivo.disp = "DAT10014" Then
                ' Same two-group test as above. Example: codes 3 and 4 on two channels give
                ' livello1=1, livello2=1, nch=2, and the check fails.
                If livello1 = nch And livello2 = 0 Or livello1 = 0 And livello2 = nch Then
                Else
                    controllo = False
                    If lingua_i = True Then
                        MsgBox("Errore: i canali devono essere programmati con lo stesso livello segnale:" & vbCrLf & _
                       "ResL o Pt100 o Ni100 o Pot500" & vbCrLf & " oppure ResH o Pt1000 o Ni1000 o Pot2K" & vbCrLf & "Correggere i tipi ingresso", MsgBoxStyle.Exclamation)
                    ElseIf lingua_e = True Then
                        MsgBox("Error: the channels must be programmed as the same level:" & vbCrLf & "ResL or Pt100 or Ni100 or Pot500 " & vbCrLf & " Or ResH or Pt1000 or Ni1000 or Pot2K" & vbCrLf & "Correct the input types", MsgBoxStyle.Exclamation)
                    End If
                End If
            End If
        End If
        ' The function has no As clause, so it returns the Boolean controllo typed as Object.
        Return controllo
    End Function

    ''' <summary>
    ''' valore_cont_out is the value to test, and canale is the index into valore for that output.
    ''' An output type of 0 allows 0 to 20000, and type 1 allows 0 to 10000. canale must lie within
    ''' valore's bounds.
    ''' </summary>
    Function controlla_uscita_dispositivo(ByVal valore_cont_out As Integer, ByVal canale As Byte)
        ' Each pass matches only the If pair for its own index, copying combo index 0 or 1 into
        ' valore(i). Another combo index, or any entry from n_analog_o upward, keeps its earlier
        ' value in valore.
        For i = 0 To dispositivo.n_analog_o - 1
            If i = 0 And Cmb_inputtype0.SelectedIndex = 0 Then
                valore(0) = 0
            End If
            If i = 0 And Cmb_inputtype0.SelectedIndex = 1 Then
                valore(0) = 1
            End If

            If i = 1 And Cmb_inputtype1.SelectedIndex = 0 Then
                valore(1) = 0
            End If
            If i = 1 And Cmb_inputtype1.SelectedIndex = 1 Then
                valore(1) = 1
            End If

            If i = 2 And Cmb_inputtype2.SelectedIndex = 0 Then
                valore(2) = 0
            End If
            If i = 2 And Cmb_inputtype2.SelectedIndex = 1 Then
                valore(2) = 1

            End If
            If i = 3 And Cmb_inputtype3.SelectedIndex = 0 Then
                valore(3) = 0

            End If
            If i = 3 And Cmb_inputtype3.SelectedIndex = 1 Then
                valore(3) = 1
            End If

            If i = 4 And Cmb_inputtype4.SelectedIndex = 0 Then
                valore(4) = 0
            End If
            If i = 4 And Cmb_inputtype4.SelectedIndex = 1 Then
                valore(4) = 1
            End If

            If i = 5 And Cmb_inputtype5.SelectedIndex = 0 Then
                valore(5) = 0
            End If
            If i = 5 And Cmb_inputtype5.SelectedIndex = 1 Then
                valore(5) = 1
            End If

            If i = 6 And Cmb_inputtype6.SelectedIndex = 0 Then
                valore(6) = 0
            End If
            If i = 6 And Cmb_inputtype6.SelectedIndex = 1 Then
                valore(6) = 1
            End If

            If i = 7 And Cmb_inputtype7.SelectedIndex = 0 Then
                valore(7) = 0
            End If
            If i = 7 And Cmb_inputtype7.SelectedIndex = 1 Then
                valore(7) = 1
            End If
        Next

        ' Example: with type 0, 20000 and 0 pass, while 20001 and -1 fail. With type 1, 15000
        ' fails in the Else branch.
        If valore(canale) = 0 Then
            If valore_cont_out > 20000 Or valore_cont_out < 0 Then
                controllo_uscita = False
                ' DAT3011 and DAT3012 report outputs 4 and 5 as channels 0 and 1. canale is ByVal,
                ' so only the message changes; the 0..10000 range below does the same.
                If (dispositivo.disp = "DAT3011" Or dispositivo.disp = "DAT3012") And canale = 4 Then
                    canale = 0
                End If
                If (dispositivo.disp = "DAT3011" Or dispositivo.disp = "DAT3012") And canale = 5 Then
                    canale = 1
                End If
                If lingua_i = True Then
                    MsgBox("Errore canale " & canale & " : il valore deve essere compreso tra 0 e 20000", MsgBoxStyle.Exclamation)
                ElseIf lingua_e = True Then
                    MsgBox("Error channel" & canale & " : the value must be included  between 0 and 20000", MsgBoxStyle.Exclamation)
                End If
            Else
                controllo_uscita = True
            End If
        Else
            ' Both limits are inclusive, so 10000 passes and 10001 fails.
            If valore_cont_out > 10000 Or valore_cont_out < 0 Then
                controllo_uscita = False
                ' Unlike the branch above, this shifts every channel of 4 or more, so a channel of
                ' 6 would be shown as 2.
                If (dispositivo.disp = "DAT3011" Or dispositivo.disp = "DAT3012") And canale >= 4 Then canale = canale - 4
                If lingua_i = True Then
                    MsgBox("Errore canale " & canale & " : il valore deve essere compreso tra 0 e 10000", MsgBoxStyle.Exclamation)
                ElseIf lingua_e = True Then
                    MsgBox("Error channel" & canale & " : the value must be included  between 0 and 10000", MsgBoxStyle.Exclamation)
                End If
            Else
                controllo_uscita = True
            End If
        End If

        ' controllo_uscita is a field, so the last result also stays visible to other code after
        ' the call.
        Return controllo_uscita
    End Function

    ''' <summary>
    ''' Copies channel 0's selected index to channel 1 every time. Channels 2 and 3 get it when
    ''' either input or output count is 4 or 8, and channels 4 to 7 only when either count is 8.
    ''' Example: a device with two inputs and two outputs changes only channel 1.
    ''' </summary>
    Private Sub Set_uguale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Set_uguale.Click
        Dim scelta As Integer
        scelta = Cmb_inputtype0.SelectedIndex
        Cmb_inputtype1.SelectedIndex = scelta
        If dispositivo.n_analog_i = 4 Or dispositivo.n_analog_o = 4 Or dispositivo.n_analog_i = 8 Or dispositivo.n_analog_o = 8 Then
            Cmb_inputtype2.SelectedIndex = scelta
            Cmb_inputtype3.SelectedIndex = scelta
        End If
        If dispositivo.n_analog_i = 8 Or dispositivo.n_analog_o = 8 Then
            Cmb_inputtype4.SelectedIndex = scelta
            Cmb_inputtype5.SelectedIndex = scelta
            Cmb_inputtype6.SelectedIndex = scelta
            Cmb_inputtype7.SelectedIndex = scelta
        End If
    End Sub

    ''' <summary>
    ''' The visibility test stops Show from being called again while the scaling window is already
    ''' open.
    ''' </summary>
    Private Sub Scale_B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Scale_B.Click
        If Scalatura.Visible = False Then
            Scalatura.Show(Form1)
        End If
    End Sub

    Private Sub Enable_tar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Enable_tar.Click
        ' The calibration window is refused while the serial port is COM3 to COM6.
        If Form1.SerialPort1.PortName = "COM3" Or Form1.SerialPort1.PortName = "COM4" Or Form1.SerialPort1.PortName = "COM5" Or Form1.SerialPort1.PortName = "COM6" Then
            ' This message is Italian only and does not follow lingua_i or lingua_e.
            MsgBox("Attenzione collegare il dispositivo su una porta COM differente da 3,4,5 e 6", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Same guard as the scaling button, so the calibration window is shown at most once at a
        ' time, owned by Form1.
        If Taratura.Visible = False Then
            Taratura.Show(Form1)
        End If
    End Sub

    ''' <summary>
    ''' Index 0 gives stop_dev the single entry 7 and a parity list starting with Mark. Index 1
    ''' gives 8 and a list starting with None. With index 1 and a firmware text present, the model
    ''' can then replace the parity list with the four "stop bit" entries.
    ''' </summary>
    Private Sub modality_dev_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles modality_dev.SelectedIndexChanged
        ' This first Clear leaves stop_dev empty when modality_dev's index is neither 0 nor 1.
        stop_dev.Items.Clear()

        If modality_dev.SelectedIndex = 0 Then
            stop_dev.Items.Clear()
            stop_dev.Items.Add("7")
            Parity_dev.Items.Clear()
            Parity_dev.Items.Add("Mark")
            Parity_dev.Items.Add("Odd")
            Parity_dev.Items.Add("Even")
            Parity_dev.Items.Add("Space")
        ElseIf modality_dev.SelectedIndex = 1 Then
            stop_dev.Items.Clear()
            stop_dev.Items.Add("8")
            Parity_dev.Items.Clear()
            Parity_dev.Items.Add("None")
            Parity_dev.Items.Add("Odd")
            Parity_dev.Items.Add("Even")
            Parity_dev.Items.Add("Space")
            ' With no firmware text, index 1 keeps the plain None/Odd/Even/Space list for every
            ' model.
            If fw_ver_dev.Text <> "" Then
                Select Case dispositivo.disp
                    Case "DAT3014", "DAT3015-I", "DAT3015-V", "DAT3016", "DAT3017-I", "DAT3017-V", "DAT3018", "DAT3019", "DAT3022", "DAT3024", "DAT3028", "DAT3130", "DAT3140", "DAT3188"
                        ' Remove(1, 3) drops characters 2 to 4, so "D102" gives "D" and "D1025"
                        ' gives "D5". Only a four-character text starting with D selects the
                        ' stop-bit list. Text shorter than four characters makes Remove throw
                        ' ArgumentOutOfRangeException.
                        If fw_ver_dev.Text.Remove(1, 3) = "D" And modality_dev.SelectedItem = "RTU" Then
                            Parity_dev.Items.Clear()
                            Parity_dev.Items.Add("None 1 stop bit")
                            Parity_dev.Items.Add("Odd 1 stop bit")
                            Parity_dev.Items.Add("Even 1 stop bit")
                            Parity_dev.Items.Add("None 2 stop bit")
                        ElseIf fw_ver_dev.Text.Remove(1, 3) <> "D" And modality_dev.SelectedItem = "RTU" Then
                            Parity_dev.Items.Clear()
                            Parity_dev.Items.Add("None")
                            Parity_dev.Items.Add("Odd")
                            Parity_dev.Items.Add("Even")
                            Parity_dev.Items.Add("Space")
                        ElseIf modality_dev.SelectedItem = "ASCII" Then
                            Parity_dev.Items.Clear()
                            Parity_dev.Items.Add("Mark")
                            Parity_dev.Items.Add("Odd")
                            Parity_dev.Items.Add("Even")
                            Parity_dev.Items.Add("Space")
                        End If

                    ' For the -P models, the firmware text is not consulted: an RTU item always
                    ' gets the stop-bit list, and any other item gets the Mark list.
                    Case "DAT3016-P", "DAT3018-P", "DAT3015P-I", "DAT3015P-V", "DAT3017P-I", "DAT3017P-V"
                        If modality_dev.SelectedItem = "RTU" Then
                            Parity_dev.Items.Clear()
                            Parity_dev.Items.Add("None 1 stop bit")
                            Parity_dev.Items.Add("Odd 1 stop bit")
                            Parity_dev.Items.Add("Even 1 stop bit")
                            Parity_dev.Items.Add("None 2 stop bit")
                        Else
                            Parity_dev.Items.Clear()
                            Parity_dev.Items.Add("Mark")
                            Parity_dev.Items.Add("Odd")
                            Parity_dev.Items.Add("Even")
                            Parity_dev.Items.Add("Space")
                        End If


                    Case "DAT10014", "DAT10015", "DAT10016", "DAT10017-I", "DAT10017-V", "DAT10018", "DAT10019", "DAT10130", "DAT10148", "DAT10188"
                        ' This reads from the fourth character on, e.g. "D102" gives "2", which is
                        ' above 1. Val gives 0 for non-numeric text, which falls to the plain list
                        ' unless collaudo is set.
                        If Val(Mid(fw_ver_dev.Text, 4)) > 1 Or collaudo = True Then
                            Parity_dev.Items.Clear()
                            Parity_dev.Items.Add("None 1 stop bit")
                            Parity_dev.Items.Add("Odd 1 stop bit")
                            Parity_dev.Items.Add("Even 1 stop bit")
                            Parity_dev.Items.Add("None 2 stop bit")
                        Else
                            Parity_dev.Items.Clear()
                            Parity_dev.Items.Add("None")
                            Parity_dev.Items.Add("Odd")
                            Parity_dev.Items.Add("Even")
                            Parity_dev.Items.Add("Space")
                        End If

                End Select

            End If
        End If
        ' Both lists hold items only after index 0 or 1 was handled. With any other index,
        ' stop_dev is empty and this assignment throws ArgumentOutOfRangeException.
        stop_dev.SelectedIndex = 0
        Parity_dev.SelectedIndex = 0
    End Sub
End Class
End Namespace
