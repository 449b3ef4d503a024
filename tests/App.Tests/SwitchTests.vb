''' <summary>
''' The dip-switch wizard (Wizard > Dip-switch, once a model is chosen) draws the switches for an
''' address, a baud rate, a mode and a parity, and refuses an address outside 1..247, however large.
''' </summary>
Public Class SwitchTests
    <Fact>
    Public Sub DrawsTheSwitchesForTheChosenSettings()
        Dim f = Programma.Form1()
        f.DAT3016ToolStripMenuItem.PerformClick()
        Assert.True(f.WizardToolStripMenuItem.Visible)
        f.DipswitchToolStripMenuItem.PerformClick()
        Dim w = Global.My.MyProject.Forms.switch
        ' ON when the H button of the switch shows, OFF when its L button does.
        Dim acceso = Function(nome As String) As String
                         Dim h = w.Controls.Find(nome & "H", True)(0).Visible
                         Dim l = w.Controls.Find(nome & "L", True)(0).Visible
                         Return If(h And Not l, "1", If(l And Not h, "0", "?"))
                     End Function

        w.ind_switch.Text = "200"
        w.switch_mode.SelectedIndex = 1
        w.switch_baud.SelectedItem = "19200"
        w.switch_par.SelectedIndex = 2
        w.Set_dip.PerformClick()
        ' Address 200 = 11001000, switch 1 the lowest bit; RTU, Even, baud index 3 + 1 = 100.
        Assert.Equal("00010011", String.Concat(Enumerable.Range(1, 8).Select(Function(n) acceso("B1_" & n))))
        Assert.Equal("10100100", String.Concat(Enumerable.Range(1, 8).Select(Function(n) acceso("B" & n))))

        For Each indirizzo In {"248", "40000"}
            w.ind_switch.Text = indirizzo
            Assert.Equal({"Error: address must be from 1 up to 247"}, Dialogs.Messages(Sub() w.Set_dip.PerformClick()))
            Assert.Equal("1", w.ind_switch.Text)
        Next
        w.Close()
    End Sub
End Class
