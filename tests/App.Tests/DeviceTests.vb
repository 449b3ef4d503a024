''' <summary>
''' The Device form against the stand-in module, run as a user runs it: the model chosen on Form1's
''' Model menu, a poll shows what the module holds, each write button sends its request and the
''' poll that follows it shows the module's new state; values out of range are refused with their
''' message. A write is checked on a Device form opened anew for the model and polled once, so
''' what it shows comes from the module and not from what the test typed.
''' </summary>
Public Class DeviceTests
    ''' <summary>Chooses the model on Form1's Model menu and returns the Device form it opens.</summary>
    Friend Shared Function Scegli(ByVal modello As String) As Device
        Dim voce = GetType(Form1).GetProperty(modello.Replace("-", "") & "ToolStripMenuItem", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        CType(voce.GetValue(Programma.Form1()), Windows.Forms.ToolStripMenuItem).PerformClick()
        Return Global.My.MyProject.Forms.Device
    End Function

    ''' <summary>Opens the model's Device form anew and polls the module once.</summary>
    Private Shared Function Rileggi(ByVal modello As String) As Device
        Dim d = Scegli(modello)
        d.button_single_poll.PerformClick()
        Return d
    End Function

    ''' <summary>A click on a check box (which has no PerformClick): it toggles and raises Click.</summary>
    Private Shared Sub Clic(ByVal c As Windows.Forms.CheckBox)
        GetType(Windows.Forms.CheckBox).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Private Shared Function Acceso(ByVal c As Windows.Forms.Control) As Boolean
        Assert.Contains(c.BackColor, {Color.Red, Color.Gray})
        Return c.BackColor = Color.Red
    End Function

    <Fact>
    Public Sub SinglePollShowsAnEightChannelInputModule()
        Using Modulo("DAT10018", "RTU")
            Dim d = Rileggi("DAT10018")
            Assert.Equal({"D102", "0018", "1", "5", "20"}, {d.fw_ver_dev.Text, d.name_dev.Text, d.addr_device.Text, d.delay_dev.Text, d.wdt_timer_dev.Text})
            Assert.Equal({"9600", "RTU", "None 1 stop bit"}, {d.baud_rate_dev.Text, d.modality_dev.Text, d.Parity_dev.Text})
            ' Types from &HA (channels 0-3) and &HB (4-7), values in tenths for a thermocouple.
            Assert.Equal({"TC J", "TC J"}, {d.Cmb_inputtype0.Text, d.Cmb_inputtype7.Text})
            Assert.Equal({"25.0", "32.0", "25.0"}, {d.Misura_0.Text, d.Misura_7.Text, d.val_cjc.Text})
            Assert.False(Acceso(d.WDT_EN_p))
        End Using
    End Sub

    <Fact>
    Public Sub ContinuousPollRepeatsUntilStop()
        Using Modulo("DAT10188", "ASCII")
            Dim d = Scegli("DAT10188")
            Dim didascalie As New List(Of String)
            Dim orologio As New Windows.Forms.Timer With {.Interval = 700}
            AddHandler orologio.Tick,
                Sub()
                    ' First tick: the loop runs; the form is emptied so that only a later poll
                    ' fills it again. Second tick: Stop, as the user clicks it (if the button
                    ' offers no Stop, the loop is ended here and the test fails below).
                    didascalie.Add(d.Button_continuos.Text)
                    If didascalie.Count = 1 Then
                        d.name_dev.Text = ""
                    ElseIf d.Button_continuos.Text = "Stop" Then
                        d.Button_continuos.PerformClick()
                    Else
                        stop_misura = True
                    End If
                End Sub
            orologio.Start()
            d.Button_continuos.PerformClick()
            orologio.Stop()
            Assert.Equal({"Stop", "Stop"}, didascalie)
            Assert.Equal("Continuous Read", d.Button_continuos.Text)
            Assert.True(d.button_single_poll.Enabled)
            Assert.Equal({"0188", "20"}, {d.name_dev.Text, d.wdt_timer_dev.Text})
            ' Inputs 0 and 2 on (&H16).
            Assert.Equal({True, False, True}, {Acceso(d.Dig_In0), Acceso(d.Dig_In1), Acceso(d.Dig_In2)})
        End Using
    End Sub

    ''' <summary>
    ''' A continuous read that a bad address (in the DAT3011's extra read) or a port closed on Form1
    ''' ends says so, not at every pass, and gives back the caption, the single poll and Form1's
    ''' menus.
    ''' </summary>
    <Fact>
    Public Sub ContinuousReadEndedByABadAddressOrAClosedPortGivesTheFormBack()
        Using Modulo("DAT3011", "RTU")
            Dim d = Scegli("DAT3011")
            Dim f = Programma.Form1()
            ' Ends, three seconds on, a loop that the program would not end.
            Dim riserva As New Windows.Forms.Timer With {.Interval = 3000}
            AddHandler riserva.Tick, Sub() stop_misura = True
            Dim chiudi As New Windows.Forms.Timer With {.Interval = 700}
            AddHandler chiudi.Tick, Sub()
                                        chiudi.Stop()
                                        f.Chiudi_com.PerformClick()
                                    End Sub
            For Each prova In {("248", "Error: address must be from 1 up to 247"), ("1", "Port not open")}
                d.true_add.Text = prova.Item1
                If prova.Item1 = "1" Then chiudi.Start()
                riserva.Start()
                Dim messaggi = Dialogs.Messages(Sub() d.Button_continuos.PerformClick())
                riserva.Stop()
                ' A port closed amid an exchange is told by that exchange too.
                Assert.Equal({prova.Item2}, messaggi.Distinct())
                Assert.InRange(messaggi.Count, 1, 2)
                Assert.Equal({"Continuous Read", "True", "True"}, {d.Button_continuos.Text, d.button_single_poll.Enabled.ToString(), f.MenuStrip1.Enabled.ToString()})
            Next
        End Using
    End Sub

    <Fact>
    Public Sub SettingsAreWrittenAndOutOfRangeValuesRefused()
        Using Modulo("DAT3022", "TCP")
            Dim d = Rileggi("DAT3022")
            d.name_dev.Text = "AB12"
            d.wrt_name.PerformClick()
            d.Parity_dev.SelectedIndex = 2
            d.wrt_comm.PerformClick()
            d.delay_dev.Text = "7"
            d.wrt_del.PerformClick()
            d.wdt_timer_dev.Text = "30"
            d.wrt_wdt.PerformClick()
            d.delay_dev.Text = "0"
            d.wdt_timer_dev.Text = "256"
            d.addr_device.Text = "248"
            Assert.Equal({"Error: delay time must be from 1 up to 254 (1 to 254 milliseconds)",
                          "Error: watchdog timer must be from 1 up to 254 (0.5 to 127 seconds)",
                          "Error: address must be from 1 up to 247"},
                         Dialogs.Messages(Sub()
                                              d.wrt_del.PerformClick()
                                              d.wrt_wdt.PerformClick()
                                              d.wrt_add.PerformClick()
                                          End Sub))
            d = Rileggi("DAT3022")
            Assert.Equal({"AB12", "Even 1 stop bit", "7", "30"}, {d.name_dev.Text, d.Parity_dev.Text, d.delay_dev.Text, d.wdt_timer_dev.Text})
            ' A new address: the module answers there from then on.
            d.addr_device.Text = "9"
            d.wrt_add.PerformClick()
            d = Scegli("DAT3022")
            d.true_add.Text = "9"
            d.button_single_poll.PerformClick()
            Assert.Equal("9", d.addr_device.Text)
        End Using
    End Sub

    <Fact>
    Public Sub InputTypesAndCjcOffsetAreWrittenAndMixedLevelsRefused()
        Using Modulo("DAT10016", "RTU")
            Dim d = Rileggi("DAT10016")
            d.Cmb_inputtype0.SelectedIndex = 2
            d.Set_uguale.PerformClick()
            d.wrt_input.PerformClick()
            ' Hundredths are kept: 1.234 is written as 123.
            d.offset_cjc.Text = "1.234"
            d.wrt_offcjc.PerformClick()
            d.Cmb_inputtype1.SelectedIndex = 1
            Assert.Equal({"Error: the channels must be programmed as the same level:" & vbCrLf & "±50 mV or TC" & vbCrLf & " Or ±100 mV" & vbCrLf & "Or ±250 mV" & vbCrLf & "Correct the input types"},
                         Dialogs.Messages(Sub() d.wrt_input.PerformClick()))
            d = Rileggi("DAT10016")
            Assert.Equal({"±100 mV", "±100 mV", "1.23"}, {d.Cmb_inputtype1.Text, d.Cmb_inputtype3.Text, d.offset_cjc.Text})
            ' The value the module reports (250) is now hundredths of mV.
            Assert.Equal("2.50", d.Misura_0.Text)
            ' No choice on channel 0: the others are left with none either.
            d.Cmb_inputtype0.SelectedIndex = -1
            d.Set_uguale.PerformClick()
            Assert.Equal(-1, d.Cmb_inputtype7.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub OneTypeForAllChannelsAndChannelEnable()
        Using Modulo("DAT3016", "ASCII")
            Dim d = Rileggi("DAT3016")
            Assert.Equal({"TC J", "0F"}, {d.Cmb_inputtype0.Text, d.ch_en.Text})
            d.Cmb_inputtype0.SelectedIndex = 5
            d.wrt_input.PerformClick()
            d.ch_en.Text = "05"
            d.wrt_ch_en.PerformClick()
            d = Rileggi("DAT3016")
            Assert.Equal({"TC K", "TC K", "05"}, {d.Cmb_inputtype0.Text, d.Cmb_inputtype3.Text, d.ch_en.Text})
        End Using
    End Sub

    <Fact>
    Public Sub ResistanceInputTypesFollowTheirLevelRule()
        Using Modulo("DAT3019", "TCP")
            Dim d = Rileggi("DAT3019")
            Assert.Equal({"Pt100", "25.0"}, {d.Cmb_inputtype7.Text, d.Misura_0.Text})
            d.Cmb_inputtype0.SelectedIndex = 5
            d.Set_uguale.PerformClick()
            d.wrt_input.PerformClick()
            d.Cmb_inputtype7.SelectedIndex = 1
            Assert.Equal({"Error: the channels must be programmed as the same level:" & vbCrLf & "ResL or Pt100 or Ni100" & vbCrLf & " Or ResH or Pt1000 or Ni1000" & vbCrLf & "Correct the input types"},
                         Dialogs.Messages(Sub() d.wrt_input.PerformClick()))
            d = Rileggi("DAT3019")
            Assert.Equal({"Pt1000", "Pt1000"}, {d.Cmb_inputtype0.Text, d.Cmb_inputtype7.Text})
        End Using
    End Sub

    <Fact>
    Public Sub DigitalOutputsOfBothBanksPatternsAndFlags()
        Using Modulo("DAT3116", "RTU")
            Dim d = Rileggi("DAT3116")
            d.B_dig_out0.PerformClick()
            d.B_dig_out9.PerformClick()
            d.B_dig_out12.PerformClick()
            d.B_dig_out12.PerformClick()
            d.pup_value.Text = "A5"
            d.pup_value_B.Text = "3C"
            d.wrt_pup.PerformClick()
            d.safe_value.Text = "5A"
            d.safe_value_B.Text = "C3"
            d.safe_B.PerformClick()
            d.PUP_EV_p.PerformClick()
            d.WDT_EN_p.PerformClick()
            d = Rileggi("DAT3116")
            Assert.Equal({True, False, True, False}, {Acceso(d.B_dig_out0), Acceso(d.B_dig_out1), Acceso(d.B_dig_out9), Acceso(d.B_dig_out12)})
            Assert.Equal({"A5", "3C", "5A", "C3"}, {d.pup_value.Text, d.pup_value_B.Text, d.safe_value.Text, d.safe_value_B.Text})
            Assert.Equal({True, False, True}, {Acceso(d.PUP_EV_p), Acceso(d.WDT_EV_p), Acceso(d.WDT_EN_p)})
        End Using
    End Sub

    <Fact>
    Public Sub CountersTheirFlagsAndLatchClears()
        Using Modulo("DAT3148", "TCP")
            Dim d = Rileggi("DAT3148")
            Assert.Equal({"10", "80"}, {d.counter0.Text, d.counter7.Text})
            Clic(d.Enc2)
            Clic(d.A_res_c1)
            d.Reset_counter.PerformClick()
            d.Pulisci_risel.PerformClick()
            d.Pulisci_fall_l.PerformClick()
            d.WDT_EV_p.PerformClick()
            d = Rileggi("DAT3148")
            Assert.Equal({"0", "0"}, {d.counter0.Text, d.counter7.Text})
            Assert.Equal({False, True, False, True}, {d.Enc1.Checked, d.Enc2.Checked, d.A_res_c0.Checked, d.A_res_c1.Checked})
            Assert.Equal({True, False, True, False, False}, {Acceso(d.Dig_In0), Acceso(d.Dig_In1), Acceso(d.Dig_In2), Acceso(d.Dig_InRL0), Acceso(d.Dig_InFL0)})
            Assert.True(Acceso(d.WDT_EV_p))
        End Using
    End Sub

    <Fact>
    Public Sub AnalogOutputsAndSyncValuesInTheModulesChannelOrder()
        Using Modulo("DAT3028", "ASCII")
            Dim d = Rileggi("DAT3028")
            ' Registers &HE-&H15 hold channels 0, 2, 4, 6, 1, 3, 5, 7.
            Assert.Equal({"4.000", "8.000", "5.000"}, {d.Misura_0.Text, d.Misura_1.Text, d.Misura_2.Text})
            d.Misura_1.Text = "12.5"
            d.wrt_out1.PerformClick()
            For Each s In {d.Sync_0, d.Sync_1, d.Sync_2, d.Sync_3, d.Sync_4, d.Sync_5, d.Sync_6, d.Sync_7}
                s.Text = "1"
            Next
            d.Sync_1.Text = "2.25"
            d.sync_B.PerformClick()
            d.Misura_0.Text = "25"
            Assert.Equal({"Error channel0 : the value must be included  between 0 and 20000"}, Dialogs.Messages(Sub() d.wrt_out0.PerformClick()))
            d = Rileggi("DAT3028")
            Assert.Equal({"4.000", "12.500", "5.000"}, {d.Misura_0.Text, d.Misura_1.Text, d.Misura_2.Text})
            Assert.Equal({"1.000", "2.250", "1.000"}, {d.Sync_0.Text, d.Sync_1.Text, d.Sync_7.Text})
        End Using
    End Sub

    <Fact>
    Public Sub IsolatedOutputsPowerUpSafeAndStopBits()
        Using Modulo("DAT10024", "TCP")
            Dim d = Rileggi("DAT10024")
            Assert.Equal({"0-20 mA", "4.000", "4.000"}, {d.Cmb_inputtype0.Text, d.Misura_0.Text, d.Sync_0.Text})
            ' Output 0 to 0-10 V: its power-up and safe values then sit in the second bank.
            d.Cmb_inputtype0.SelectedIndex = 1
            d.wrt_input.PerformClick()
            d.Sync_0.Text = "5"
            d.pup_3024iso_0.PerformClick()
            d.Safe_0_3024iso.Text = "2.5"
            d.pup_safe_3024iso_0.PerformClick()
            d.Cmb_stop_bit.SelectedIndex = 1
            d.wrt_comm.PerformClick()
            d.Sync_1.Text = "25"
            Assert.Equal({"Error channel1 : the value must be included  between 0 and 20000"}, Dialogs.Messages(Sub() d.pup_3024iso_1.PerformClick()))
            d = Rileggi("DAT10024")
            Assert.Equal({"0-10 V", "5.000", "2.500", "4.000", "2"}, {d.Cmb_inputtype0.Text, d.Sync_0.Text, d.Safe_0_3024iso.Text, d.Sync_1.Text, d.Cmb_stop_bit.Text})
        End Using
    End Sub

    <Fact>
    Public Sub Dat3011CountersOutputsAndFlags()
        Using Modulo("DAT3011", "TCP")
            Dim d = Rileggi("DAT3011")
            ' The counter block at &H4B3: counters, frequencies, power-up values of the outputs.
            Assert.Equal({"1000", "3000", "50", "150"}, {d.counter0.Text, d.counter2.Text, d.freq0.Text, d.freq2.Text})
            Assert.Equal({"25.0", "4.000", "5.000", "4.000"}, {d.Misura_0.Text, d.Misura_4.Text, d.Misura_5.Text, d.Sync_4.Text})
            Assert.True(Acceso(d.Dig_In0))
            ' Code 4 on both channels; channel 1's list has no line for code 1.
            Assert.Equal({"TC J", "TC J"}, {d.Cmb_inputtype0.Text, d.Cmb_inputtype1.Text})
            d.Sync_4.Text = "6"
            d.wrt_pup_3011_0.PerformClick()
            d.txt_safe_3011_1.Text = "2"
            d.wrt_safe_3011_1.PerformClick()
            d.B_dig_out1.PerformClick()
            d.PUP_EV_p.PerformClick()
            d.out_alarm.PerformClick()
            d.delay_dev.Text = "9"
            d.wrt_del.PerformClick()
            d.Cmb_inputtype0.SelectedIndex = 3
            d.Cmb_inputtype1.SelectedIndex = 2
            d.wrt_input.PerformClick()
            d = Rileggi("DAT3011")
            Assert.Equal({"6.000", "2.000", "9", "9600"}, {d.Sync_4.Text, d.txt_safe_3011_1.Text, d.delay_dev.Text, d.baud_rate_dev.Text})
            Assert.Equal({False, True, True, False}, {Acceso(d.B_dig_out0), Acceso(d.B_dig_out1), Acceso(d.PUP_EV_p), Acceso(d.WDT_EN_p)})
            Assert.True(d.out_alarm.Checked)
            Assert.Equal({"±20 mA", "0.250", "±20 mA"}, {d.Cmb_inputtype0.Text, d.Misura_0.Text, d.Cmb_inputtype1.Text})
        End Using
    End Sub
End Class
