' Drives the calibration part of the Modbus test form: it sends numbered calibration commands to
' the device under test and maintains the checkboxes and result cells that show each channel's
' state. taratura_dispositivo turns a step index into a command code. It fills the shared comando
' structure, has crea_comando build the frame, and sends it over the serial or TCP link. The two
' button handlers select or clear, in one action, every test option that applies to the connected
' device. Which channels and extra options apply depends on dispositivo.n_analog_i,
' dispositivo.n_analog_o and the model string dispositivo.disp. The remaining routines reset
' channel checkbox colours and per-channel measurement and result cells before a new run.
Option Explicit On
Option Strict On
Option Infer Off

Imports Microsoft.VisualBasic
Imports System
Imports System.Math
Imports System.Runtime.InteropServices

Namespace Modbus
Partial Public Class Taratura
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends one calibration step, chosen by indice, as a single Modbus register write, then waits
    ''' before returning so the device can act on it.
    ''' </summary>
    Sub taratura_dispositivo(ByVal indice As Byte)
        Dim codice_comando As Byte
        ' Only devices without analog outputs fill comando here; for other devices the fields keep
        ' whatever an earlier call left, yet crea_comando and the send below still run.
        If dispositivo.n_analog_o = 0 Then
            ' Default code, kept when no case assigns one, so an unmatched index or an ambiguous
            ' checkbox state writes 0.
            codice_comando = 0
            Select Case indice
                Case 0 'test visualizzazione sfondi grafica
                    ' The two checkboxes pick the variant: program version gives 21,
                    ' single-channel version gives 20; if both are checked or both are clear,
                    ' neither If matches and the code stays 0.
                    If (Chk_tar_vers_sing_ch.Checked = False And Chk_tar_vers_prog.Checked = True) Then
                        codice_comando = 21
                    End If
                    If (Chk_tar_vers_sing_ch.Checked = True And Chk_tar_vers_prog.Checked = False) Then
                        codice_comando = 20
                    End If
                ' Zero calibration for channels 0 to 6 follows code = 21 + indice, e.g. indice 3
                ' (channel 2) gives 24.
                Case 1 'calibrazione zero canale 0
                    codice_comando = 22
                Case 2 'calibrazione zero canale 1
                    codice_comando = 23
                Case 3 'calibrazione zero canale 2
                    codice_comando = 24
                Case 4 'calibrazione zero canale 3
                    codice_comando = 25
                Case 5 'calibrazione zero canale 4
                    codice_comando = 26
                Case 6 'calibrazione zero canale 5
                    codice_comando = 27
                Case 7 'calibrazione zero canale 6
                    codice_comando = 28
                ' Same checkbox rule as case 0 but with codes 31 and 30; with both boxes in the
                ' same state the code stays 0.
                Case 8 'calibrazione fondo scala canale 0 min
                    If Chk_tar_vers_sing_ch.Checked = False And Chk_tar_vers_prog.Checked = True Then
                        codice_comando = 31
                    End If
                    If Chk_tar_vers_sing_ch.Checked = True And Chk_tar_vers_prog.Checked = False Then
                        codice_comando = 30
                    End If
                ' Full-scale steps for channels 1 to 7 follow code = 23 + indice, e.g. indice 9
                ' gives 32 and indice 15 gives 38.
                Case 9 'calibrazione fondo scala canale 1 min
                    codice_comando = 32
                Case 10 'calibrazione fondo scala canale 2 min
                    codice_comando = 33
                Case 11 'calibrazione fondo scala canale 3 min
                    codice_comando = 34
                Case 12 'calibrazione fondo scala canale 4 min
                    codice_comando = 35
                Case 13 'calibrazione fondo scala canale 5 min
                    codice_comando = 36
                Case 14 'calibrazione fondo scala canale 6 min
                    codice_comando = 37
                Case 15 'calibrazione fondo scala canale 7 min
                    codice_comando = 38
                ' Index 16 starts the calibration sequence with code 40.
                Case 16 'comando iniziale di taratura
                    codice_comando = 40
                ' Any indice above 16 sends the value 0, because codice_comando was set to 0 before
                ' the Select.
                Case Else
            End Select
            'ha intenzione di aggiornare 
            comando.indirizzo_ter = 1
            ' Function 6 is the Modbus "write single register" request: device address 1, register
            ' 0, value high byte 0 and low byte the code, so indice 3 writes the value 24 to
            ' register 0.
            comando.funzion_ter = 6
            comando.start_hi_ter = 0
            comando.start_low_ter = 0
            comando.n_reg_hi_ter = 0
            comando.n_reg_low_ter = codice_comando
        End If
        ' crea_comando builds the outgoing frame from the comando fields; comando.vettore_crc is
        ' what the TCP path hands to invia_tcp.
        crea_comando()
        ' With TCP disabled only seriale runs; with TCP enabled the frame is first passed to
        ' invia_tcp and seriale is then called as well.
        If abilita_tcp = False Then
            seriale()
        Else
            invia_tcp(comando.vettore_crc)
            seriale()
        End If
        ' errore_collaudo_comm is read only after the exchange; on error the user is alerted and
        ' the method returns before the delay.
        If errore_collaudo_comm = True Then
            MsgBox("Errore di comunicazione con il dispositivo in test", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' The pause runs only after a successful exchange, giving the device time before the next
        ' step is sent.
        delay(500)
    End Sub

#Region "Button8_Click"
    ''' <summary>
    ''' Selects all test options relevant to the connected device; each box is set only if it is not
    ''' already checked.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Channels 0 to 3 exist on both 4-channel and 8-channel devices, counted on either inputs
        ' or outputs; devices with any other channel count get no channel box changed here.
        If dispositivo.n_analog_i = 4 Or dispositivo.n_analog_o = 4 Or dispositivo.n_analog_i = 8 Or dispositivo.n_analog_o = 8 Then
            If Check_canale_0.Checked = False Then
                Check_canale_0.Checked = True
            End If
            If Check_canale_1.Checked = False Then
                Check_canale_1.Checked = True
            End If
            If Check_canale_2.Checked = False Then
                Check_canale_2.Checked = True
            End If
            If Check_canale_3.Checked = False Then
                Check_canale_3.Checked = True
            End If
        End If
        ' Channels 4 to 7 are added only for 8-channel devices.
        If dispositivo.n_analog_i = 8 Or dispositivo.n_analog_o = 8 Then
            If Check_canale_4.Checked = False Then
                Check_canale_4.Checked = True
            End If
            If Check_canale_5.Checked = False Then
                Check_canale_5.Checked = True
            End If
            If Check_canale_6.Checked = False Then
                Check_canale_6.Checked = True
            End If
            If Check_canale_7.Checked = False Then
                Check_canale_7.Checked = True
            End If
        End If
        ' The CJC option is offered only for these four models, matched on the exact model string.
        If dispositivo.disp = "DAT10016" Or dispositivo.disp = "DAT10018" Or dispositivo.disp = "DAT3016" Or dispositivo.disp = "DAT3018" Then
            If Check_cjc.Checked = False Then
                Check_cjc.Checked = True
            End If
        End If
        ' Devices without analog outputs cannot use this option, so it is forced off and disabled;
        ' otherwise it is re-enabled and checked.
        If dispositivo.n_analog_o = 0 Then
            chk_mult_tar_man.Checked = False
            chk_mult_tar_man.Enabled = False
        Else
            chk_mult_tar_man.Enabled = True
            If chk_mult_tar_man.Checked = False Then
                chk_mult_tar_man.Checked = True
            End If
        End If
        ' These four options are checked for every device, whatever its channel count.
        If chk_contr_consumi.Checked = False Then
            chk_contr_consumi.Checked = True
        End If
        If chk_misure.Checked = False Then
            chk_misure.Checked = True
        End If
        If chk_prog_fin.Checked = False Then
            chk_prog_fin.Checked = True
        End If
        If Test_out_init.Checked = False Then
            Test_out_init.Checked = True
        End If
    End Sub
#End Region

#Region "Button9_Click"
    ''' <summary>
    ''' Mirror of Button8_Click: clears the same set of options for the same device conditions,
    ''' leaving other boxes untouched.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If dispositivo.n_analog_i = 4 Or dispositivo.n_analog_o = 4 Or dispositivo.n_analog_i = 8 Or dispositivo.n_analog_o = 8 Then
            If Check_canale_0.Checked = True Then
                Check_canale_0.Checked = False
            End If
            If Check_canale_1.Checked = True Then
                Check_canale_1.Checked = False
            End If
            If Check_canale_2.Checked = True Then
                Check_canale_2.Checked = False
            End If
            If Check_canale_3.Checked = True Then
                Check_canale_3.Checked = False
            End If
        End If
        If dispositivo.n_analog_i = 8 Or dispositivo.n_analog_o = 8 Then
            If Check_canale_4.Checked = True Then
                Check_canale_4.Checked = False
            End If
            If Check_canale_5.Checked = True Then
                Check_canale_5.Checked = False
            End If
            If Check_canale_6.Checked = True Then
                Check_canale_6.Checked = False
            End If
            If Check_canale_7.Checked = True Then
                Check_canale_7.Checked = False
            End If
        End If
        If dispositivo.disp = "DAT10016" Or dispositivo.disp = "DAT10018" Or dispositivo.disp = "DAT3016" Or dispositivo.disp = "DAT3018" Then
            If Check_cjc.Checked = True Then
                Check_cjc.Checked = False
            End If
        End If
        ' The box is enabled, unchecked and then disabled again, so it ends cleared and disabled
        ' for devices without analog outputs; with outputs it stays enabled but cleared.
        If dispositivo.n_analog_o = 0 Then
            chk_mult_tar_man.Enabled = True
            chk_mult_tar_man.Checked = False
            chk_mult_tar_man.Enabled = False
        Else
            chk_mult_tar_man.Enabled = True
            If chk_mult_tar_man.Checked = True Then
                chk_mult_tar_man.Checked = False
            End If
        End If
        ' These four options are cleared for every device.
        If chk_contr_consumi.Checked = True Then
            chk_contr_consumi.Checked = False
        End If
        If chk_misure.Checked = True Then
            chk_misure.Checked = False
        End If
        If chk_prog_fin.Checked = True Then
            chk_prog_fin.Checked = False
        End If
        If Test_out_init.Checked = True Then
            Test_out_init.Checked = False
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Returns all channel and CJC checkboxes to the default control colour, covering all eight
    ''' channels regardless of the device's channel count.
    ''' </summary>
    Sub annulla_colori()
        Check_canale_0.BackColor = Windows.Forms.Control.DefaultBackColor
        Check_canale_1.BackColor = Windows.Forms.Control.DefaultBackColor
        Check_canale_2.BackColor = Windows.Forms.Control.DefaultBackColor
        Check_canale_3.BackColor = Windows.Forms.Control.DefaultBackColor
        Check_canale_4.BackColor = Windows.Forms.Control.DefaultBackColor
        Check_canale_5.BackColor = Windows.Forms.Control.DefaultBackColor
        Check_canale_6.BackColor = Windows.Forms.Control.DefaultBackColor
        Check_canale_7.BackColor = Windows.Forms.Control.DefaultBackColor
        Check_cjc.BackColor = Windows.Forms.Control.DefaultBackColor
    End Sub

    ''' <summary>
    ''' Clears one channel's min, mid and max cells, blanking their text and greying them; an indice
    ''' above 7 matches no case and changes nothing.
    ''' </summary>
    Sub pulisci_linea(ByVal indice As Byte)
        Select Case indice
            Case 0
                cont_min_0.BackColor = Color.LightGray
                cont_mez_0.BackColor = Color.LightGray
                cont_max_0.BackColor = Color.LightGray
                cont_max_0.Text = ""
                cont_mez_0.Text = ""
                cont_min_0.Text = ""
                ' Only these two models also show the val_ts and val_tz cells, which exist for
                ' channels 0 to 3 only, so they are cleared only in cases 0 to 3.
                If (dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO") Then
                    val_ts_0.Text = ""
                    val_tz_0.Text = ""
                    val_ts_0.BackColor = Color.LightGray
                    val_tz_0.BackColor = Color.LightGray
                End If
            Case 1
                cont_min_1.BackColor = Color.LightGray
                cont_mez_1.BackColor = Color.LightGray
                cont_max_1.BackColor = Color.LightGray
                cont_max_1.Text = ""
                cont_mez_1.Text = ""
                cont_min_1.Text = ""
                If (dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO") Then
                    val_ts_1.Text = ""
                    val_tz_1.Text = ""
                    val_ts_1.BackColor = Color.LightGray
                    val_tz_1.BackColor = Color.LightGray
                End If
            Case 2
                cont_min_2.BackColor = Color.LightGray
                cont_mez_2.BackColor = Color.LightGray
                cont_max_2.BackColor = Color.LightGray
                cont_max_2.Text = ""
                cont_mez_2.Text = ""
                cont_min_2.Text = ""
                If (dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO") Then
                    val_ts_2.Text = ""
                    val_tz_2.Text = ""
                    val_ts_2.BackColor = Color.LightGray
                    val_tz_2.BackColor = Color.LightGray
                End If
            Case 3
                cont_min_3.BackColor = Color.LightGray
                cont_mez_3.BackColor = Color.LightGray
                cont_max_3.BackColor = Color.LightGray
                cont_max_3.Text = ""
                cont_mez_3.Text = ""
                cont_min_3.Text = ""
                If (dispositivo.disp = "DAT10024" Or dispositivo.disp = "DAT3024ISO") Then
                    val_ts_3.Text = ""
                    val_tz_3.Text = ""
                    val_ts_3.BackColor = Color.LightGray
                    val_tz_3.BackColor = Color.LightGray
                End If
            Case 4
                cont_min_4.BackColor = Color.LightGray
                cont_mez_4.BackColor = Color.LightGray
                cont_max_4.BackColor = Color.LightGray
                cont_max_4.Text = ""
                cont_mez_4.Text = ""
                cont_min_4.Text = ""
            ' Channels 4 to 7 have no val_ts or val_tz cells, so only the three range cells are
            ' reset.
            Case 5
                cont_min_5.BackColor = Color.LightGray
                cont_mez_5.BackColor = Color.LightGray
                cont_max_5.BackColor = Color.LightGray
                cont_max_5.Text = ""
                cont_mez_5.Text = ""
                cont_min_5.Text = ""
            Case 6
                cont_min_6.BackColor = Color.LightGray
                cont_mez_6.BackColor = Color.LightGray
                cont_max_6.BackColor = Color.LightGray
                cont_max_6.Text = ""
                cont_mez_6.Text = ""
                cont_min_6.Text = ""
            Case 7
                cont_min_7.BackColor = Color.LightGray
                cont_mez_7.BackColor = Color.LightGray
                cont_max_7.BackColor = Color.LightGray
                cont_max_7.Text = ""
                cont_mez_7.Text = ""
                cont_min_7.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' Resets the low, intermediate and high result indicators of one channel to the default
    ''' colour; an indice above 7 leaves everything unchanged.
    ''' </summary>
    Sub pulisci_esito(ByVal indice As Byte)
        Select Case indice
            Case 0
                ch_lo0.BackColor = Windows.Forms.Control.DefaultBackColor
                ch_int0.BackColor = Windows.Forms.Control.DefaultBackColor
                ch_hi0.BackColor = Windows.Forms.Control.DefaultBackColor
            Case 1
                ch_lo1.BackColor = Windows.Forms.Control.DefaultBackColor
                ch_int1.BackColor = Windows.Forms.Control.DefaultBackColor
                ch_hi1.BackColor = Windows.Forms.Control.DefaultBackColor
            Case 2
                ch_lo2.BackColor = Windows.Forms.Control.DefaultBackColor
                ch_int2.BackColor = Windows.Forms.Control.DefaultBackColor
                ch_hi2.BackColor = Windows.Forms.Control.DefaultBackColor
            Case 3
                ch_lo3.BackColor = Windows.Forms.Control.DefaultBackColor
                ch_int3.BackColor = Windows.Forms.Control.DefaultBackColor
                ch_hi3.BackColor = Windows.Forms.Control.DefaultBackColor
            Case 4
                ch_lo4.BackColor = Windows.Forms.Control.DefaultBackColor
                ch_int4.BackColor = Windows.Forms.Control.DefaultBackColor
                ch_hi4.BackColor = Windows.Forms.Control.DefaultBackColor
            Case 5
                ch_lo5.BackColor = Windows.Forms.Control.DefaultBackColor
                ch_int5.BackColor = Windows.Forms.Control.DefaultBackColor
                ch_hi5.BackColor = Windows.Forms.Control.DefaultBackColor
            Case 6
                ch_lo6.BackColor = Windows.Forms.Control.DefaultBackColor
                ch_int6.BackColor = Windows.Forms.Control.DefaultBackColor
                ch_hi6.BackColor = Windows.Forms.Control.DefaultBackColor
            Case 7
                ch_lo7.BackColor = Windows.Forms.Control.DefaultBackColor
                ch_int7.BackColor = Windows.Forms.Control.DefaultBackColor
                ch_hi7.BackColor = Windows.Forms.Control.DefaultBackColor
        End Select
    End Sub

End Class
End Namespace
