''' <summary>
''' Taratura's automatic calibration (Start, Riprendi) against the module stand-in and the
''' instrument stand-ins in one process: the module's inputs read the calibrator, its Zero and Span
''' commands take the calibrator's value, and the multimeter reads its outputs.
''' </summary>
Public Class TaraturaAutomaticaTests

    ''' <summary>
    ''' Chooses the model on Form1, opens a new Taratura window with the Device form's Taratura
    ''' button and sets it up as a user does: automatic calibration, the calibrator ticked, the
    ''' tolerance, a settle time of 0 s, the consumption check off (no supply on this bench).
    ''' </summary>
    Private Shared Function Taratura(ByVal modello As String, ByVal calibratore As String, ByVal limite As String) As Taratura
        ' A window that an earlier test opened is closed, as the user closes it.
        Global.My.MyProject.Forms.Taratura = Nothing
        DeviceTests.Scegli(modello).Enable_tar.PerformClick()
        Dim t = Global.My.MyProject.Forms.Taratura
        t.Sel_taratura.SelectedIndex = 1
        t.scelta_mcal200.Checked = calibratore = "mcal"
        t.scelta_calys1200.Checked = calibratore = "calys"
        t.Txt_lim_err.Text = limite
        t.Txt_tempo.Text = "0"
        t.chk_contr_consumi.Checked = False
        Return t
    End Function

    ''' <summary>The colours of a result box (lo, int or hi) of channels 0 to canali - 1.</summary>
    Private Shared Function Esiti(ByVal t As Taratura, ByVal livello As String, ByVal canali As Integer) As Color()
        Return Enumerable.Range(0, canali).Select(Function(c) t.Controls.Find("ch_" & livello & c, True)(0).BackColor).ToArray()
    End Function

    ''' <summary>Unticks the channels from da to 7.</summary>
    Private Shared Sub Togli_canali(ByVal t As Taratura, ByVal da As Integer)
        For canale As Integer = da To 7
            CType(t.Controls.Find("Check_canale_" & canale, True)(0), Windows.Forms.CheckBox).Checked = False
        Next
    End Sub

    ''' <summary>Clicks Start or Riprendi: the run asks the user nothing and reports no error.</summary>
    Private Shared Sub Avvia(ByVal pulsante As Windows.Forms.Button)
        Assert.Empty(Dialogs.Messages(Sub() pulsante.PerformClick()))
    End Sub

    Private Shared ReadOnly Verde As Color = Color.LawnGreen
    Private Shared ReadOnly Rosso As Color = Color.Red

    ''' <summary>
    ''' Three levels, the cold junction, the consumption and the final programming: every box green, each step in the
    ''' log, the module's types back as they were.
    ''' </summary>
    <Fact>
    Public Sub StartCalibratesEveryChannelOfAFourChannelModuleWithTheMcal200()
        Using Programma.Modulo("DAT10016", "RTU", "mcal=COM5", "alim=COM4")
            Dim t = Taratura("DAT10016", "mcal", "5")
            t.chk_contr_consumi.Checked = True
            t.Chk_copia_taratura.Checked = True
            Avvia(t.avvia_taratura)
            For Each livello In {"lo", "int", "hi"}
                Assert.Equal({Verde, Verde, Verde, Verde}, Esiti(t, livello, 4))
            Next
            Assert.Equal({Verde, Verde, Verde, Verde, Verde}, {t.Check_canale_0.BackColor, t.Check_canale_3.BackColor, t.cont_min_2.BackColor, t.cont_mez_2.BackColor, t.Check_cjc.BackColor})
            Assert.Equal({Verde, Verde}, {t.chk_contr_consumi.BackColor, t.Txt_cons_24.BackColor})
            Assert.Equal({"0", "25000", "12503"}, {t.cont_min_2.Text, t.cont_max_2.Text, t.cont_mez_2.Text})
            For Each passo In {"Livello low: ingressi ±50 mV", "Livello high: valori di taratura copiati", "Calibratore a 250 mV", "Canale 3: Span, riferimento 25000", "Valore misurato: 12504 corretto",
                               "Giunto freddo: ambiente 23.5, CJC 23.5", "Consumo a 24 V: 25 mA corretto", "Programmazione finale: TC J", "Fine taratura"}
                Assert.Contains(passo, t.Tara_log.Text)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' An eight-channel module (one level) with the Calys: a tolerance tighter than the module's
    ''' error at half scale (channel n is n + 1 units off) turns channels 4-7 red; Riprendi with a
    ''' wider tolerance redoes those four only.
    ''' </summary>
    <Fact>
    Public Sub TooTightAToleranceTurnsChannelsRedAndRiprendiRedoesThem()
        Using Programma.Modulo("DAT10017-V", "RTU", "calys=COM6")
            Dim t = Taratura("DAT10017-V", "calys", "4")
            Avvia(t.avvia_taratura)
            Assert.Equal({Verde, Verde, Verde, Verde, Rosso, Rosso, Rosso, Rosso}, Esiti(t, "lo", 8))
            Assert.Equal({Verde, Rosso}, {t.cont_mez_3.BackColor, t.cont_mez_4.BackColor})
            t.Txt_lim_err.Text = "10"
            Avvia(t.b_riprendi)
            Assert.Equal({Verde, Verde, Verde, Verde, Verde, Verde, Verde, Verde}, Esiti(t, "lo", 8))
            Dim ripresa As String = t.Tara_log.Text.Substring(t.Tara_log.Text.IndexOf("Ripresa"))
            Assert.Equal({False, False, True, True}, {ripresa.Contains("Canale 0"), ripresa.Contains("Canale 3"), ripresa.Contains("Canale 4: Zero"), ripresa.Contains("Canale 7: verifica")})
        End Using
    End Sub

    ''' <summary>
    ''' With no channel ticked no level is calibrated, so "Copia valori taratura" copies nothing.
    ''' </summary>
    <Fact>
    Public Sub NoChannelTickedCopiesNoCalibrationValues()
        Using Programma.Modulo("DAT10017-V", "RTU", "calys=COM6")
            Dim t = Taratura("DAT10017-V", "calys", "4")
            Togli_canali(t, 0)
            t.Chk_copia_taratura.Checked = True
            Avvia(t.avvia_taratura)
            Assert.Contains("Fine taratura", t.Tara_log.Text)
            Assert.False(t.copia_valori)
            Assert.DoesNotContain("copiati", t.Tara_log.Text)
        End Using
    End Sub

    ''' <summary>
    ''' DAT3019 (channels 0 and 1) against the Calys's default readings: the module reads 2000.0 Ohm
    ''' where the defaults are 2001.2 and 2001.8, so a tolerance of 1.5 Ohm passes channel 0 and
    ''' fails channel 1 at the high level.
    ''' </summary>
    <Fact>
    Public Sub Dat3019IsCheckedAgainstItsDefaultReferences()
        Using Programma.Modulo("DAT3019", "RTU", "calys=COM6")
            Dim t = Taratura("DAT3019", "calys", "15")
            Togli_canali(t, 2)
            Avvia(t.avvia_taratura)
            Assert.Equal({Verde, Verde, Verde, Rosso}, Esiti(t, "lo", 2).Concat(Esiti(t, "int", 2)))
            Assert.Equal({"20000", "20000"}, {t.cont_max_0.Text, t.cont_max_1.Text})
            Assert.Contains("Canale 1: Span, riferimento 20018", t.Tara_log.Text)
        End Using
    End Sub

    ''' <summary>
    ''' DAT10024's 0-20 mA outputs: each output's span correction from the multimeter (output n is
    ''' 0.2 % times n + 1 high: -40 thousandths of mA on output 0), then its checks at 0, 10 and
    ''' 20 mA in the three levels' boxes.
    ''' </summary>
    <Fact>
    Public Sub Dat10024OutputsAreCalibratedWithTheMultimeter()
        Using Programma.Modulo("DAT10024", "RTU", "mult=COM3")
            Dim t = Taratura("DAT10024", "mcal", "5")
            t.tipo_out_tarman.SelectedIndex = 1
            Avvia(t.avvia_taratura)
            For Each livello In {"lo", "int", "hi"}
                Assert.Equal({Verde, Verde, Verde, Verde}, Esiti(t, livello, 4))
            Next
            Assert.Equal({"0", "-40", "-159", "20.000"}, {t.val_tz_0.Text, t.val_ts_0.Text, t.val_ts_3.Text, t.cont_max_0.Text})
        End Using
    End Sub
    ''' <summary>
    ''' A zero reading above 32767 is negative: 65531 is -5 (two's complement), off a reference of
    ''' 0 by more than a tolerance of 4; but not on a DAT10024, whose readings are thousandths.
    ''' </summary>
    <Fact>
    Public Sub ANegativeZeroReadingIsItsTwosComplement()
        Dim t = Taratura("DAT10016", "mcal", "4")
        Assert.Equal(-5.0, CDbl(t.controllo_canale(65531, 0, 0, "zero", 4)))
        Assert.Equal({"-5", "Red"}, {t.cont_min_0.Text, t.cont_min_0.BackColor.Name})
        t = Taratura("DAT10024", "mcal", "4")
        Assert.Equal(0.0, CDbl(t.controllo_canale(40000, 40000, 0, "zero", 4)))
        Assert.Equal({"40.000", "LawnGreen"}, {t.cont_min_0.Text, t.cont_min_0.BackColor.Name})
    End Sub
End Class
