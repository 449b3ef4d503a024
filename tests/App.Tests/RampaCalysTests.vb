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
        r.Combo_sens.SelectedIndex = 0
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
End Class
