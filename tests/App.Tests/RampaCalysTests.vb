''' <summary>
''' Taratura's "Set Test Rampa" window against the Calys stand-in hosted in the test.
''' </summary>
Public Class RampaCalysTests

    Private Shared Function Rampa() As Form_rampa_calys1200
        Dim t = Global.My.MyProject.Forms.Taratura
        t.Show()
        t.set_rampa.PerformClick()
        Dim r = Global.My.MyProject.Forms.Form_rampa_calys1200
        ' The cyclic ramp leaves the port open, on a link that its test removed.
        If r.Seriale_calibratore1.IsOpen Then r.Seriale_calibratore1.Close()
        r.Combo_sens.SelectedIndex = 0
        r.Cb_canale.SelectedIndex = 0
        r.Txt_inizio.Text = "0"
        r.txt_fine.Text = "10"
        Return r
    End Function

    ''' <summary>
    ''' A single ramp to 10,5 mV (a comma as in the form's default), stopped and continued; a
    ''' resistance ramp to 300 Ohm asks for the 400 Ohm range.
    ''' </summary>
    <Fact>
    Public Sub SingleRampStopsAndContinues()
        Using links As New StandIn({"COM6"}), calys As New Calys("COM6.dev")
            Dim r = Rampa()
            r.txt_fine.Text = "10,5"
            r.Txt_durata.Text = "4"
            r.Button1.PerformClick()
            delay(1000)
            r.Button2.PerformClick()
            Dim fermo As Double = Calibratori.calys.valore
            Assert.InRange(fermo, 0.5, 9.5)
            delay(500)
            Assert.Equal(fermo, Calibratori.calys.valore)
            r.Button3.PerformClick()
            delay(4000)
            Assert.Equal({"VOLT", "mV", "10.5"}, {Calibratori.calys.tipo, Calibratori.calys.unita, Calibratori.calys.valore.ToString()})
            r.Combo_sens.SelectedIndex = 3
            r.txt_fine.Text = "300"
            r.Button1.PerformClick()
            Assert.Equal({"RES", "400OHM"}, {Calibratori.calys.tipo, Calibratori.calys.portata})
        End Using
    End Sub

    <Fact>
    Public Sub CyclicRampGoesUpAndBack()
        Using links As New StandIn({"COM6"}), calys As New Calys("COM6.dev")
            Dim r = Rampa()
            r.Txt_durata.Text = "1"
            r.numero_cicli.Text = "1"
            r.Button5.PerformClick()
            Dim massimo As Double = 0
            Dim fine As Date = Now.AddSeconds(3)
            While Now < fine
                massimo = Math.Max(massimo, Calibratori.calys.valore)
                delay(20)
            End While
            Assert.InRange(massimo, 9, 10)
            Assert.Equal(0, Calibratori.calys.valore)
        End Using
    End Sub

    ''' <summary>
    ''' The ramp window over the module stand-in fed by the Calys stand-in (one process, COM6):
    ''' channel 0 set to ±50 mV on the Device form, ramps of 0 to 1 mV and a tolerance of 2 mV. A
    ''' channel that follows the Calys stays within it; one that did not would read its 2.50 mV.
    ''' The checks read the channel with Taratura's Leggi; the first reading is compared with none,
    ''' whatever the box held before.
    ''' </summary>
    Private Shared Function RampaSulModulo() As Form_rampa_calys1200
        TaraturaModuloTests.Taratura().Button7.PerformClick()
        Dim d = Global.My.MyProject.Forms.Device
        d.Cmb_inputtype0.SelectedIndex = 0
        d.wrt_input.PerformClick()
        Dim r = Rampa()
        r.txt_fine.Text = "1"
        r.txt_toll.Text = "2"
        Return r
    End Function

    <Fact>
    Public Sub SingleRampCheckPassesWhileTheChannelFollowsTheCalys()
        Using Programma.Modulo("DAT3016", "RTU", "calys=COM6")
            Dim r = RampaSulModulo()
            r.Txt_misura.Text = "5"
            r.Txt_durata.Text = "2"
            r.Btcontrollo_misura.PerformClick()
            Assert.Equal(Drawing.Color.LawnGreen, r.Txt_misura.BackColor)
            Assert.InRange(Val(r.Txt_misura.Text), 0.5, 1.1)
        End Using
    End Sub

    <Fact>
    Public Sub CyclicRampCheckPassesWhileTheChannelFollowsTheCalys()
        Using Programma.Modulo("DAT3016", "RTU", "calys=COM6")
            Dim r = RampaSulModulo()
            r.Txt_misura.Text = "2.5" & vbCrLf & "2.5" & vbCrLf
            r.Txt_durata.Text = "1"
            r.numero_cicli.Text = "1"
            r.Button4.PerformClick()
            Assert.Equal(Drawing.Color.LawnGreen, r.Txt_misura.BackColor)
            Assert.InRange(Val(r.Txt_misura.Text), 0, 1.1)
        End Using
    End Sub

    ''' <summary>
    ''' The generator sets the start and then the end value; the channel reads each (1.03 mV for
    ''' 1 mV: the channel is not calibrated).
    ''' </summary>
    <Fact>
    Public Sub ValueGeneratorSetsTheCalysAndComparesTheChannel()
        Using Programma.Modulo("DAT3016", "RTU", "calys=COM6")
            Dim r = RampaSulModulo()
            r.Chk_random.Checked = False
            r.Txt_ripetizione.Text = "0"
            r.txt_n_misure.Text = "1"
            r.Button6.PerformClick()
            Assert.Equal({"0", "1"}, r.Txt_val_generato.Lines.Take(2).Select(Function(l) l.Trim()))
            Assert.Equal(1.03, Val(r.Txt_misura.Lines(r.Txt_misura.Lines.Length - 2)))
            Assert.Equal(Drawing.Color.LawnGreen, r.Txt_misura.BackColor)
        End Using
    End Sub
End Class
