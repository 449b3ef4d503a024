''' <summary>
''' Form1's link settings: the serial port opens and closes in RTU and in ASCII mode, the TCP
''' socket to 127.0.0.1 opens and closes, and a short time-out or a bad IP address is refused; a
''' socket that does not connect leaves the settings free to change.
''' </summary>
Public Class Form1Tests
    <Fact>
    Public Sub SerialPortOpensAndClosesInRtuAndAscii()
        For Each linea As String In {"RTU", "ASCII"}
            Using Modulo("DAT3016", linea)
                Dim f = Programma.Form1()
                Assert.True(f.SerialPort1.IsOpen)
                Assert.Equal("Port Open", f.Lb_status.Text)
                ' ASCII mode is expected to open the port with 7 data bits and Mark parity, RTU
                ' with 8 data bits and no parity; the If picks the expected value for each pass.
                Assert.Equal(If(linea = "ASCII", IO.Ports.Parity.Mark, IO.Ports.Parity.None), f.SerialPort1.Parity)
                Assert.Equal(If(linea = "ASCII", 7, 8), f.SerialPort1.DataBits)
                f.Chiudi_com.PerformClick()
                Assert.False(f.SerialPort1.IsOpen)
                Assert.Equal("Port Closed", f.Lb_status.Text)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub TcpSocketOpensAndClosesOnTheModule()
        Using Modulo("DAT3016", "TCP")
            Dim f = Programma.Form1()
            Assert.True(tcpClient.Connected)
            Assert.Equal("Socket Open", f.Lb_status.Text)
            f.Chiudi_com.PerformClick()
            Assert.False(tcpClient.Client.Connected)
            Assert.Equal("Socket Closed", f.Lb_status.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ShortTimeOutAndBadIpAreRefused()
        Dim f = Programma.Form1()
        ' Form1 is a shared default instance that may still hold a link from an earlier test, so
        ' it is closed before the settings change.
        f.Chiudi_com.PerformClick()
        f.porta.SelectedItem = "COM1"
        ' 99 sits just under the 100 ms limit that the message names.
        f.time_com.Text = "99"
        Assert.Equal({"Error: time-out must be greater of 100 ms"}, Dialogs.Messages(Sub() f.Apri_porta.PerformClick()))
        Assert.False(f.SerialPort1.IsOpen)
        f.Chiudi_com.PerformClick()
        f.porta.SelectedItem = "TCP-IP"
        f.Txt_ip.Text = "127.0.0.300"
        Assert.Equal({"IP address not correct"}, Dialogs.Messages(Sub() f.Apri_porta.PerformClick()))
        ' A refused IP address is cleared from its box.
        Assert.Equal("", f.Txt_ip.Text)
        Assert.True(f.Apri_porta.Enabled)
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        f.txt_port.Text = CType(l.LocalEndpoint, Net.IPEndPoint).Port.ToString()
        l.Stop()
        f.Txt_ip.Text = "127.0.0.1"
        f.time_com.Text = "200"
        Assert.Equal({"Error: Socket is already opened; close it and retry"}, Dialogs.Messages(Sub() f.Apri_porta.PerformClick()))
        ' After the failed connect, the open button and the settings are usable again, and close
        ' stays disabled.
        Assert.Equal({True, True, True, False}, {f.Apri_porta.Enabled, f.porta.Enabled, f.time_com.Enabled, f.Chiudi_com.Enabled})
    End Sub
End Class
