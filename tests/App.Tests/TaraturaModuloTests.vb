''' <summary>
''' Taratura's jobs that talk to the module, against the module stand-in (a DAT3016) on COM1.
''' </summary>
Public Class TaraturaModuloTests

    ''' <summary>
    ''' Chooses a DAT3016 on Form1, whose link to the module Programma.Modulo has opened, and opens
    ''' Taratura with the Device form's Taratura button.
    ''' </summary>
    Friend Shared Function Taratura() As Taratura
        Programma.Form1().ricarica_form(4)
        Global.My.MyProject.Forms.Device.Enable_tar.PerformClick()
        Return Global.My.MyProject.Forms.Taratura
    End Function

    <Fact>
    Public Sub ZeroSpanAndCopiaSendTheirCommandsAndLeggiPolls()
        Using modulo As StandIn = Programma.Modulo("DAT3016", "RTU")
            Dim t = Taratura()
            Dim d = Global.My.MyProject.Forms.Device
            t.Chk_tar_vers_prog.Checked = True
            t.Chk_tar_vers_sing_ch.Checked = False
            ' The module echoes the write of its command register 0.
            For Each prova In {(t.Zero0, 21), (t.Span3, 34), (t.Copia_valori_taratura, 40)}
                Assert.Empty(Dialogs.Messages(Sub() prova.Item1.PerformClick()))
                Assert.True(t.compara_domanda_risposta())
                Assert.Equal(prova.Item2.ToString(), dati_ricevuti(5))
            Next
            ' Leggi shows what the Device form's own read shows.
            d.button_single_poll.PerformClick()
            Dim letto As String = d.Misura_0.Text
            d.Misura_0.Text = ""
            t.Button7.PerformClick()
            Assert.NotEmpty(letto)
            Assert.Equal(letto, d.Misura_0.Text)
        End Using
    End Sub

    ''' <summary>
    ''' The final programming of an old module over TCP, once written to from the Device form and
    ''' then gone: the failed connection is shown, and no poll follows to report a closed socket.
    ''' </summary>
    <Fact>
    Public Sub RipristinoOverTcpShowsAFailedConnection()
        Dim modulo As StandIn = Programma.Modulo("DAT3016", "TCP")
        Dim t = Taratura()
        Dim d = Global.My.MyProject.Forms.Device
        d.button_single_poll.PerformClick()
        d.wrt_del.PerformClick()
        modulo.Dispose()
        Dim messaggi = Dialogs.Messages(Sub() t.ripristina_prog_old_devices("DAT3016"))
        Assert.Single(messaggi)
        Assert.NotEqual("Socket not open", messaggi(0))
    End Sub

    <Fact>
    Public Sub SetStringaAndSetNomePezzoNameTheModule()
        Using modulo As StandIn = Programma.Modulo("DAT3016", "RTU")
            Dim t = Taratura()
            Dim d = Global.My.MyProject.Forms.Device
            ' Until a poll has read the module's address, the Device form writes to unit 0.
            t.Button7.PerformClick()
            For Each prova In {(t.set_stringa_prog, "<:-)"), (t.set_nome_pezzo_3000, "3016")}
                prova.Item1.PerformClick()
                d.name_dev.Text = ""
                t.Button7.PerformClick()
                Assert.Equal(prova.Item2, d.name_dev.Text)
            Next
        End Using
    End Sub
End Class
