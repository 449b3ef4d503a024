Imports System.IO.Ports
Imports System.Drawing.Printing


Namespace Modbus
Partial Public Class Device
    Inherits System.Windows.Forms.Form

#Region "Sezione IO digitali"
    ''' <summary>
    ''' Compilazione pulsante
    ''' </summary>
    Private Sub wrt_offcjc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wrt_offcjc.Click
        ' Each handler only forwards a fixed integer, and that number alone tells prepara_pulsante
        ' which button was pressed. Each value must stay unique across all buttons, or two buttons
        ' would end up doing the same thing.
        prepara_pulsante(10)
    End Sub

    ''' <summary>
    ''' Code 11 follows wrt_offcjc's 10 directly, and the codes from 10 to 19 then run without a gap
    ''' through the handlers below, up to sync_B.
    ''' </summary>
    Private Sub wrt_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wrt_add.Click
        prepara_pulsante(11)
    End Sub

    ''' <summary>
    ''' This is the only code below 10. No button in this region uses codes 2 to 9, so a new code
    ''' cannot be worked out by counting on from here.
    ''' </summary>
    Private Sub wrt_input_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wrt_input.Click
        ' Sender and e are ignored, so the same code reaches prepara_pulsante whether the click
        ' comes from the mouse, the keyboard or a call to PerformClick on the control.
        prepara_pulsante(1)
    End Sub

    Private Sub wrt_comm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wrt_comm.Click
        ' wrt_comm takes 12, the first code after wrt_add. Apart from wrt_input's 1, the codes in
        ' this region rise in the same order as the handlers appear.
        prepara_pulsante(12)
    End Sub

    Private Sub wrt_name_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wrt_name.Click
        prepara_pulsante(13)
    End Sub

    Private Sub wrt_wdt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wrt_wdt.Click
        ' The Handles clause binds this method to the control's Click event by name. If the
        ' control is renamed in the designer, the clause must be renamed too, or the button stops
        ' sending 14.
        prepara_pulsante(14)
    End Sub

    Private Sub wrt_del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wrt_del.Click
        ' wrt_del sends 15 and wrt_add sends 11. The two values are not derived from each other,
        ' so changing one never requires changing the other.
        prepara_pulsante(15)
    End Sub

    Private Sub PUP_EV_p_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PUP_EV_p.Click
        ' PUP_EV_p sends 16, far from wrt_pup's 28 further down. Similar names do not mean nearby
        ' codes.
        prepara_pulsante(16)
    End Sub

    Private Sub WDT_EV_p_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WDT_EV_p.Click
        prepara_pulsante(17)
    End Sub

    Private Sub WDT_EN_p_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WDT_EN_p.Click
        ' The three WDT-named buttons send 14 (wrt_wdt), 17 (WDT_EV_p) and 18 (WDT_EN_p). Their
        ' codes are not consecutive, so their order cannot be used to find one from another.
        prepara_pulsante(18)
    End Sub
    Private Sub sync_B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sync_B.Click
        ' sync_B's 19 closes the run that starts at 10. The other sync-named button, syncro, sends
        ' 32, so the two map to different actions.
        prepara_pulsante(19)
    End Sub

    ''' <summary>
    ''' Buttons for outputs 0 to 7 send 20 + n, so B_dig_out3 sends 23.
    ''' </summary>
    Private Sub B_dig_out0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_dig_out0.Click
        prepara_pulsante(20)
    End Sub

    Private Sub B_dig_out1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_dig_out1.Click
        prepara_pulsante(21)
    End Sub

    Private Sub B_dig_out2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_dig_out2.Click
        prepara_pulsante(22)
    End Sub

    Private Sub B_dig_out3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_dig_out3.Click
        prepara_pulsante(23)
    End Sub

    Private Sub B_dig_out4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_dig_out4.Click
        prepara_pulsante(24)
    End Sub

    Private Sub B_dig_out5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_dig_out5.Click
        prepara_pulsante(25)
    End Sub

    Private Sub B_dig_out6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_dig_out6.Click
        prepara_pulsante(26)
    End Sub

    Private Sub B_dig_out7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_dig_out7.Click
        ' B_dig_out7 sends 27, the end of its block. B_dig_out8 cannot send 28 under the same
        ' rule, because wrt_pup already holds that code.
        prepara_pulsante(27)
    End Sub

    Private Sub wrt_pup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wrt_pup.Click
        ' wrt_pup takes 28 and safe_B takes 29. Together they fill the two codes between the first
        ' output block, which ends at 27, and the Pulisci pair at 30.
        prepara_pulsante(28)
    End Sub

    Private Sub safe_B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles safe_B.Click
        prepara_pulsante(29)
    End Sub

    ''' <summary>
    ''' Pulisci_risel and Pulisci_fall_l take the adjacent codes 30 and 31.
    ''' </summary>
    Private Sub Pulisci_risel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pulisci_risel.Click
        prepara_pulsante(30)
    End Sub

    Private Sub Pulisci_fall_l_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pulisci_fall_l.Click
        prepara_pulsante(31)
    End Sub

    Private Sub syncro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles syncro.Click
        ' syncro's 32 sits between Pulisci_fall_l's 31 and Enc0's 33, so no code is free here.
        prepara_pulsante(32)
    End Sub

    ''' <summary>
    ''' Encoder buttons send 33 + n, so Enc5 sends 38.
    ''' </summary>
    Private Sub Enc0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Enc0.Click
        prepara_pulsante(33)
    End Sub

    Private Sub Enc1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Enc1.Click
        prepara_pulsante(34)
    End Sub

    Private Sub Enc2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Enc2.Click
        prepara_pulsante(35)
    End Sub

    Private Sub Enc3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Enc3.Click
        prepara_pulsante(36)
    End Sub

    Private Sub Enc4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Enc4.Click
        prepara_pulsante(37)
    End Sub

    Private Sub Enc5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Enc5.Click
        prepara_pulsante(38)
    End Sub

    Private Sub Enc6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Enc6.Click
        prepara_pulsante(39)
    End Sub

    Private Sub Enc7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Enc7.Click
        ' Enc7 sends 40 (33 + 7), the last encoder code.
        prepara_pulsante(40)
    End Sub

    Private Sub Reset_counter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Reset_counter.Click
        ' Reset_counter's 41 equals 33 + 8. An Enc8 button that followed the encoder rule would
        ' therefore collide with it, so a ninth encoder needs a code outside this range.
        prepara_pulsante(41)
    End Sub

    ''' <summary>
    ''' Counter buttons send 42 + n, so A_res_c4 sends 46. Reset_counter keeps its own code, 41,
    ''' just before this range.
    ''' </summary>
    Private Sub A_res_c0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A_res_c0.Click
        prepara_pulsante(42)
    End Sub

    Private Sub A_res_c1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A_res_c1.Click
        prepara_pulsante(43)
    End Sub

    Private Sub A_res_c2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A_res_c2.Click
        prepara_pulsante(44)
    End Sub

    Private Sub A_res_c3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A_res_c3.Click
        prepara_pulsante(45)
    End Sub

    Private Sub A_res_c4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles A_res_c4.Click
        prepara_pulsante(46)
    End Sub

    Private Sub wrt_ch_en_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wrt_ch_en.Click
        ' wrt_ch_en's 47 equals 42 + 5, directly after A_res_c4's 46. A sixth counter button
        ' following the 42 + n rule would clash with it.
        prepara_pulsante(47)
    End Sub

    ''' <summary>
    ''' Output write buttons send 48 + n, so wrt_out7 sends 55.
    ''' </summary>
    Private Sub wrt_out0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wrt_out0.Click
        prepara_pulsante(48)
    End Sub

    Private Sub wrt_out1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wrt_out1.Click
        prepara_pulsante(49)
    End Sub

    Private Sub wrt_out2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wrt_out2.Click
        prepara_pulsante(50)
    End Sub

    Private Sub wrt_out3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wrt_out3.Click
        prepara_pulsante(51)
    End Sub

    Private Sub wrt_out4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wrt_out4.Click
        prepara_pulsante(52)
    End Sub

    Private Sub wrt_out5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wrt_out5.Click
        prepara_pulsante(53)
    End Sub

    Private Sub wrt_out6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wrt_out6.Click
        prepara_pulsante(54)
    End Sub

    Private Sub wrt_out7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wrt_out7.Click
        prepara_pulsante(55)
    End Sub
    Private Sub out_alarm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles out_alarm.Click
        ' out_alarm's 56 equals 48 + 8, directly after wrt_out7's 55. A ninth output write button
        ' following the 48 + n rule would share its code.
        prepara_pulsante(56)
    End Sub
    ''' <summary>
    ''' The four pup_3024iso buttons send 57 + n, and the matching pup_safe_3024iso buttons send 61
    ''' + n. Channel 2 therefore sends 59, and its safe button sends 63.
    ''' </summary>
    Private Sub pup_3024iso_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pup_3024iso_0.Click
        prepara_pulsante(57)
    End Sub
    Private Sub pup_3024iso_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pup_3024iso_1.Click
        prepara_pulsante(58)
    End Sub

    Private Sub pup_3024iso_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pup_3024iso_2.Click
        prepara_pulsante(59)
    End Sub

    Private Sub pup_3024iso_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pup_3024iso_3.Click
        ' pup_3024iso_3 sends 60 (57 + 3). Code 61 already belongs to pup_safe_3024iso_0, so the
        ' two blocks touch with no spare code between them.
        prepara_pulsante(60)
    End Sub


    Private Sub pup_safe_3024iso_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pup_safe_3024iso_0.Click
        prepara_pulsante(61)
    End Sub
    Private Sub pup_safe_3024iso_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pup_safe_3024iso_1.Click
        prepara_pulsante(62)
    End Sub

    Private Sub pup_safe_3024iso_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pup_safe_3024iso_2.Click
        prepara_pulsante(63)
    End Sub

    Private Sub pup_safe_3024iso_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pup_safe_3024iso_3.Click
        ' pup_safe_3024iso_3 sends 64 (61 + 3), the end of the safe block. The next code, 65,
        ' starts the 3011 group.
        prepara_pulsante(64)
    End Sub

    ''' <summary>
    ''' The two wrt_pup_3011 buttons send 65 and 66, and the matching wrt_safe_3011 buttons send 67
    ''' and 68.
    ''' </summary>
    Private Sub wrt_pup_3011_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wrt_pup_3011_0.Click
        prepara_pulsante(65)
    End Sub

    Private Sub wrt_pup_3011_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wrt_pup_3011_1.Click
        prepara_pulsante(66)
    End Sub

    Private Sub wrt_safe_3011_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wrt_safe_3011_0.Click
        prepara_pulsante(67)
    End Sub
    Private Sub wrt_safe_3011_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wrt_safe_3011_1.Click
        ' wrt_safe_3011_1's 68 is the code just before the second output block begins at 69.
        prepara_pulsante(68)
    End Sub

    ''' <summary>
    ''' Outputs 8 to 15 do not continue the 20 to 27 range used by outputs 0 to 7. Their codes run
    ''' from 69 to 76, so output n sends 61 + n here (output 9 sends 70), not 20 + n.
    ''' </summary>
    Private Sub B_dig_out8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_dig_out8.Click
        ' B_dig_out8 to B_dig_out15 form one unbroken run from 69 to 76, with no other button in
        ' between. B_dig_out8 sends 61 + 8 = 69.
        prepara_pulsante(69)
    End Sub

    Private Sub B_dig_out9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_dig_out9.Click
        prepara_pulsante(70)
    End Sub

    Private Sub B_dig_out10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_dig_out10.Click
        prepara_pulsante(71)
    End Sub

    Private Sub B_dig_out11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_dig_out11.Click
        prepara_pulsante(72)
    End Sub

    Private Sub B_dig_out12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_dig_out12.Click
        ' B_dig_out12 sends 73, which is 61 + 12.
        prepara_pulsante(73)
    End Sub

    Private Sub B_dig_out13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_dig_out13.Click
        prepara_pulsante(74)
    End Sub

    Private Sub B_dig_out14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_dig_out14.Click
        prepara_pulsante(75)
    End Sub

    ''' <summary>
    ''' B_dig_out15 sends 61 + 15 = 76, the last value in the second output block.
    ''' </summary>
    Private Sub B_dig_out15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_dig_out15.Click
        ' The highest code in use is 76. A new button needs a value not listed in this region, or
        ' it will share an action with an existing one.
        prepara_pulsante(76)
    End Sub
#End Region

End Class
End Namespace
