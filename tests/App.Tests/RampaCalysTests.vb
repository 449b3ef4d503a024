Imports Modbus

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

    <Fact>
    Public Sub SingleRampStopsAndContinues()
        Using links As New StandIn({"COM6"}), calys As New Calys("COM6.dev")
            Dim r = Rampa()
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
            Assert.Equal({"VOLT", "mV", "10"}, {Calibratori.calys.tipo, Calibratori.calys.unita, Calibratori.calys.valore.ToString()})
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
    ''' The checks read channel 0 of the module stand-in with Taratura's Leggi; that module does
    ''' not follow the calibrator, so its reading stays put.
    ''' </summary>
    <Fact>
    Public Sub SingleRampCheckPassesOnSteadyReadings()
        Using modulo As StandIn = Programma.Modulo("DAT3016", "RTU"), linea As New StandIn({"COM6"}), calys As New Calys("COM6.dev")
            TaraturaModuloTests.Taratura().Button7.PerformClick()
            Dim r = Rampa()
            r.Txt_misura.Text = Global.My.MyProject.Forms.Device.Misura_0.Text
            r.Txt_durata.Text = "2"
            r.Btcontrollo_misura.PerformClick()
            Assert.Equal(Drawing.Color.LawnGreen, r.Txt_misura.BackColor)
            Assert.InRange(Calibratori.calys.valore, 1, 10)
        End Using
    End Sub

    <Fact>
    Public Sub CyclicRampCheckFailsOnAReadingOffTheLastOne()
        Using modulo As StandIn = Programma.Modulo("DAT3016", "RTU"), linea As New StandIn({"COM6"}), calys As New Calys("COM6.dev")
            TaraturaModuloTests.Taratura()
            Dim r = Rampa()
            r.Txt_misura.Text = ""
            r.Txt_durata.Text = "1"
            r.numero_cicli.Text = "1"
            r.Button4.PerformClick()
            Assert.Equal(Drawing.Color.Red, r.Txt_misura.BackColor)
            Assert.Equal(Global.My.MyProject.Forms.Device.Misura_0.Text, r.Txt_misura.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ValueGeneratorSetsTheCalysAndComparesTheChannel()
        Using modulo As StandIn = Programma.Modulo("DAT3016", "RTU"), linea As New StandIn({"COM6"}), calys As New Calys("COM6.dev")
            TaraturaModuloTests.Taratura()
            Dim r = Rampa()
            r.Chk_random.Checked = False
            r.Txt_ripetizione.Text = "0"
            r.txt_n_misure.Text = "1"
            r.Button6.PerformClick()
            Assert.Equal({"VOLT", "mV", "0"}, {Calibratori.calys.tipo, Calibratori.calys.unita, Calibratori.calys.valore.ToString()})
            Assert.Equal("0", r.Txt_val_generato.Text.Trim())
            Assert.Equal(Val(Global.My.MyProject.Forms.Device.Misura_0.Text), Val(r.Txt_misura.Lines(0)))
            Assert.Equal(Drawing.Color.Red, r.Txt_misura.BackColor)
        End Using
    End Sub
End Class
