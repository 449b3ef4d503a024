Imports System.Math
Namespace Modbus
Partial Public Class Device
    Inherits System.Windows.Forms.Form

    Sub button_single_poll_Click(sender As Object, e As EventArgs) Handles button_single_poll.Click
        ' Any runtime error jumps to the end, so the rest of the poll is skipped without a
        ' message.
        On Error GoTo L1
        If dispositivo.scalatura = True Then
            evento_scalatura = False
            Scale_B.Enabled = True
        Else
            evento_scalatura = False
            Scale_B.Enabled = False
        End If
        device_send = True
        terminale_send = False
        problema = False
        inizializza()
        ' DAT3011 and DAT3012 get an extra read, then a pause, before the common read below.
        If dispositivo.disp = "DAT3011" Or dispositivo.disp = "DAT3012" Then
            comando.funzion_ter = 4
            Call identifica_dispositivo()
            If comando.indirizzo_ter < 1 Or comando.indirizzo_ter > 247 Then
                If lingua_i = True Then
                    MsgBox("Errore: indirizzo deve essere incluso tra 1 e 247", MsgBoxStyle.Exclamation)
                ElseIf lingua_e = True Then
                    MsgBox("Error: address must be from 1 up to 247", MsgBoxStyle.Exclamation)
                End If
                Exit Sub
            ElseIf abilita_tcp = False And Form1.SerialPort1.IsOpen = False Then
                If lingua_i = True Then
                    MsgBox("Porta Com non aperta", MsgBoxStyle.Information)
                ElseIf lingua_e = True Then
                    MsgBox("Port not open", MsgBoxStyle.Information)
                End If
                stop_misura = True
                Exit Sub
            End If
            Call leggi_in_3011()
            Call delay(30)
        End If
        comando.funzion_ter = 4
        Call identifica_dispositivo()
        ' A bad address or closed port sets stop_misura, so a continuous read also stops here.
        If comando.indirizzo_ter < 1 Or comando.indirizzo_ter > 247 Then
            If lingua_i = True Then
                MsgBox("Errore: indirizzo deve essere incluso tra 1 e 247", MsgBoxStyle.Exclamation)
            ElseIf lingua_e = True Then
                MsgBox("Error: address must be from 1 up to 247", MsgBoxStyle.Exclamation)
            End If
            stop_misura = True
            If lingua_i = True Then
                Button_continuos.Text = "Lettura ciclica"
            ElseIf lingua_e = True Then
                Button_continuos.Text = "Continuous Read"
            End If
            Button_continuos.Enabled = True
            Me.button_single_poll.Enabled = True
        ElseIf abilita_tcp = False And Form1.SerialPort1.IsOpen = False Then
            If lingua_i = True Then
                MsgBox("Porta Com non aperta", MsgBoxStyle.Information)
            ElseIf lingua_e = True Then
                MsgBox("Port not open", MsgBoxStyle.Information)
            End If
            stop_misura = True
        ElseIf problema = False Then
            Call crea_comando()
            If abilita_tcp = False Then
                Call seriale()
            Else
                Call invia_tcp(comando.vettore_crc)
                seriale()
            End If
            Call riempimento_campi()
        End If
L1:
    End Sub

    Private Sub Button_continuos_Click(sender As Object, e As EventArgs) Handles Button_continuos.Click
        On Error GoTo L0
        device_send = True
        terminale_send = False
        problema = False

        ' The port is checked before the caption or menus change, so a closed port leaves the form
        ' as it was.
        If abilita_tcp = False And Form1.SerialPort1.IsOpen = False Then
            If lingua_i = True Then
                MsgBox("Porta Com non aperta", MsgBoxStyle.Information)
            ElseIf lingua_e = True Then
                MsgBox("Port not open", MsgBoxStyle.Information)
            End If
            stop_misura = True
            Exit Sub
        End If
        Me.button_single_poll.Enabled = False
        ' The button caption doubles as the read state, so it must match these English or Italian
        ' strings exactly. Any other caption skips both branches.
        If Button_continuos.Text = "Continuous Read" Or Button_continuos.Text = "Lettura ciclica" Then
            stop_misura = False
            Form1.MenuStrip1.Enabled = False
            Button_continuos.Text = "Stop"
            Me.button_single_poll.Enabled = False
            Form1.Chiudi_com.Enabled = True
        ElseIf Button_continuos.Text = "Stop" Then
            stop_misura = True
            Form1.MenuStrip1.Enabled = True
            If lingua_i = True Then
                Button_continuos.Text = "Lettura ciclica"
            ElseIf lingua_e = True Then
                Button_continuos.Text = "Continuous Read"
            End If
            Me.button_single_poll.Enabled = True
            Form1.Chiudi_com.Enabled = True
        End If
        ' This loop runs on the UI thread. DoEvents lets a later Stop click run this handler again
        ' and set stop_misura, which ends the loop. Each pass waits 500 ms and then does one full
        ' single poll.
        While stop_misura = False
            Application.DoEvents()
            System.Threading.Thread.Sleep(500)
            Call button_single_poll_Click(Me, EventArgs.Empty)
        End While
L0:
    End Sub

    Private Sub riempimento_campi()
        Throw New NotImplementedException("riempimento_campi: issue 4 (Device poll)")
    End Sub

End Class
End Namespace
