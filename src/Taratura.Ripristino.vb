' Restores the input-type setting on older device models by building a Modbus function-6 write and
' sending it over either the serial port or a fresh TCP connection, then asks the Device form for
' a single poll. A separate button handler releases the calibrator serial port and shows the ramp
' form.
Namespace Modbus
Partial Public Class Taratura
    Inherits System.Windows.Forms.Form

    Sub ripristina_prog_old_devices(ByVal pezzo As String)

        Dim tipo_ingresso As Byte

        ' Any other model leaves tipo_ingresso at 0, so that value still goes out in the command.
        If pezzo = "DAT3017-V" Or pezzo = "DAT3015-V" Then
            tipo_ingresso = 4
        ElseIf pezzo = "DAT3017-I" Or pezzo = "DAT3015-I" Then
            tipo_ingresso = 6
        ElseIf pezzo = "DAT3016" Or pezzo = "DAT3018" Then ' modelli e sw vecchi
            tipo_ingresso = 15


        End If

        ' Function 6 writes tipo_ingresso to register 10, the input types; it travels in the count
        ' bytes.
        With comando
            .funzion_ter = &H6
            .start_hi_ter = &H0
            .start_low_ter = 10
            .n_reg_hi_ter = &H0
            .n_reg_low_ter = tipo_ingresso
        End With

        crea_comando()

        ' Nothing is sent or polled unless controllo is True; otherwise the method simply returns.
        If controllo = True Then
            If abilita_tcp = False Then

                ' With the port closed, stop_misura is set and the method returns without sending
                ' or polling.
                If Form1.SerialPort1.IsOpen = False Then
                    If lingua_i = True Then
                        MsgBox("Porta Com non aperta", MsgBoxStyle.Information)
                    ElseIf lingua_e = True Then
                        MsgBox("Port not open", MsgBoxStyle.Information)
                    End If

                    stop_misura = True
                    Exit Sub
                Else
                    seriale()
                    delay(500)
                End If
            Else


                Try

                    ' Every call closes the old socket, creates a new TcpClient and reconnects
                    ' after 200 ms; any exception shows its message and skips the delay and the
                    ' poll.
                    tcpClient.Client.Close()
                    tcpClient = New System.Net.Sockets.TcpClient()
                    delay(200)
                    tcpClient.Client.Connect(indirizzo_ip, porta_ip)

                    invia_tcp(comando.vettore_crc)

                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                    Exit Sub
                End Try
                delay(500)
                'permetto un delay prima di permettere eventuali letture

                seriale()
            End If
            ' Both paths end here, re-reading the device by calling its poll button handler
            ' directly.
            Device.button_single_poll_Click(Me, System.EventArgs.Empty)
        End If
    End Sub


    ''' <summary>
    ''' An error while closing the calibrator port is shown, but the ramp form still opens.
    ''' </summary>
    Private Sub set_rampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles set_rampa.Click
        Try
            If Seriale_calibratore.IsOpen = True Then
                Seriale_calibratore.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try


        If Form_rampa_calys1200.Visible = False Then
            Form_rampa_calys1200.Visible = True
        End If
    End Sub

End Class
End Namespace
