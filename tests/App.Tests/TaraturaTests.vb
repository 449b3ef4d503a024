''' <summary>
''' The calibration form's instrument jobs, against the instrument stand-ins hosted in the test.
''' </summary>
Public Class TaraturaTests

    ''' <summary>
    ''' Returns the form's shared default instance, so each test sees whatever state an earlier test
    ''' left on it. Index 2 is the mode that shows ver_strum, as ChoosingAModeSwitchesIt checks.
    ''' </summary>
    Private Shared Function Taratura() As Taratura
        Dim f = Global.My.MyProject.Forms.Taratura
        f.Show()
        f.Sel_taratura.SelectedIndex = 2
        ' A port left open by an earlier test is on a link that test removed.
        For Each p In {f.Seriale_calibratore, f.Seriale_multimetro, f.Serialealimentatore}
            ' Closing here lets the job under test open the port again, this time on the link of
            ' the current test.
            If p.IsOpen Then p.Close()
        Next
        Return f
    End Function

    ''' <summary>Lets a stand-in take what was just sent, for up to two seconds.</summary>
    Private Shared Sub Attendi(ByVal condizione As Func(Of Boolean))
        ' Polls every 20 ms until the condition holds or two seconds pass. The caller asserts
        ' afterwards, so a timeout shows up as a failed assertion rather than a hang.
        Dim fine As Date = Now.AddSeconds(2)
        While Not condizione() And Now < fine
            delay(20)
        End While
    End Sub

    <Fact>
    Public Sub TaraturaOpensFromDeviceWithItsListsFilled()
        Dim f = Global.My.MyProject.Forms.Form1
        ' The port is closed before its name changes, because a SerialPort refuses a new PortName
        ' while it is open.
        If f.SerialPort1.IsOpen Then f.SerialPort1.Close()
        f.SerialPort1.PortName = "COM1"
        Dim d = Global.My.MyProject.Forms.Device
        d.Show()
        d.Enable_tar.PerformClick()
        Dim t = Global.My.MyProject.Forms.Taratura
        Assert.True(t.Visible)
        ' Of the 17 calibrator types, index 9 is TC K, the index that
        ' TestCalAndMisuraTempOnEachCalibrator picks for the Calys.
        Assert.Equal(17, t.sel_cal.Items.Count)
        Assert.Equal("TC K", t.sel_cal.Items(9))
        Assert.Equal(2, t.select_chan.Items.Count)
        Assert.Equal(3, t.Sel_taratura.Items.Count)
        Assert.Equal("CURR", t.tipo_out.Items(1))
        Assert.Equal("CURR", t.tipo_out_tarman.Items(1))
        Assert.NotEmpty(t.selezione_cliente.Items)
        Assert.Equal("COM5", t.cmb_com_mcal.Text)
        Assert.Equal("COM6", t.cmb_com_calys.Text)
        Assert.Equal({"COM3", "COM4", "COM7"}, {t.Seriale_multimetro.PortName, t.Serialealimentatore.PortName, t.Seriale_switch.PortName})
    End Sub

    <Fact>
    Public Sub ChoosingAModeSwitchesIt()
        Dim t = Taratura()
        ' Index 1 sets tara_auto, 0 sets tara_man and 2 shows ver_strum. Each choice clears the
        ' other two, which the And Not terms check.
        t.Sel_taratura.SelectedIndex = 1
        Assert.True(t.tara_auto And Not t.tara_man And Not t.ver_strum.Visible)
        t.Sel_taratura.SelectedIndex = 0
        Assert.True(t.tara_man And Not t.tara_auto And Not t.ver_strum.Visible)
        t.Sel_taratura.SelectedIndex = 2
        Assert.True(t.ver_strum.Visible And Not t.tara_man And Not t.tara_auto)
    End Sub

    ''' <summary>
    ''' Test_cal with the calibrator ticked, then Misura_temp: the calibrator stand-in must source
    ''' what was typed, and the form show the stand-in's reference junction temperature.
    ''' </summary>
    Private Shared Sub TestCalAndMisuraTemp(ByVal scelta As Windows.Forms.CheckBox, ByVal tipo As Integer, ByVal valore As String, ByVal sorgente As Calibratori.Sorgente, ByVal atteso() As String)
        Dim t = Taratura()
        ' Exactly one calibrator is ticked, the one passed in, so the same form serves both runs
        ' in turn.
        t.scelta_mcal200.Checked = scelta Is t.scelta_mcal200
        t.scelta_calys1200.Checked = scelta Is t.scelta_calys1200
        t.sel_cal.SelectedIndex = tipo
        t.misura_calibratore.Text = valore
        t.Button4.PerformClick()
        Attendi(Function() sorgente.valore.ToString() = valore)
        Assert.Equal(atteso, {sorgente.tipo, sorgente.unita, sorgente.valore.ToString()})
        t.Button5.PerformClick()
        Assert.Equal(Calibratori.temperatura_ambiente.ToString() & " °C", t.MisuraCJC_cal.Text)
    End Sub

    <Fact>
    Public Sub TestCalAndMisuraTempOnEachCalibrator()
        Using links As New StandIn({"COM5", "COM6"}), mcal As New Mcal200("COM5.dev"), calys As New Calys("COM6.dev")
            ' With type index 0 and -1.5 the mcal must source VOLT in mV. With index 9 (TC K) and
            ' 250 the Calys must source TC:K in CEL.
            TestCalAndMisuraTemp(Taratura().scelta_mcal200, 0, "-1.5", Calibratori.mcal, {"VOLT", "mV", "-1.5"})
            TestCalAndMisuraTemp(Taratura().scelta_calys1200, 9, "250", Calibratori.calys, {"TC:K", "CEL", "250"})
        End Using
    End Sub

    <Fact>
    Public Sub TestSwitchClosesAndOpensEveryChannel()
        Using links As New StandIn({"COM7"}), unita As New UnitaSwitch("COM7.dev")
            Dim t = Taratura()
            t.select_chan.SelectedIndex = 1
            ' select_chan index 1 closes every channel, which the switch unit counts as 40. Index
            ' 0 opens them all again, leaving none closed.
            t.Button2.PerformClick()
            Attendi(Function() unita.chiusi.Count = 40)
            Assert.Equal(40, unita.chiusi.Count)
            t.select_chan.SelectedIndex = 0
            t.Button2.PerformClick()
            Attendi(Function() unita.chiusi.Count = 0)
            Assert.Empty(unita.chiusi)
        End Using
    End Sub

    <Fact>
    Public Sub TestAlimAndTheMultimeterReadTheSupply()
        Using links As New StandIn({"COM3", "COM4"}), alim As New Alimentatore("COM4.dev"), mult As New Multimetro("COM3.dev")
            Dim t = Taratura()
            t.v_alim.Text = "24"
            t.Button6.PerformClick()
            Assert.Equal((Alimentatore.potenza / 24 * 1000).ToString(), t.misura_val_alim.Text)
            t.tipo_out.SelectedIndex = 0
            ' tipo_out index 0 has the multimeter read the supply voltage, which comes back as 24.
            ' Index 1, CURR, reads the current.
            t.Button1.PerformClick()
            Assert.Equal("24", t.TextBox1.Text)
            ' Start_multimetro reads until it is clicked again.
            t.tipo_out.SelectedIndex = 1
            t.TextBox1.Text = ""
            ' Button3 blocks while it reads. Only a UI timer, firing from the message loop that
            ' the reads keep pumping, can click it again after 1.5 s and end the run.
            Dim ferma As New System.Windows.Forms.Timer With {.Interval = 1500}
            AddHandler ferma.Tick, Sub()
                                       ferma.Stop()
                                       t.Button3.PerformClick()
                                   End Sub
            ferma.Start()
            t.Button3.PerformClick()
            Assert.False(t.avvia_mult)
            ' The current is potenza / 24 rounded to three decimals, unlike TestAlim's reading,
            ' which is scaled by 1000.
            Assert.Equal(Math.Round(Alimentatore.potenza / 24, 3).ToString(), t.TextBox1.Text)
        End Using
    End Sub
End Class
