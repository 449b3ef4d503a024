Imports System.Threading
Imports System.IO.Ports
Imports System.Net.Sockets

Namespace Modbus
Partial Public Class Device
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one Modbus request for the pressed button, loads it into comando, sends it and then
    ''' polls the module so the readings refresh. Each button index has its own If block, so only
    ''' the fields that block sets change after inizializza. An index with no block below still
    ''' reaches crea_comando with just the inizializza fields and the unit address. A validation
    ''' failure uses Exit Sub before crea_comando, so nothing is sent for that press.
    ''' </summary>
    Public Sub prepara_pulsante(ByVal indice_pulsante As Byte)
        ' Eight Single work values. Most blocks use only valoreA, while button 19 on DAT3028 needs
        ' all eight, one per output. As Single they hold every whole number up to 16777216
        ' exactly, which is far above the 65535 that one register can carry.
        Dim valoreA As Single
        Dim valoreB As Single
        Dim valoreC As Single
        Dim valoreD As Single
        Dim valoreE As Single
        Dim valoreF As Single
        Dim valoreG As Single
        Dim valoreH As Single

        ' Five slots so the name characters can use the 1-based positions 1 to 4 that Mid$
        ' returns. Slot 0 is never sent.
        Dim stringa() As Char = New Char(4) {}

        ' Every input-type table below writes impostazione only for the combo indexes it lists.
        ' Resetting all eight entries here means any channel a table skips, including an
        ' unselected combo at -1, goes out as code 0 rather than a value left from an earlier
        ' press.
        valoreA = 0
        ' valore keeps the raw combo index for each channel, and impostazione keeps the device
        ' code derived from it. Both are declared outside this method and are indexed 0 to 7 here.
        ' This reset also wipes whatever an earlier press left in them, so button 1 can fill only
        ' the channels it handles and rely on the rest being 0.
        For indice As Integer = 0 To 7
            impostazione(indice) = 0
            valore(indice) = 0
        Next
        ' All five name slots, slot 0 included, start as character 0 on every press, before button
        ' 13 reads characters into slots 1 to 4.
        For indice As Integer = 0 To 4
            stringa(indice) = ChrW(0)
        Next
        ' The fields follow the Modbus request layout. indirizzo_ter is the unit address and
        ' funzion_ter the function code. start_hi_ter and start_low_ter are the high and low bytes
        ' of the first register or coil address. n_reg_hi_ter and n_reg_low_ter hold either a
        ' count (functions 15 and 16) or the value itself (functions 5 and 6). byte_count_ter and
        ' bite_val carry the data bytes of the multi-write functions.
        With comando

            ' inizializza runs before any field is set, so every assignment below overrides it.
            ' The unit address is set right after, and only buttons 19 (other models) and 32
            ' replace it.
            Call inizializza()
            .indirizzo_ter = address_comando
            ' Button 1 sends the type setting of every channel in one request. The model string
            ' picks one of seven schemes below, and each scheme has its own register, function
            ' code and packing. A model not named in this Select adds nothing beyond the
            ' inizializza fields and the unit address.
            If ((indice_pulsante = 1)) Then
                Select Case dispositivo.disp

                    ' These fourteen models store one 4-bit code per channel in register &HA and
                    ' take it with function 16. The loop runs n_analog_i times, so a model that
                    ' reports four inputs fills only channels 0 to 3. Any selection left in combos
                    ' 4 to 7 is then not read.
                    Case "DAT10014", "DAT10015", "DAT10017-I", "DAT10017-V", "DAT10016", "DAT10018", "DAT10019", "DAT3018-P", "DAT3016-P", "DAT3019", "DAT3015P-I", "DAT3015P-V", "DAT3017P-I", "DAT3017P-V"

                        ' With n_analog_i at 0 the body never runs, and every channel goes out as
                        ' code 0 from the reset at the top. Each pass first copies one combo index
                        ' into valore, then turns it into a code through the model's own table.
                        For indice As Integer = 0 To dispositivo.n_analog_i - 1
                            If (indice = 0) Then
                                valore(indice) = Cmb_inputtype0.SelectedIndex
                            End If
                            If (indice = 1) Then
                                valore(indice) = Cmb_inputtype1.SelectedIndex
                            End If
                            If (indice = 2) Then
                                valore(indice) = Cmb_inputtype2.SelectedIndex
                            End If
                            If (indice = 3) Then
                                valore(indice) = Cmb_inputtype3.SelectedIndex
                            End If
                            ' Combos 4 to 7 are read only when the model reports exactly eight
                            ' inputs. A model reporting six inputs still runs passes 4 and 5, but
                            ' reads no combo there. Their valore stays 0 from the reset, and every
                            ' table below maps 0 to code 0.
                            If (dispositivo.n_analog_i = 8) Then
                                If (indice = 4) Then
                                    valore(indice) = Cmb_inputtype4.SelectedIndex
                                End If
                                If (indice = 5) Then
                                    valore(indice) = Cmb_inputtype5.SelectedIndex
                                End If
                                If (indice = 6) Then
                                    valore(indice) = Cmb_inputtype6.SelectedIndex
                                End If
                                If (indice = 7) Then
                                    valore(indice) = Cmb_inputtype7.SelectedIndex
                                End If
                            End If

                            ' The model test is repeated inside the loop so each family can apply
                            ' its own index-to-code table while sharing the combo reading above
                            ' and the packing after the loop.
                            Select Case dispositivo.disp

                                ' DAT10016 and DAT10018 map indexes 0 to 3 straight to codes 0 to
                                ' 3 and then jump. Index 4 becomes &H8, and each later index adds
                                ' one, up to index 11 at &HF, so codes 4 to 7 are never produced.
                                ' An index above 11 matches no branch and keeps code 0.
                                Case "DAT10016", "DAT10018"
                                    If (valore(indice) = 0) Then
                                        impostazione(indice) = 0
                                    End If
                                    If (valore(indice) = 1) Then
                                        impostazione(indice) = &H1
                                    End If
                                    If (valore(indice) = 2) Then
                                        impostazione(indice) = &H2
                                    End If
                                    If (valore(indice) = 3) Then
                                        impostazione(indice) = &H3
                                    End If
                                    If (valore(indice) = 4) Then
                                        impostazione(indice) = &H8
                                    End If
                                    If (valore(indice) = 5) Then
                                        impostazione(indice) = &H9
                                    End If
                                    If (valore(indice) = 6) Then
                                        impostazione(indice) = &HA
                                    End If
                                    If (valore(indice) = 7) Then
                                        impostazione(indice) = &HB
                                    End If
                                    If (valore(indice) = 8) Then
                                        impostazione(indice) = &HC
                                    End If
                                    If (valore(indice) = 9) Then
                                        impostazione(indice) = &HD
                                    End If
                                    If (valore(indice) = 10) Then
                                        impostazione(indice) = &HE
                                    End If
                                    If (valore(indice) = 11) Then
                                        impostazione(indice) = &HF
                                    End If
                                ' DAT3016-P and DAT3018-P also have code &H4 at index 4, so their
                                ' jump to &H8 comes one index later than in the table above. Index
                                ' 5 gives &H8 and index 12 gives &HF. Any index beyond 12 keeps
                                ' code 0.
                                Case "DAT3016-P", "DAT3018-P"
                                    If (valore(indice) = 0) Then
                                        impostazione(indice) = 0
                                    End If
                                    If (valore(indice) = 1) Then
                                        impostazione(indice) = &H1
                                    End If
                                    If (valore(indice) = 2) Then
                                        impostazione(indice) = &H2
                                    End If
                                    If (valore(indice) = 3) Then
                                        impostazione(indice) = &H3
                                    End If
                                    If (valore(indice) = 4) Then
                                        impostazione(indice) = &H4
                                    End If

                                    If (valore(indice) = 5) Then
                                        impostazione(indice) = &H8
                                    End If
                                    If (valore(indice) = 6) Then
                                        impostazione(indice) = &H9
                                    End If
                                    If (valore(indice) = 7) Then
                                        impostazione(indice) = &HA
                                    End If
                                    If (valore(indice) = 8) Then
                                        impostazione(indice) = &HB
                                    End If
                                    If (valore(indice) = 9) Then
                                        impostazione(indice) = &HC
                                    End If
                                    If (valore(indice) = 10) Then
                                        impostazione(indice) = &HD
                                    End If
                                    If (valore(indice) = 11) Then
                                        impostazione(indice) = &HE
                                    End If
                                    If (valore(indice) = 12) Then
                                        impostazione(indice) = &HF
                                    End If

                                ' DAT10015 offers two choices per channel. Index 0 is code 0 and
                                ' index 1 picks a non-zero code. Every other index, -1 included,
                                ' leaves the 0 from the reset.
                                Case "DAT10015"
                                    If (valore(indice) = 0) Then
                                        impostazione(indice) = 0
                                    End If
                                    If (indice < 4) Then
                                        If (valore(indice) = 1) Then
                                            impostazione(indice) = &H4
                                        End If
                                    Else
                                        ' Channels 4 and up use code &H5 for selection 1, channels
                                        ' 0 to 3 use &H4.
                                        If ((indice > 3 And valore(indice) = 1)) Then
                                            impostazione(indice) = &H5
                                        End If
                                    End If

                                ' The current variants send code &H5 for index 1, while the
                                ' voltage variants below send &H4. Index 0 is code 0 for both.
                                Case "DAT10017-I", "DAT3015P-I", "DAT3017P-I"
                                    ' Channels 4 and up keep code 0, and packing after the loop
                                    ' still runs.
                                    If (indice = 4 And dispositivo.disp = "DAT3015P-I") Then
                                        Exit For
                                    End If
                                    If (valore(indice) = 0) Then
                                        impostazione(indice) = 0
                                    End If
                                    If (valore(indice) = 1) Then
                                        impostazione(indice) = &H5
                                    End If

                                Case "DAT10017-V", "DAT3015P-V", "DAT3017P-V"
                                    ' Same cut-off for DAT3015P-V: the loop ends at channel 4, and
                                    ' codes 4 to 7 stay at the 0 set by the reset.
                                    If (indice = 4 And dispositivo.disp = "DAT3015P-V") Then
                                        Exit For
                                    End If


                                    If (valore(indice) = 0) Then
                                        impostazione(indice) = 0
                                    End If
                                    If (valore(indice) = 1) Then
                                        impostazione(indice) = &H4
                                    End If

                                ' These three models use a non-sequential mapping. Combo indexes 3
                                ' to 6 map to codes 5 to 8, and indexes 7 and 8 map back to codes
                                ' 3 and 4.
                                Case "DAT10014", "DAT10019", "DAT3019"
                                    If (valore(indice) = 0) Then
                                        impostazione(indice) = 0
                                    End If
                                    If (valore(indice) = 1) Then
                                        impostazione(indice) = 1
                                    End If
                                    If (valore(indice) = 2) Then
                                        impostazione(indice) = 2
                                    End If
                                    If (valore(indice) = 3) Then
                                        impostazione(indice) = 5
                                    End If
                                    If (valore(indice) = 4) Then
                                        impostazione(indice) = 6
                                    End If
                                    If (valore(indice) = 5) Then
                                        impostazione(indice) = 7
                                    End If
                                    If (valore(indice) = 6) Then
                                        impostazione(indice) = 8
                                    End If
                                    If (valore(indice) = 7) Then
                                        impostazione(indice) = 3
                                    End If
                                    If (valore(indice) = 8) Then
                                        impostazione(indice) = 4
                                    End If

                            End Select
                        Next
                        ' Clears only the combo indexes. The codes actually packed for channels 4
                        ' to 7 come from impostazione, which the reset at the top already set to
                        ' 0.
                        If (dispositivo.disp = "DAT10016") Or (dispositivo.disp = "DAT3016-P") Then

                            valore(4) = 0
                            valore(5) = 0
                            valore(6) = 0
                            valore(7) = 0

                        End If
                        ' Function 16 writes to register &HA. The request starts as one register
                        ' with two data bytes. The If below raises it to two registers and four
                        ' bytes when channels 4 to 7 have to be sent as well.
                        .funzion_ter = &H10
                        .start_hi_ter = 0
                        .start_low_ter = &HA
                        .n_reg_hi_ter = 0
                        .n_reg_low_ter = 1
                        .byte_count_ter = 2

                        ' Two 4-bit type codes share each byte, with the higher channel in the
                        ' upper nibble. For example, channel 0 code &H9 and channel 1 code &H2
                        ' give &H29. bite_val(0) carries channels 2 and 3 and bite_val(1) carries
                        ' channels 0 and 1, so the pair order is swapped within the register.
                        ' Codes must stay at or below &HF or they carry into the neighbouring
                        ' channel.
                        .bite_val(1) = ((impostazione(1) * 16) + impostazione(0))
                        .bite_val(0) = ((impostazione(3) * 16) + impostazione(2))
                        ' Eight-channel models and the two named types use a second register for
                        ' channels 4 to 7. When n_analog_i is below 8, those channels were never
                        ' filled by the loop and stay at the 0 set at the top.
                        If ((dispositivo.n_analog_i = 8) Or (dispositivo.disp = "DAT10016") Or (dispositivo.disp = "DAT3016-P")) Then
                            ' Register &HB follows &HA. bite_val(2) carries channels 6 and 7 and
                            ' bite_val(3) carries channels 4 and 5, in the same swapped pair order
                            ' as the first register. For example, channel 4 code 1 and channel 5
                            ' code 3 give bite_val(3) = 3 * 16 + 1 = &H31.
                            .n_reg_low_ter = 2
                            .byte_count_ter = 4
                            .bite_val(3) = ((impostazione(5) * 16) + impostazione(4))
                            .bite_val(2) = ((impostazione(7) * 16) + impostazione(6))
                        End If

                    Case "DAT3014"
                        ' DAT3014 has one input. The combo index is shifted by one so index 0
                        ' matches case 1. An unselected combo (-1) gives 0, matches nothing, and
                        ' sends code 0.
                        valore(0) = Cmb_inputtype0.SelectedIndex + 1

                        ' Combo indexes 0 to 5 give the consecutive codes &H17 to &H1C. Indexes 6
                        ' and 7 drop to &H8 and &H7, in falling order. For example, combo index 6
                        ' becomes valore 7, which sends &H8. Index 8 or higher matches nothing and
                        ' sends 0.
                        If (valore(0) = 1) Then

                            impostazione(0) = &H17

                        End If

                        If (valore(0) = 2) Then

                            impostazione(0) = &H18

                        End If

                        If (valore(0) = 3) Then

                            impostazione(0) = &H19

                        End If

                        If (valore(0) = 4) Then

                            impostazione(0) = &H1A

                        End If

                        If (valore(0) = 5) Then

                            impostazione(0) = &H1B

                        End If

                        If (valore(0) = 6) Then

                            impostazione(0) = &H1C

                        End If

                        If (valore(0) = 7) Then

                            impostazione(0) = &H8

                        End If

                        If (valore(0) = 8) Then

                            impostazione(0) = &H7

                        End If


                        ' This is register &HA, the same address the fourteen-model group uses.
                        ' Here it is written with function 6, because a single code fills the
                        ' whole value.
                        .funzion_ter = &H6
                        .start_hi_ter = 0
                        .start_low_ter = &HA
                        .n_reg_hi_ter = 0
                        ' Function 6 writes one register, and the low byte carries the type code
                        ' directly.
                        .n_reg_low_ter = impostazione(0)

                    ' DAT3016 and DAT3018 use the same +1 shift as DAT3014. Combo indexes 0 to 3
                    ' give codes 1 to 4, then the table jumps: index 4 gives &HE, and each later
                    ' index adds one, up to index 11 at &H15. Codes 5 to &HD are never produced,
                    ' and index 12 or higher sends 0.
                    Case "DAT3016", "DAT3018"
                        valore(0) = Cmb_inputtype0.SelectedIndex + 1

                        If (valore(0) = 1) Then

                            impostazione(0) = &H1

                        End If

                        If (valore(0) = 2) Then

                            impostazione(0) = &H2

                        End If

                        If (valore(0) = 3) Then

                            impostazione(0) = &H3

                        End If

                        If (valore(0) = 4) Then

                            impostazione(0) = &H4

                        End If

                        If (valore(0) = 5) Then

                            impostazione(0) = &HE

                        End If

                        If (valore(0) = 6) Then

                            impostazione(0) = &HF

                        End If

                        If (valore(0) = 7) Then

                            impostazione(0) = &H10

                        End If

                        If (valore(0) = 8) Then

                            impostazione(0) = &H11

                        End If

                        If (valore(0) = 9) Then

                            impostazione(0) = &H12

                        End If

                        If (valore(0) = 10) Then

                            impostazione(0) = &H13

                        End If

                        If (valore(0) = 11) Then

                            impostazione(0) = &H14

                        End If

                        If (valore(0) = 12) Then

                            impostazione(0) = &H15

                        End If


                        ' Same register and layout as DAT3014: one register at &HA with the code
                        ' in the low byte and 0 in the high byte.
                        .funzion_ter = &H6
                        .start_hi_ter = 0
                        .start_low_ter = &HA
                        .n_reg_hi_ter = 0
                        .n_reg_low_ter = impostazione(0)


                    ' DAT3011 reads at most two channels, from combos 0 and 1. If n_analog_i is
                    ' above 2, the later passes read no combo and keep valore at 0. They then
                    ' write code 0 into impostazione entries that the packing below never uses.
                    Case "DAT3011"
                        For indice As Integer = 0 To dispositivo.n_analog_i - 1
                            If (indice = 0) Then
                                valore(indice) = Cmb_inputtype0.SelectedIndex 'canale 1
                            End If

                            ' On channel 2, index 0 stays 0 while every other index is shifted up
                            ' by one. Combo index 1 therefore becomes code 2, and code 1 cannot be
                            ' chosen for this channel.
                            If (indice = 1) Then
                                'canale 2
                                If Cmb_inputtype1.SelectedIndex = 0 Then
                                    valore(indice) = Cmb_inputtype1.SelectedIndex ' correzione bug 2.11.0.23 canale 2 assente
                                Else
                                    valore(indice) = Cmb_inputtype1.SelectedIndex + 1
                                End If


                            End If

                            ' From here the table is an identity for 0 to 18: a value of n, after
                            ' the channel 2 shift, becomes code n. A shifted value past 18 matches
                            ' nothing and sends 0. For example, channel 2 combo index 18 becomes
                            ' valore 19, which is sent as code 0.
                            If (valore(indice) = 0) Then
                                impostazione(indice) = 0
                            End If

                            If (valore(indice) = 1) Then
                                impostazione(indice) = &H1

                            End If

                            If (valore(indice) = 2) Then

                                impostazione(indice) = &H2

                            End If

                            If (valore(indice) = 3) Then

                                impostazione(indice) = &H3

                            End If

                            If (valore(indice) = 4) Then

                                impostazione(indice) = &H4

                            End If

                            If (valore(indice) = 5) Then

                                impostazione(indice) = &H5

                            End If

                            If (valore(indice) = 6) Then

                                impostazione(indice) = &H6

                            End If

                            If (valore(indice) = 7) Then

                                impostazione(indice) = &H7

                            End If

                            If (valore(indice) = 8) Then

                                impostazione(indice) = &H8

                            End If

                            If (valore(indice) = 9) Then

                                impostazione(indice) = &H9

                            End If

                            If (valore(indice) = 10) Then

                                impostazione(indice) = &HA

                            End If

                            If (valore(indice) = 11) Then

                                impostazione(indice) = &HB

                            End If

                            If (valore(indice) = 12) Then

                                impostazione(indice) = &HC

                            End If

                            If (valore(indice) = 13) Then

                                impostazione(indice) = &HD

                            End If

                            If (valore(indice) = 14) Then

                                impostazione(indice) = &HE

                            End If

                            If (valore(indice) = 15) Then

                                impostazione(indice) = &HF

                            End If

                            If (valore(indice) = 16) Then

                                impostazione(indice) = &H10

                            End If

                            If (valore(indice) = 17) Then

                                impostazione(indice) = &H11

                            End If

                            If (valore(indice) = 18) Then

                                impostazione(indice) = &H12

                            End If

                        Next

                        ' The address bytes 4 and &HC0 form register 4 * 256 + 192 = 1216, the
                        ' &H04C0 that holds both channel codes.
                        .funzion_ter = &H6
                        .start_hi_ter = 4
                        .start_low_ter = &HC0

                        ' One register at &H04C0 holds both channels, with channel 2 in the high
                        ' byte and channel 1 in the low byte. For example, channel 1 index 5 and
                        ' channel 2 index 1 give &H0205.
                        .n_reg_hi_ter = impostazione(1)
                        .n_reg_low_ter = impostazione(0)

                    Case "DAT3012"
                        ' Same two-channel read as DAT3011, without the shift on channel 2. Passes
                        ' above channel 1 only clear codes that are never sent.
                        For indice As Integer = 0 To dispositivo.n_analog_i - 1
                            If (indice = 0) Then
                                valore(indice) = Cmb_inputtype0.SelectedIndex 'canale 1
                            End If

                            If (indice = 1) Then
                                valore(indice) = Cmb_inputtype1.SelectedIndex 'canale 2
                            End If
                            ' Identity table again: index n gives code n for 0 to 18, and any
                            ' other index, -1 included, sends 0.
                            If (valore(indice) = 0) Then
                                impostazione(indice) = 0
                            End If

                            If (valore(indice) = 1) Then
                                impostazione(indice) = &H1
                            End If

                            If (valore(indice) = 2) Then
                                impostazione(indice) = &H2
                            End If

                            If (valore(indice) = 3) Then
                                impostazione(indice) = &H3
                            End If

                            If (valore(indice) = 4) Then
                                impostazione(indice) = &H4
                            End If

                            If (valore(indice) = 5) Then
                                impostazione(indice) = &H5
                            End If

                            If (valore(indice) = 6) Then
                                impostazione(indice) = &H6
                            End If

                            If (valore(indice) = 7) Then
                                impostazione(indice) = &H7
                            End If

                            If (valore(indice) = 8) Then
                                impostazione(indice) = &H8
                            End If

                            If (valore(indice) = 9) Then
                                impostazione(indice) = &H9
                            End If

                            If (valore(indice) = 10) Then
                                impostazione(indice) = &HA
                            End If

                            If (valore(indice) = 11) Then
                                impostazione(indice) = &HB
                            End If

                            If (valore(indice) = 12) Then
                                impostazione(indice) = &HC
                            End If

                            If (valore(indice) = 13) Then
                                impostazione(indice) = &HD
                            End If

                            If (valore(indice) = 14) Then
                                impostazione(indice) = &HE
                            End If

                            If (valore(indice) = 15) Then
                                impostazione(indice) = &HF
                            End If

                            If (valore(indice) = 16) Then
                                impostazione(indice) = &H10
                            End If

                            If (valore(indice) = 17) Then
                                impostazione(indice) = &H11
                            End If

                            If (valore(indice) = 18) Then
                                impostazione(indice) = &H12
                            End If

                        Next

                        .funzion_ter = &H6
                        .start_hi_ter = 4
                        .start_low_ter = &HC0

                        ' Same layout as DAT3011 at &H04C0, but here both combo indexes map to
                        ' codes without any shift.
                        .n_reg_hi_ter = impostazione(1)
                        .n_reg_low_ter = impostazione(0)

                    ' The DAT3022 and DAT3024 output models loop over n_analog_o, the output
                    ' count, not n_analog_i. Only combo index 1 sets an output's code to 1. Index
                    ' 0, -1 or any higher index leaves it at 0. With more than four outputs,
                    ' passes 4 and up read no combo and leave 0.
                    Case "DAT3022", "DAT3024"
                        For indice As Integer = 0 To dispositivo.n_analog_o - 1
                            If (indice = 0) Then
                                valore(indice) = Cmb_inputtype0.SelectedIndex
                            End If
                            If (indice = 1) Then
                                valore(indice) = Cmb_inputtype1.SelectedIndex
                            End If
                            If (indice = 2) Then
                                valore(indice) = Cmb_inputtype2.SelectedIndex
                            End If
                            If (indice = 3) Then
                                valore(indice) = Cmb_inputtype3.SelectedIndex
                            End If

                            If (valore(indice) = 0) Then
                                impostazione(indice) = 0
                            End If

                            If (valore(indice) = 1) Then
                                impostazione(indice) = &H1
                            End If

                        Next
                        ' Function 6 to register &HD. The four output bits fit in the low byte,
                        ' bits 0 to 3, and the high byte is 0.
                        .funzion_ter = &H6
                        .start_hi_ter = 0
                        .start_low_ter = &HD
                        .n_reg_hi_ter = 0
                        ' One bit per output in register &HD, with output 0 in bit 0. For example,
                        ' outputs 0 and 2 set to type 1 give 1 + 4 = 5. On models with fewer than
                        ' four outputs, the higher bits stay 0 from the reset at the top.
                        .n_reg_low_ter = impostazione(3) * &H8 + impostazione(2) * &H4 + impostazione(1) * &H2 + impostazione(0)

                    ' DAT3024ISO and DAT10024 run the same loop and the same bit packing into
                    ' register &HD as the case above. The two cases differ only in the model names
                    ' they match.
                    Case "DAT3024ISO", "DAT10024"
                        For indice As Integer = 0 To dispositivo.n_analog_o - 1
                            If (indice = 0) Then
                                valore(indice) = Cmb_inputtype0.SelectedIndex
                            End If
                            If (indice = 1) Then
                                valore(indice) = Cmb_inputtype1.SelectedIndex
                            End If
                            If (indice = 2) Then
                                valore(indice) = Cmb_inputtype2.SelectedIndex
                            End If
                            If (indice = 3) Then
                                valore(indice) = Cmb_inputtype3.SelectedIndex
                            End If

                            If (valore(indice) = 0) Then
                                impostazione(indice) = 0
                            End If

                            If (valore(indice) = 1) Then
                                impostazione(indice) = &H1
                            End If

                        Next
                        .funzion_ter = &H6
                        .start_hi_ter = 0
                        .start_low_ter = &HD
                        .n_reg_hi_ter = 0
                        ' For example, only output 3 at index 1 gives 8, and all four outputs at
                        ' index 1 give 15.
                        .n_reg_low_ter = impostazione(3) * &H8 + impostazione(2) * &H4 + impostazione(1) * &H2 + impostazione(0)

                End Select

            End If

            ' Button 10 writes the offset typed in offset_cjc to register &HC. CDbl reads the text
            ' with the current culture's decimal separator, unlike the Val calls of buttons 11, 14
            ' and 15. Text that CDbl cannot convert raises an exception that leaves this method
            ' before crea_comando runs.
            If ((indice_pulsante = 10)) Then

                ' The offset is sent in hundredths.
                valoreA = CDbl(offset_cjc.Text) * 100

                .funzion_ter = &H6
                .start_hi_ter = 0
                .start_low_ter = &HC
                ' Zero and positive values go straight to the byte split. Negative values take the
                ' Else branch and get 65536 added first, so both branches can share the same
                ' split.
                If (valoreA >= 0) Then
                    ' Splits the value into high and low bytes. For example, 2.5 gives 250, so the
                    ' high byte is 0 and the low byte is 250.
                    .n_reg_hi_ter = Int(valoreA / &H100)
                    .n_reg_low_ter = valoreA - (.n_reg_hi_ter * &H100)
                Else

                    ' Negative values are stored as 16-bit two's complement. For example, -1.5
                    ' gives -150, and -150 + 65536 = 65386 = &HFF6A, so the high byte is 255 and
                    ' the low byte is 106. Offsets outside about -327.68 to 327.67 no longer fit
                    ' in one register.
                    valoreA = valoreA + &H10000

                    .n_reg_hi_ter = Int(valoreA / &H100)
                    .n_reg_low_ter = valoreA - (.n_reg_hi_ter * &H100)
                End If

            End If

            If ((indice_pulsante = 11)) Then

                ' Addresses 1 to 247 are the unit addresses Modbus allows.
                valoreA = Val(addr_device.Text)
                ' Val reads leading digits and returns 0 for text that does not start with a
                ' number, so empty or non-numeric text fails the check as 0. Text such as 12abc
                ' reads as 12 and passes. A fractional entry such as 5.5 is inside the range and
                ' reaches the low byte unchanged.
                If ((valoreA < 1) Or (valoreA > 247)) Then
                    If (lingua_i = True) Then
                        MsgBox("Errore: indirizzo deve essere incluso tra 1 e 247", MsgBoxStyle.Exclamation)
                        Exit Sub
                    ElseIf (lingua_e = True) Then
                        MsgBox("Error: address must be from 1 up to 247", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                    ' With neither language flag set, the input is still rejected, just without a
                    ' message.
                    Exit Sub
                End If

                ' Function 6 to register 6, with the new address in the low byte and 0 above it.
                ' The request itself still goes to the current unit address set near the top, not
                ' to the new one, so the module can only answer at that address.
                .funzion_ter = &H6
                .start_hi_ter = 0
                .start_low_ter = &H6
                .n_reg_hi_ter = 0
                .n_reg_low_ter = valoreA

            End If

            ' Button 12 writes the serial settings. Models other than DAT3011 and DAT3012 take the
            ' packed byte alone in register 5. Those two store it in the high byte of register
            ' &H12, which also holds the delay.
            If ((indice_pulsante = 12)) Then

                If ((dispositivo.disp <> "DAT3011") And (dispositivo.disp <> "DAT3012")) Then

                    ' Packs the serial settings into one byte. The baud index sits in bits 0 to 2,
                    ' the stop index at 8, parity in bits 4 and 5, and the mode index at &H40. The
                    ' fields stay apart only while the baud index is below 8 and the stop index
                    ' below 2. For example, baud index 3, stop 0, parity index 1 and mode 1 give 3
                    ' + 32 + 64 = &H63.
                    valoreA = baud_rate_dev.SelectedIndex
                    valoreA = valoreA + (stop_dev.SelectedIndex * &H8)
                    valoreA = valoreA + (modality_dev.SelectedIndex * &H40)

                    ' Parity index 0 adds nothing. An index above 3, or -1 when nothing is
                    ' selected, matches no branch either, so it is sent the same as index 0.
                    If (Parity_dev.SelectedIndex = 0) Then
                        valoreA = valoreA
                    End If
                    ' Parity indexes 1 and 2 map to &H20 and &H10 in that order, not in rising bit
                    ' order.
                    If (Parity_dev.SelectedIndex = 1) Then
                        valoreA = valoreA + &H20
                    End If
                    If (Parity_dev.SelectedIndex = 2) Then
                        valoreA = valoreA + &H10
                    End If
                    If (Parity_dev.SelectedIndex = 3) Then
                        valoreA = valoreA + &H30

                    End If

                    ' Only these two models take the extra stop-bit flag in bit 7.
                    If (dispositivo.disp = "DAT3024ISO") Or (dispositivo.disp = "DAT10024") Then

                        ' With bit 7 the byte uses all eight bits. Every field at its largest
                        ' value gives 7 + 8 + &H30 + &H40 + &H80 = 255, which still fits the low
                        ' byte.
                        If (Cmb_stop_bit.SelectedIndex = 0) Then
                            valoreA = valoreA
                        End If
                        If (Cmb_stop_bit.SelectedIndex = 1) Then
                            valoreA = valoreA + &H80
                        End If
                    End If
                    ' Function 6 to register 5, with the packed byte in the low byte and 0 in the
                    ' high byte.
                    .funzion_ter = &H6
                    .start_hi_ter = 0
                    .start_low_ter = &H5
                    .n_reg_hi_ter = 0
                    .n_reg_low_ter = valoreA

                Else

                    ' Remove keeps just the first character of the firmware text when lfw equals
                    ' its length. Firmware starting with "D" uses the full packed byte; otherwise
                    ' only the baud index is sent.
                    If (fw_ver_dev.Text.Remove(1, (lfw - 1)) = "D") Then

                        ' This branch packs the same fields as the branch for other models. Here
                        ' the stop-bit flag in bit 7 is always applied, with no model check,
                        ' because only DAT3011 and DAT3012 reach this code.
                        valoreA = baud_rate_dev.SelectedIndex
                        valoreA = valoreA + (stop_dev.SelectedIndex * &H8)
                        valoreA = valoreA + (modality_dev.SelectedIndex * &H40)

                        If (Parity_dev.SelectedIndex = 0) Then
                            valoreA = valoreA
                        End If
                        If (Parity_dev.SelectedIndex = 1) Then
                            valoreA = valoreA + &H20
                        End If
                        If (Parity_dev.SelectedIndex = 2) Then
                            valoreA = valoreA + &H10
                        End If
                        If (Parity_dev.SelectedIndex = 3) Then
                            valoreA = valoreA + &H30
                        End If

                        If (Cmb_stop_bit.SelectedIndex = 0) Then
                            valoreA = valoreA
                        End If
                        If (Cmb_stop_bit.SelectedIndex = 1) Then
                            valoreA = valoreA + &H80
                        End If


                    Else

                        ' Other firmware takes only the baud index. Stop, mode, parity and the
                        ' stop-bit flag are not sent, so baud index 2 alone gives 2 in the high
                        ' byte.
                        valoreA = baud_rate_dev.SelectedIndex
                    End If

                    .funzion_ter = &H6
                    .start_hi_ter = 0
                    .start_low_ter = &H12
                    ' DAT3011 and DAT3012 keep serial settings and delay in one register at &H12,
                    ' with serial settings in the high byte and delay in the low byte.
                    .n_reg_hi_ter = valoreA
                    ' Val reads the delay from delay_dev, so this write sends the delay again
                    ' together with the serial byte. Button 15 writes the same register the other
                    ' way round, taking the high byte from comunicaz.
                    .n_reg_low_ter = Val(delay_dev.Text)

                End If

            End If

            ' Button 13 writes the first four characters of name_dev to two registers. Characters
            ' past the fourth are never read, so longer names are cut to four.
            If ((indice_pulsante = 13)) Then

                ' Every pass rebuilds the whole request, so only the last pass matters, once all
                ' four characters are read. Characters are swapped within each register. For
                ' example, "AB12" sends the bytes B, A, 2, 1.
                For indice As Integer = 1 To 4

                    ' Mid$ takes one character at the given 1-based position. It returns an empty
                    ' string when the position is past the end of the text.
                    stringa(indice) = Mid$(name_dev.Text, indice, 1)

                    .funzion_ter = &H10
                    .start_hi_ter = 0
                    ' Two registers starting at 3, written with function 16 (&H10, write multiple
                    ' registers), 4 data bytes.
                    .start_low_ter = &H3
                    .n_reg_hi_ter = 0
                    .n_reg_low_ter = 2
                    .byte_count_ter = 4
                    ' AscW returns the UTF-16 code of each character. Only codes up to 255 fit in
                    ' the single byte each data slot carries.
                    .bite_val(0) = AscW(stringa(2))
                    .bite_val(1) = AscW(stringa(1))
                    .bite_val(2) = AscW(stringa(4))
                    .bite_val(3) = AscW(stringa(3))
                Next


            End If

            If ((indice_pulsante = 14)) Then
                ' The check accepts 1 to 254 inclusive. Out-of-range input returns before the
                ' request is built.
                valoreA = Val(wdt_timer_dev.Text)
                ' Val returns 0 for text that does not start with a number, so such text fails the
                ' check. Going by the message text, each unit is half a second: 10 means 5
                ' seconds, and 254 means 127 seconds.
                If ((valoreA < 1) Or (valoreA > 254)) Then
                    If (lingua_i = True) Then
                        MsgBox("Errore: il parametro watchdog deve essere incluso tra 1 e 254 (da 0,5 a 127 secondi)", MsgBoxStyle.Exclamation)
                        Exit Sub
                    ElseIf (lingua_e = True) Then
                        MsgBox("Error: watchdog timer must be from 1 up to 254 (0.5 to 127 seconds)", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                    Exit Sub
                End If

                .funzion_ter = &H6
                .start_hi_ter = 0
                ' The watchdog register depends on the model family. A model not listed here keeps
                ' whatever start_low_ter held after inizializza.
                Select Case dispositivo.disp

                    Case "DAT10014", "DAT10015", "DAT10016", "DAT10017-I", "DAT10017-V", "DAT10018", "DAT10019", "DAT3018-P", "DAT3019", "DAT3016-P", "DAT3015P-I", "DAT3015P-V", "DAT3017P-I", "DAT3017P-V"
                        .start_low_ter = 8

                    ' The DAT3130, DAT10188, DAT3188, DAT3140, DAT10130, DAT3138 and DAT3116 group
                    ' keeps the watchdog at &HC, the same address DAT3011 and DAT3012 use. Every
                    ' other listed model uses register 8.
                    Case "DAT3130", "DAT10188", "DAT3188", "DAT3140", "DAT10130", "DAT3138", "DAT3116"
                        .start_low_ter = &HC

                    Case "DAT3014", "DAT3015-I", "DAT3015-V", "DAT3016", "DAT3017-I", "DAT3017-V", "DAT3018", "DAT3022", "DAT3024", "DAT3028", "DAT3024ISO", "DAT10024", "DAT3148"
                        .start_low_ter = 8

                    Case "DAT10148"
                        .start_low_ter = 8

                    Case "DAT3011", "DAT3012"
                        .start_low_ter = &HC   'word 

                End Select
                .n_reg_hi_ter = 0
                ' valoreA has already passed the 1 to 254 check, so it fits in the low byte with a
                ' high byte of 0.
                .n_reg_low_ter = valoreA

            End If

            If ((indice_pulsante = 15)) Then
                ' delay_dev is read with Val, so text that does not start with a digit reads as 0
                ' and fails the check below. Going by the message text, the value is a count of
                ' milliseconds: 20 means 20 ms.
                valoreA = Val(delay_dev.Text)
                ' The check accepts 1 to 254 inclusive.
                If ((valoreA < 1) Or (valoreA > 254)) Then
                    If (lingua_i = True) Then
                        MsgBox("Errore: il parametro delay deve essere incluso tra 1 e 254 (da 1 a 254 millisecondi)", MsgBoxStyle.Exclamation)
                        Exit Sub
                    ElseIf (lingua_e = True) Then
                        MsgBox("Error: delay time must be from 1 up to 254 (1 to 254 milliseconds)", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                    Exit Sub
                End If

                ' Other models keep the delay alone in register 7, in the low byte with 0 above
                ' it.
                If ((dispositivo.disp <> "DAT3011") And (dispositivo.disp <> "DAT3012")) Then

                    .funzion_ter = &H6
                    .start_hi_ter = 0
                    .start_low_ter = 7
                    .n_reg_hi_ter = 0
                    .n_reg_low_ter = valoreA
                Else
                    .funzion_ter = &H6
                    .start_hi_ter = 0
                    .start_low_ter = &H12
                    ' Delay shares register &H12 with the serial byte on DAT3011 and DAT3012.
                    ' comunicaz supplies the high byte, so it has to hold the serial settings the
                    ' module should keep, or this write replaces them.
                    .n_reg_hi_ter = comunicaz
                    .n_reg_low_ter = valoreA

                End If
            End If

            ' Buttons 16, 17 and 18 toggle three flags whose state the form shows as the colour of
            ' PUP_EV_p, WDT_EV_p and WDT_EN_p. Most models take each flag as a separate coil with
            ' function 5. DAT3011 and DAT3012 take all three as the bits of value 4, 2 and 1 in
            ' one register's high byte.
            If ((indice_pulsante = 16)) Then

                If ((dispositivo.disp <> "DAT3011") And (dispositivo.disp <> "DAT3012")) Then
                    ' The panel colour is the on/off state. Gray turns it on, Red turns it off,
                    ' and any other colour leaves valoreA at 0. The colour changes before sending,
                    ' so if the send is skipped below, the panel no longer matches the module.
                    If (PUP_EV_p.BackColor = Color.Gray) Then
                        PUP_EV_p.BackColor = Color.Red
                        valoreA = 255

                    Else
                        If (PUP_EV_p.BackColor = Color.Red) Then
                            PUP_EV_p.BackColor = Color.Gray
                            valoreA = 0

                        End If
                    End If
                    ' Function 5 writes a single coil. A high byte of 255 with a low byte of 0
                    ' forms &HFF00, which Modbus reads as ON, and 0 means OFF.
                    .funzion_ter = &H5
                    .start_hi_ter = 0
                    ' The coil address depends on the model family: &H22 for the first group, 2
                    ' for the DAT3148 pair, and &HA otherwise.
                    If ((dispositivo.disp = "DAT3130") Or (dispositivo.disp = "DAT10188") Or (dispositivo.disp = "DAT3188") Or (dispositivo.disp = "DAT3140") Or (dispositivo.disp = "DAT10130") Or (dispositivo.disp = "DAT3138") Or (dispositivo.disp = "DAT3116")) Then

                        ' For example, on DAT3130, switching on sends function 5, address &H0022
                        ' and value &HFF00.
                        .start_low_ter = &H22
                    ElseIf ((dispositivo.disp = "DAT3148") Or (dispositivo.disp = "DAT10148")) Then
                        .start_low_ter = &H2
                    Else
                        .start_low_ter = &HA


                    End If
                    .n_reg_hi_ter = valoreA
                    .n_reg_low_ter = 0


                Else
                    ' A panel that is neither Gray nor Red leaves n_reg_hi_ter unassigned in this
                    ' branch, so it keeps what inizializza set. The function and address below are
                    ' still applied and the request still goes out.
                    If (PUP_EV_p.BackColor = Color.Gray) Then

                        PUP_EV_p.BackColor = Color.Red
                        ' DAT3011 and DAT3012 hold these flags as bits in the high byte of
                        ' register &HA, written whole with function 6. coils must reflect the
                        ' register's current high byte. Adding 4 assumes the bit is clear and
                        ' subtracting 4 assumes it is set, otherwise the arithmetic carries into
                        ' or borrows from other bits.
                        .n_reg_hi_ter = coils + 4
                    Else
                        If (PUP_EV_p.BackColor = Color.Red) Then

                            PUP_EV_p.BackColor = Color.Gray
                            .n_reg_hi_ter = coils - 4
                        End If

                    End If
                    ' Function 6 to register &HA, with the new flag byte in the high byte and 0 in
                    ' the low byte. For example, coils = 2 switched on gives 6, sent as &H0600.
                    .funzion_ter = &H6
                    .start_hi_ter = 0
                    .start_low_ter = &HA


                    .n_reg_low_ter = 0
                End If
            End If

            ' Button 17 toggles WDT_EV_p in the same way as button 16. Its coil is one address
            ' below button 16's in each family: &H21, 1 or 9.
            If ((indice_pulsante = 17)) Then

                If ((dispositivo.disp <> "DAT3011") And (dispositivo.disp <> "DAT3012")) Then

                    ' A colour other than Gray or Red leaves valoreA at 0, so the coil is written
                    ' OFF while the panel keeps its colour.
                    If (WDT_EV_p.BackColor = Color.Gray) Then
                        WDT_EV_p.BackColor = Color.Red
                        valoreA = 255
                    Else
                        If (WDT_EV_p.BackColor = Color.Red) Then
                            WDT_EV_p.BackColor = Color.Gray
                            valoreA = 0

                        End If
                    End If
                    .funzion_ter = &H5
                    .start_hi_ter = 0
                    If (dispositivo.disp = "DAT3130" Or dispositivo.disp = "DAT10188" Or dispositivo.disp = "DAT3188" Or dispositivo.disp = "DAT3140" Or dispositivo.disp = "DAT10130" Or dispositivo.disp = "DAT3138" Or dispositivo.disp = "DAT3116") Then
                        .start_low_ter = &H21
                    ElseIf (dispositivo.disp = "DAT3148" Or dispositivo.disp = "DAT10148") Then
                        .start_low_ter = &H1
                    Else
                        .start_low_ter = &H9
                    End If
                    .n_reg_hi_ter = valoreA
                    .n_reg_low_ter = 0
                Else

                    ' For example, coils = 5 (bits of value 4 and 1 set) switched on gives 7, sent
                    ' as &H0700.
                    If (WDT_EV_p.BackColor = Color.Gray) Then
                        WDT_EV_p.BackColor = Color.Red
                        ' Same read-modify-write on register &HA as the flag above, using the bit
                        ' of value 2. It relies on coils being current in the same way.
                        .n_reg_hi_ter = coils + 2
                    Else
                        If (WDT_EV_p.BackColor = Color.Red) Then
                            WDT_EV_p.BackColor = Color.Gray
                            .n_reg_hi_ter = coils - 2

                        End If

                    End If
                    .funzion_ter = &H6
                    .start_hi_ter = 0
                    .start_low_ter = &HA
                    .n_reg_low_ter = 0

                End If
            End If

            ' Button 18 toggles WDT_EN_p with the same pattern as buttons 16 and 17, including the
            ' write of OFF when the colour is neither Gray nor Red.
            If ((indice_pulsante = 18)) Then

                If ((dispositivo.disp <> "DAT3011") And (dispositivo.disp <> "DAT3012")) Then

                    If (WDT_EN_p.BackColor = Color.Gray) Then
                        WDT_EN_p.BackColor = Color.Red
                        valoreA = 255

                    Else
                        If (WDT_EN_p.BackColor = Color.Red) Then
                            WDT_EN_p.BackColor = Color.Gray
                            valoreA = 0

                        End If

                    End If
                    .funzion_ter = &H5
                    .start_hi_ter = 0
                    ' Coil &H20 for this group, 0 for the DAT3148 pair, and 8 otherwise. This is
                    ' one below the previous two flags in each family.
                    If (dispositivo.disp = "DAT3130" Or dispositivo.disp = "DAT10188" Or dispositivo.disp = "DAT3188" Or dispositivo.disp = "DAT3140" Or dispositivo.disp = "DAT10130" Or dispositivo.disp = "DAT3138" Or dispositivo.disp = "DAT3116") Then
                        .start_low_ter = &H20
                    ElseIf (dispositivo.disp = "DAT3148" Or dispositivo.disp = "DAT10148") Then

                        .start_low_ter = 0
                    Else

                        .start_low_ter = &H8
                    End If
                    .n_reg_hi_ter = valoreA
                    .n_reg_low_ter = 0

                Else
                    'dispositivi DAT3011 e DAT3012
                    If (WDT_EN_p.BackColor = Color.Gray) Then

                        ' For example, coils = 6 switched on gives 7, and coils = 7 switched off
                        ' gives 6.
                        WDT_EN_p.BackColor = Color.Red
                        ' Same register &HA, using the bit of value 1.
                        .n_reg_hi_ter = coils + 1
                    Else
                        If (WDT_EN_p.BackColor = Color.Red) Then

                            WDT_EN_p.BackColor = Color.Gray
                            .n_reg_hi_ter = coils - 1
                        End If

                    End If
                    .funzion_ter = &H6
                    .start_hi_ter = 0
                    .start_low_ter = &HA

                    .n_reg_low_ter = 0
                End If
            End If


            ' Button 19 writes every output value in one request on DAT3022, DAT3024 and DAT3028.
            ' It uses function 16 from register &H16, one register per output. Every other model
            ' takes the single write in Case Else instead.
            If ((indice_pulsante = 19)) Then

                Select Case dispositivo.disp

                    Case "DAT3022"
                        ' Output values are sent in thousandths. For example, 4.5 gives 4500 =
                        ' &H1194, so the high byte is 17 and the low byte is 148.
                        valoreA = CDbl(Sync_0.Text) * 1000

                        valoreB = CDbl(Sync_1.Text) * 1000

                        ' Two registers from &H16 with four data bytes: output 0 goes to &H16 and
                        ' output 1 to &H17, in plain order.
                        .funzion_ter = &H10
                        .start_hi_ter = 0
                        .start_low_ter = &H16
                        .n_reg_hi_ter = 0
                        .n_reg_low_ter = 2
                        .byte_count_ter = 4

                        ' controlla_uscita_dispositivo sets controllo_uscita. When it is False,
                        ' the method returns before any byte is packed or sent.
                        Call controlla_uscita_dispositivo(valoreA, 0)
                        If (controllo_uscita = False) Then Exit Sub
                        ' Each call passes the output number along with its value in thousandths,
                        ' 0 for Sync_0 and 1 for Sync_1.
                        Call controlla_uscita_dispositivo(valoreB, 1)
                        If (controllo_uscita = False) Then Exit Sub
                        ' Each value is split high byte first, the byte order Modbus uses for
                        ' registers. For example, 10 gives 10000 = &H2710, so bite_val(0) is 39
                        ' and bite_val(1) is 16.
                        .bite_val(0) = Int(valoreA / &H100)
                        .bite_val(1) = valoreA - (.bite_val(0) * &H100)
                        .bite_val(2) = Int(valoreB / &H100)
                        .bite_val(3) = valoreB - (.bite_val(2) * &H100)

                    ' DAT3024 sends four consecutive registers from &H16, eight bytes in all, in
                    ' plain channel order: output n is at &H16 + n.
                    Case "DAT3024"
                        valoreA = CDbl(Sync_0.Text) * 1000
                        valoreB = CDbl(Sync_1.Text) * 1000
                        valoreC = CDbl(Sync_2.Text) * 1000
                        valoreD = CDbl(Sync_3.Text) * 1000

                        .funzion_ter = &H10
                        .start_hi_ter = 0
                        .start_low_ter = &H16
                        .n_reg_hi_ter = 0
                        .n_reg_low_ter = 4
                        .byte_count_ter = 8

                        ' All four checks run before any byte is packed, so one out-of-range
                        ' output cancels the whole write, not just its own register.
                        Call controlla_uscita_dispositivo(valoreA, 0)
                        If (controllo_uscita = False) Then Exit Sub
                        Call controlla_uscita_dispositivo(valoreB, 1)
                        If (controllo_uscita = False) Then Exit Sub
                        Call controlla_uscita_dispositivo(valoreC, 2)
                        If (controllo_uscita = False) Then Exit Sub
                        Call controlla_uscita_dispositivo(valoreD, 3)
                        If (controllo_uscita = False) Then Exit Sub

                        .bite_val(0) = Int(valoreA / &H100)
                        .bite_val(1) = valoreA - (.bite_val(0) * &H100)
                        .bite_val(2) = Int(valoreB / &H100)
                        .bite_val(3) = valoreB - (.bite_val(2) * &H100)
                        .bite_val(4) = Int(valoreC / &H100)
                        .bite_val(5) = valoreC - (.bite_val(4) * &H100)
                        .bite_val(6) = Int(valoreD / &H100)
                        .bite_val(7) = valoreD - (.bite_val(6) * &H100)

                    ' DAT3028 writes eight registers, sixteen bytes, from &H16, and all eight
                    ' checks have to pass before packing starts.
                    Case "DAT3028"
                        valoreA = CDbl(Sync_0.Text) * 1000
                        valoreB = CDbl(Sync_1.Text) * 1000
                        valoreC = CDbl(Sync_2.Text) * 1000
                        valoreD = CDbl(Sync_3.Text) * 1000
                        valoreE = CDbl(Sync_4.Text) * 1000
                        valoreF = CDbl(Sync_5.Text) * 1000
                        valoreG = CDbl(Sync_6.Text) * 1000
                        valoreH = CDbl(Sync_7.Text) * 1000

                        .funzion_ter = &H10
                        .start_hi_ter = 0
                        .start_low_ter = &H16
                        .n_reg_hi_ter = 0
                        .n_reg_low_ter = 8
                        .byte_count_ter = 16
                        Call controlla_uscita_dispositivo(valoreA, 0)
                        If (controllo_uscita = False) Then Exit Sub
                        Call controlla_uscita_dispositivo(valoreB, 1)
                        If (controllo_uscita = False) Then Exit Sub
                        Call controlla_uscita_dispositivo(valoreC, 2)
                        If (controllo_uscita = False) Then Exit Sub
                        Call controlla_uscita_dispositivo(valoreD, 3)
                        If (controllo_uscita = False) Then Exit Sub
                        Call controlla_uscita_dispositivo(valoreE, 4)
                        If (controllo_uscita = False) Then Exit Sub
                        Call controlla_uscita_dispositivo(valoreF, 5)
                        If (controllo_uscita = False) Then Exit Sub
                        Call controlla_uscita_dispositivo(valoreG, 6)
                        If (controllo_uscita = False) Then Exit Sub
                        Call controlla_uscita_dispositivo(valoreH, 7)
                        If (controllo_uscita = False) Then Exit Sub
                        ' The eight registers from &H16 take the channels in the order 0, 2, 4, 6,
                        ' 1, 3, 5, 7. This matches the single-channel DAT3028 addresses used by
                        ' buttons 48 to 55, where channel 0 is at &HE and channel 1 is at &H12.
                        ' Changing one ordering without the other would send values to the wrong
                        ' outputs.
                        .bite_val(0) = Int(valoreA / &H100)
                        .bite_val(1) = valoreA - (.bite_val(0) * &H100)
                        .bite_val(2) = Int(valoreC / &H100)
                        .bite_val(3) = valoreC - (.bite_val(2) * &H100)
                        .bite_val(4) = Int(valoreE / &H100)
                        .bite_val(5) = valoreE - (.bite_val(4) * &H100)
                        .bite_val(6) = Int(valoreG / &H100)
                        .bite_val(7) = valoreG - (.bite_val(6) * &H100)
                        ' bite_val(8) starts the fifth register, &H1A, which holds output 1.
                        ' Outputs 3, 5 and 7 follow at &H1B, &H1C and &H1D.
                        .bite_val(8) = Int(valoreB / &H100)
                        .bite_val(9) = valoreB - (.bite_val(8) * &H100)
                        .bite_val(10) = Int(valoreD / &H100)
                        .bite_val(11) = valoreD - (.bite_val(10) * &H100)
                        .bite_val(12) = Int(valoreF / &H100)
                        .bite_val(13) = valoreF - (.bite_val(12) * &H100)
                        .bite_val(14) = Int(valoreH / &H100)
                        .bite_val(15) = valoreH - (.bite_val(14) * &H100)

                    Case Else

                        ' Other models get a single write of &HCA to register 0, sent to unit
                        ' address &HFF instead of the selected unit.
                        .indirizzo_ter = &HFF
                        valoreA = &HCA
                        .funzion_ter = &H6
                        .start_hi_ter = 0
                        .start_low_ter = 0
                        .n_reg_hi_ter = 0
                        .n_reg_low_ter = valoreA
                End Select
            End If

            ' Buttons 20 to 27 toggle digital outputs 0 to 7 from the colours of B_dig_out0 to
            ' B_dig_out7. Only buttons 20 to 22 have a register-bit form for DAT3011 and DAT3012.
            If ((indice_pulsante = 20)) Then

                If ((dispositivo.disp <> "DAT3011") And (dispositivo.disp <> "DAT3012")) Then

                    ' A colour other than Gray or Red leaves valoreA at 0, and the coil is written
                    ' OFF.
                    If (B_dig_out0.BackColor = Color.Gray) Then
                        B_dig_out0.BackColor = Color.Red
                        valoreA = 255
                    Else
                        If (B_dig_out0.BackColor = Color.Red) Then
                            B_dig_out0.BackColor = Color.Gray
                            valoreA = 0

                        End If
                    End If
                    .funzion_ter = &H5
                    .start_hi_ter = 0
                    ' DAT3116 places its output coils 8 higher, at &H18 to &H1F instead of &H10 to
                    ' &H17.
                    If (dispositivo.disp <> "DAT3116") Then
                        .start_low_ter = &H10
                    Else
                        .start_low_ter = &H18


                    End If
                    ' For example, turning output 0 on for a model other than DAT3116 sends
                    ' function 5, address &H0010 and value &HFF00.
                    .n_reg_hi_ter = valoreA
                    .n_reg_low_ter = 0
                Else
                    'DAT3011, 3012
                    If (B_dig_out0.BackColor = Color.Gray) Then
                        B_dig_out0.BackColor = Color.Red

                        ' Here valoreA is only the bit value, and the request takes the new
                        ' register value from d_o plus the bit. For example, d_o = 2 turned on
                        ' gives 3, which is sent as &H0300 to register 9.
                        valoreA = 1
                        ' DAT3011 and DAT3012 keep their digital outputs as bits in register 9.
                        ' d_o must hold the current register value, and adding or subtracting the
                        ' output's bit (1, 2 or 4) assumes that bit is in the opposite state.
                        .n_reg_hi_ter = d_o + 1
                    Else
                        If (B_dig_out0.BackColor = Color.Red) Then
                            B_dig_out0.BackColor = Color.Gray

                            valoreA = 0
                            .n_reg_hi_ter = d_o - 1
                        End If

                    End If
                    ' Function 6 to register 9, with the output bits in the high byte and 0 in the
                    ' low byte.
                    .funzion_ter = &H6
                    .start_hi_ter = 0
                    .start_low_ter = &H9

                    .n_reg_low_ter = 0
                End If
            End If

            ' Button 21 is output 1: coil &H11, or &H19 on DAT3116, or the bit of value 2 in
            ' register 9 on DAT3011 and DAT3012.
            If ((indice_pulsante = 21)) Then

                If ((dispositivo.disp <> "DAT3011") And (dispositivo.disp <> "DAT3012")) Then

                    If (B_dig_out1.BackColor = Color.Gray) Then
                        B_dig_out1.BackColor = Color.Red
                        valoreA = 255
                    Else
                        If (B_dig_out1.BackColor = Color.Red) Then
                            B_dig_out1.BackColor = Color.Gray
                            valoreA = 0

                        End If

                    End If
                    .funzion_ter = &H5
                    .start_hi_ter = 0
                    If (dispositivo.disp <> "DAT3116") Then
                        .start_low_ter = &H11
                    Else
                        .start_low_ter = &H19


                    End If
                    .n_reg_hi_ter = valoreA
                    .n_reg_low_ter = 0
                Else
                    'DAT3011, 3012
                    If (B_dig_out1.BackColor = Color.Gray) Then
                        B_dig_out1.BackColor = Color.Red

                        ' For example, d_o = 1 turned on gives 3.
                        valoreA = 2

                        ' Output 1 uses the bit of value 2 in register 9.
                        .n_reg_hi_ter = d_o + 2
                    Else
                        If (B_dig_out1.BackColor = Color.Red) Then
                            B_dig_out1.BackColor = Color.Gray

                            valoreA = 0
                            .n_reg_hi_ter = d_o - 2
                        End If

                    End If
                    .funzion_ter = &H6
                    .start_hi_ter = 0
                    .start_low_ter = &H9


                    .n_reg_low_ter = 0
                End If
            End If

            ' Button 22 is output 2: coil &H12, or &H1A on DAT3116, or the bit of value 4 in
            ' register 9.
            If ((indice_pulsante = 22)) Then
                If ((dispositivo.disp <> "DAT3011") And (dispositivo.disp <> "DAT3012")) Then

                    If (B_dig_out2.BackColor = Color.Gray) Then
                        B_dig_out2.BackColor = Color.Red
                        valoreA = 255
                    Else
                        If (B_dig_out2.BackColor = Color.Red) Then
                            B_dig_out2.BackColor = Color.Gray
                            valoreA = 0
                        End If

                    End If
                    .funzion_ter = &H5
                    .start_hi_ter = 0
                    If (dispositivo.disp <> "DAT3116") Then
                        .start_low_ter = &H12
                    Else
                        .start_low_ter = &H1A


                    End If
                    .n_reg_hi_ter = valoreA
                    .n_reg_low_ter = 0
                Else
                    'DAT3011, 3012
                    If (B_dig_out2.BackColor = Color.Gray) Then
                        B_dig_out2.BackColor = Color.Red

                        valoreA = 4

                        ' Output 2 uses the bit of value 4 in register 9.
                        .n_reg_hi_ter = d_o + 4
                    Else
                        If (B_dig_out2.BackColor = Color.Red) Then
                            B_dig_out2.BackColor = Color.Gray

                            valoreA = 0

                            ' For example, d_o = 7 turned off gives 3.
                            .n_reg_hi_ter = d_o - 4
                        End If

                    End If
                    .funzion_ter = &H6
                    .start_hi_ter = 0
                    .start_low_ter = &H9


                    .n_reg_low_ter = 0
                End If
            End If

            If ((indice_pulsante = 23)) Then

                ' Outputs 3 to 7 have no DAT3011/DAT3012 branch, so they are always sent as
                ' function 5 coil writes.
                If (B_dig_out3.BackColor = Color.Gray) Then
                    B_dig_out3.BackColor = Color.Red
                    valoreA = 255
                Else
                    If (B_dig_out3.BackColor = Color.Red) Then
                        B_dig_out3.BackColor = Color.Gray
                        valoreA = 0

                    End If

                End If
                .funzion_ter = &H5
                .start_hi_ter = 0
                ' Output 3 is coil &H13, or &H1B on DAT3116.
                If (dispositivo.disp <> "DAT3116") Then
                    .start_low_ter = &H13

                Else
                    .start_low_ter = &H1B


                End If
                .n_reg_hi_ter = valoreA
                .n_reg_low_ter = 0
            End If

            ' Output 4 uses the same toggle as output 3, at coil &H14, or &H1C on DAT3116.
            If ((indice_pulsante = 24)) Then

                If (B_dig_out4.BackColor = Color.Gray) Then
                    B_dig_out4.BackColor = Color.Red
                    valoreA = 255
                Else
                    If (B_dig_out4.BackColor = Color.Red) Then
                        B_dig_out4.BackColor = Color.Gray
                        valoreA = 0
                    End If


                End If
                .funzion_ter = &H5
                .start_hi_ter = 0
                If (dispositivo.disp <> "DAT3116") Then
                    .start_low_ter = &H14

                Else
                    .start_low_ter = &H1C


                End If
                .n_reg_hi_ter = valoreA
                .n_reg_low_ter = 0
            End If

            ' Output 5 is coil &H15, or &H1D on DAT3116.
            If ((indice_pulsante = 25)) Then

                If (B_dig_out5.BackColor = Color.Gray) Then
                    B_dig_out5.BackColor = Color.Red
                    valoreA = 255
                Else
                    If (B_dig_out5.BackColor = Color.Red) Then
                        B_dig_out5.BackColor = Color.Gray
                        valoreA = 0
                    End If

                End If
                .funzion_ter = &H5
                .start_hi_ter = 0
                If (dispositivo.disp <> "DAT3116") Then
                    .start_low_ter = &H15

                Else
                    .start_low_ter = &H1D
                End If
                .n_reg_hi_ter = valoreA
                .n_reg_low_ter = 0
            End If

            ' Output 6 is coil &H16, or &H1E on DAT3116.
            If ((indice_pulsante = 26)) Then

                If (B_dig_out6.BackColor = Color.Gray) Then
                    B_dig_out6.BackColor = Color.Red
                    valoreA = 255
                Else
                    If (B_dig_out6.BackColor = Color.Red) Then
                        B_dig_out6.BackColor = Color.Gray
                        valoreA = 0
                    End If

                End If
                .funzion_ter = &H5
                .start_hi_ter = 0
                If (dispositivo.disp <> "DAT3116") Then
                    .start_low_ter = &H16

                Else
                    .start_low_ter = &H1E
                End If
                .n_reg_hi_ter = valoreA
                .n_reg_low_ter = 0
            End If

            ' Output 7 is coil &H17, or &H1F on DAT3116. Buttons 69 to 76 use coils &H10 to &H17
            ' again for B_dig_out8 to B_dig_out15.
            If ((indice_pulsante = 27)) Then

                If (B_dig_out7.BackColor = Color.Gray) Then
                    B_dig_out7.BackColor = Color.Red
                    valoreA = 255
                Else
                    If (B_dig_out7.BackColor = Color.Red) Then
                        B_dig_out7.BackColor = Color.Gray
                        valoreA = 0
                    End If

                End If
                .funzion_ter = &H5
                .start_hi_ter = 0
                If (dispositivo.disp <> "DAT3116") Then
                    .start_low_ter = &H17

                Else
                    .start_low_ter = &H1F
                End If
                .n_reg_hi_ter = valoreA
                .n_reg_low_ter = 0
            End If

            If ((indice_pulsante = 28 Or indice_pulsante = 29)) Then
                If (dispositivo.disp <> "DAT3116") Then

                    ' hextodec reads two hex digits and leaves the result in valore_decimale, so
                    ' each call must be read before the next one overwrites it. On these models
                    ' one register at &HB holds power-up in the high byte and safe in the low
                    ' byte, so buttons 28 and 29 send the same request.
                    Call hextodec(pup_value.Text, 2)
                    ' For example, pup_value A5 and safe_value 0F give 165 and 15, which are sent
                    ' together as &HA50F.
                    valoreA = valore_decimale

                    Call hextodec(safe_value.Text, 2)
                    valoreB = valore_decimale

                    .funzion_ter = &H6
                    .start_hi_ter = 0
                    .start_low_ter = &HB
                    .n_reg_hi_ter = valoreA
                    .n_reg_low_ter = valoreB
                Else
                    ' DAT3116 has a second bank of 8 outputs. The B field goes in the high byte
                    ' and the first bank in the low byte. Power-up values go to &HD and safe
                    ' values to &HB.
                    If (indice_pulsante = 28) Then
                        Call hextodec(pup_value.Text, 2)
                        valoreB = valore_decimale

                        Call hextodec(pup_value_B.Text, 2)
                        valoreA = valore_decimale
                        .funzion_ter = &H6
                        .start_hi_ter = 0
                        .start_low_ter = &HD
                        .n_reg_hi_ter = valoreA
                        .n_reg_low_ter = valoreB

                    End If
                    ' The safe_value fields follow the pup_value layout: safe_value_B goes in the
                    ' high byte and safe_value in the low byte, and both go to register &HB.
                    If (indice_pulsante = 29) Then
                        Call hextodec(safe_value.Text, 2)
                        valoreB = valore_decimale

                        Call hextodec(safe_value_B.Text, 2)
                        valoreA = valore_decimale

                        .funzion_ter = &H6
                        .start_hi_ter = 0
                        .start_low_ter = &HB
                        .n_reg_hi_ter = valoreA
                        .n_reg_low_ter = valoreB
                    End If
                End If
            End If

            ' Button 30 routes a write that depends on the model. DAT3011 and DAT3012 take
            ' register 8 with l_f, and DAT10188 and DAT10130 take register &HD. DAT3130 and
            ' DAT3140 take four coils from 8 with function 15. Every other model takes register
            ' 11.
            If ((indice_pulsante = 30)) Then

                ' valoreA is 0 in every branch here, so it only fills the zero halves of each
                ' write and the coil data byte.
                valoreA = 0
                .funzion_ter = &H6
                .start_hi_ter = 0
                .n_reg_hi_ter = 0
                Select Case dispositivo.disp

                    Case "DAT3011", "DAT3012"
                        .start_low_ter = 8
                        ' Register 8 on these models carries l_f in the high byte plus bits 8 to
                        ' 10 of d_i moved down. For example, d_i = &H0523 adds 5.
                        .n_reg_hi_ter = l_f + Int((d_i And &H700) / &H100)
                        '/20.12.2012
                        .n_reg_low_ter = valoreA

                    Case "DAT10188", "DAT10130"
                        .start_low_ter = &HD
                        '20.12.2012
                        .n_reg_low_ter = l_f
                        ' These two models take l_f in the low byte of register &HD and 0 in the
                        ' high byte. Button 31 swaps the two.
                        .n_reg_hi_ter = valoreA
                        '20.12.2012

                    Case "DAT3130", "DAT3140"
                        ' Function 15 (&HF) writes several coils at once. Here 4 coils from
                        ' address 8 are all set to 0 from a single data byte.
                        .funzion_ter = &HF
                        ' In the single data byte, bit 0 maps to coil 8 and bit 3 to coil 11, so a
                        ' byte of 0 writes all four OFF.
                        .start_hi_ter = 0
                        .start_low_ter = 8
                        .n_reg_hi_ter = 0
                        .n_reg_low_ter = 4
                        .byte_count_ter = 1
                        .bite_val(0) = valoreA

                    Case Else
                        ' Other models get 0 written to register 11.
                        .start_low_ter = 11
                        .n_reg_low_ter = valoreA

                End Select
            End If


            ' Button 31 is the counterpart of button 30 for l_r, with the same model groups. Other
            ' models use register &HC instead of 11, and DAT3130 and DAT3140 start at coil 4
            ' instead of 8.
            If ((indice_pulsante = 31)) Then
                valoreA = 0
                .funzion_ter = &H6
                .start_hi_ter = 0
                .n_reg_hi_ter = 0
                Select Case dispositivo.disp

                    Case "DAT3011", "DAT3012"
                        .start_low_ter = 8
                        ' valoreA is 0, so the high byte is just bits 8 to 10 of d_i, as in button
                        ' 30, and l_r goes in the low byte.
                        .n_reg_hi_ter = valoreA + Int((d_i And &H700) / &H100)
                        '/ 20.12.2012
                        .n_reg_low_ter = l_r

                    ' Here l_r goes in the high byte and 0 in the low byte, the reverse of where
                    ' button 30 puts l_f.
                    Case "DAT10188", "DAT10130"
                        .start_low_ter = &HD
                        .n_reg_low_ter = valoreA
                        .n_reg_hi_ter = l_r

                    Case "DAT3130", "DAT3140"
                        .funzion_ter = &HF
                        .start_hi_ter = 0
                        ' Same 4-coil clear as button 30, starting at coil 4.
                        .start_low_ter = 4
                        .n_reg_hi_ter = 0
                        .n_reg_low_ter = 4
                        .byte_count_ter = 1
                        .bite_val(0) = valoreA

                    ' Other models get 0 written to register &HC, one above button 30's register
                    ' 11.
                    Case Else
                        .start_low_ter = &HC
                        .n_reg_low_ter = valoreA

                End Select
            End If

            If ((indice_pulsante = 32)) Then
                ' Sent to unit address &HFF, writing 0 to register 0.
                .indirizzo_ter = &HFF
                valoreA = 0
                .funzion_ter = &H6
                .start_hi_ter = 0
                .start_low_ter = 0
                .n_reg_hi_ter = 0
                .n_reg_low_ter = valoreA
            End If

            If ((indice_pulsante = 33)) Then
                ' Checked sends &HFF in the high byte, giving the coil ON value &HFF00. Buttons 33
                ' to 40 map Enc0 to Enc7 onto coils 8 to &HF.
                If Enc0.Checked = True Then
                    valoreA = &HFF

                Else
                    valoreA = 0

                End If
                .funzion_ter = &H5
                .start_hi_ter = 0
                .start_low_ter = 8
                .n_reg_hi_ter = valoreA
                .n_reg_low_ter = 0
            End If

            ' Enc1 drives coil 9. Checked sends &HFF00 and unchecked sends 0, and Enc2 to Enc7
            ' follow on coils &HA to &HF in order.
            If ((indice_pulsante = 34)) Then
                If Enc1.Checked = True Then
                    valoreA = &HFF

                Else
                    valoreA = 0

                End If
                .funzion_ter = &H5
                .start_hi_ter = 0
                .start_low_ter = 9
                .n_reg_hi_ter = valoreA
                .n_reg_low_ter = 0
            End If

            If ((indice_pulsante = 35)) Then
                If Enc2.Checked = True Then
                    valoreA = &HFF

                Else
                    valoreA = 0

                End If
                .funzion_ter = &H5
                .start_hi_ter = 0
                .start_low_ter = &HA
                .n_reg_hi_ter = valoreA
                .n_reg_low_ter = 0
            End If

            If ((indice_pulsante = 36)) Then
                If Enc3.Checked = True Then
                    valoreA = &HFF

                Else
                    valoreA = 0

                End If
                .funzion_ter = &H5
                .start_hi_ter = 0
                .start_low_ter = &HB
                .n_reg_hi_ter = valoreA
                .n_reg_low_ter = 0
            End If

            If ((indice_pulsante = 37)) Then
                If Enc4.Checked = True Then
                    valoreA = &HFF

                Else
                    valoreA = 0

                End If
                .funzion_ter = &H5
                .start_hi_ter = 0
                .start_low_ter = &HC
                .n_reg_hi_ter = valoreA
                .n_reg_low_ter = 0
            End If

            If ((indice_pulsante = 38)) Then
                If Enc5.Checked = True Then
                    valoreA = &HFF

                Else
                    valoreA = 0

                End If
                .funzion_ter = &H5
                .start_hi_ter = 0
                .start_low_ter = &HD
                .n_reg_hi_ter = valoreA
                .n_reg_low_ter = 0
            End If

            If ((indice_pulsante = 39)) Then
                If Enc6.Checked = True Then
                    valoreA = &HFF

                Else
                    valoreA = 0

                End If
                .funzion_ter = &H5
                .start_hi_ter = 0
                .start_low_ter = &HE
                .n_reg_hi_ter = valoreA
                .n_reg_low_ter = 0
            End If

            If ((indice_pulsante = 40)) Then
                If Enc7.Checked = True Then
                    valoreA = &HFF

                Else
                    valoreA = 0

                End If
                .funzion_ter = &H5
                .start_hi_ter = 0
                .start_low_ter = &HF
                .n_reg_hi_ter = valoreA
                .n_reg_low_ter = 0
            End If
            ' Button 41 zeroes a block. Most models get eight registers from &HE written as zero
            ' with function 16, the same range that buttons 48 to 55 address one at a time.
            If indice_pulsante = 41 Then
                If (dispositivo.disp <> "DAT3011" And dispositivo.disp <> "DAT3012") Then
                    valoreA = 0
                    ' Eight registers from &HE, 16 bytes, all zero.
                    .funzion_ter = &H10
                    .start_hi_ter = 0
                    .start_low_ter = &HE
                    .n_reg_hi_ter = 0
                    .n_reg_low_ter = 8
                    .byte_count_ter = 16
                    ' The loop fills all sixteen data bytes, two for each register, with the 0
                    ' held in valoreA.
                    For indice As Integer = 0 To 15

                        .bite_val(indice) = valoreA
                    Next
                Else
                    '20.12.2012
                    If dispositivo.disp = "DAT3011" Then
                        ' DAT3011 writes &H0700 and DAT3012 writes &H0F00 to register &H04B3. For
                        ' example, &H0700 splits into high byte 7 and low byte 0.
                        valoreA = &H700
                    End If
                    If dispositivo.disp = "DAT3012" Then
                        valoreA = &HF00
                    End If
                    ' Function 6 to address &H04B3 = 4 * 256 + 179 = 1203.
                    .funzion_ter = &H6
                    .start_hi_ter = &H4
                    .start_low_ter = &HB3   'azzeramento memoria archivio nella versione D

                    ' For DAT3012, &HF00 splits into high byte 15 and low byte 0.
                    .n_reg_hi_ter = Int(valoreA / &H100)
                    .n_reg_low_ter = valoreA - (.n_reg_hi_ter * &H100)
                End If
            End If

            If ((indice_pulsante = 42)) Then
                ' A_res_c0 to A_res_c4 map onto coils 3 to 7 for buttons 42 to 46.
                If A_res_c0.Checked = True Then
                    valoreA = &HFF

                Else
                    valoreA = 0

                End If
                ' Function 5 on coil 3: a checked A_res_c0 sends &HFF00 and an unchecked one sends
                ' 0.
                .funzion_ter = &H5
                .start_hi_ter = 0
                .start_low_ter = 3
                .n_reg_hi_ter = valoreA
                .n_reg_low_ter = 0
            End If

            If ((indice_pulsante = 43)) Then
                If A_res_c1.Checked = True Then
                    valoreA = &HFF

                Else
                    valoreA = 0

                End If
                .funzion_ter = &H5
                .start_hi_ter = 0
                .start_low_ter = 4
                .n_reg_hi_ter = valoreA
                .n_reg_low_ter = 0
            End If

            If ((indice_pulsante = 44)) Then
                If A_res_c2.Checked = True Then
                    valoreA = &HFF

                Else
                    valoreA = 0

                End If
                .funzion_ter = &H5
                .start_hi_ter = 0
                .start_low_ter = 5
                .n_reg_hi_ter = valoreA
                .n_reg_low_ter = 0
            End If

            If ((indice_pulsante = 45)) Then
                If A_res_c3.Checked = True Then
                    valoreA = &HFF

                Else
                    valoreA = 0

                End If
                .funzion_ter = &H5
                .start_hi_ter = 0
                .start_low_ter = 6
                .n_reg_hi_ter = valoreA
                .n_reg_low_ter = 0
            End If

            If ((indice_pulsante = 46)) Then
                If A_res_c4.Checked = True Then
                    valoreA = &HFF

                Else
                    valoreA = 0

                End If
                .funzion_ter = &H5
                .start_hi_ter = 0
                .start_low_ter = &H7
                .n_reg_hi_ter = valoreA
                .n_reg_low_ter = 0
            End If

            If ((indice_pulsante = 47)) Then
                ' The two hex digits of ch_en go to register &HB as a single value.
                valoreA = hextodec(ch_en.Text, 2)
                ' Function 6 to register &HB, with the two-digit value in the low byte and 0 above
                ' it.
                .funzion_ter = &H6
                .start_hi_ter = 0
                .start_low_ter = &HB
                .n_reg_hi_ter = 0
                .n_reg_low_ter = valoreA
            End If

            If ((indice_pulsante = 48)) Then

                ' Single-channel output write in thousandths, split into high and low bytes after
                ' the range check. DAT3028 uses the interleaved addresses &HE, &H12, &HF, &H13,
                ' &H10, &H14, &H11, &H15 for channels 0 to 7. Other models use &HE to &H15 in
                ' channel order.
                valoreA = CDbl(Misura_0.Text) * 1000

                .funzion_ter = &H6
                .start_hi_ter = 0

                ' Both cases give &HE, so channel 0 has the same address on every model.
                Select Case dispositivo.disp
                    Case "DAT3028"
                        .start_low_ter = &HE

                    Case Else
                        .start_low_ter = &HE

                End Select
                ' controlla_uscita_dispositivo receives the value already scaled to thousandths,
                ' so its limits apply to the scaled number, not to the text as typed.
                Call controlla_uscita_dispositivo(valoreA, 0)
                If (controllo_uscita = False) Then Exit Sub
                .n_reg_hi_ter = Int(valoreA / &H100)
                .n_reg_low_ter = valoreA - (.n_reg_hi_ter * &H100)

            End If

            If ((indice_pulsante = 49)) Then

                ' Misura_1 is scaled like Misura_0. For example, 1.25 gives 1250 = &H04E2, so the
                ' high byte is 4 and the low byte is 226.
                valoreA = CDbl(Misura_1.Text) * 1000

                .funzion_ter = &H6
                .start_hi_ter = 0
                Select Case dispositivo.disp
                    Case "DAT3028"
                        .start_low_ter = &H12

                    Case Else
                        .start_low_ter = &HF

                End Select
                Call controlla_uscita_dispositivo(valoreA, 1)
                If (controllo_uscita = False) Then Exit Sub
                .n_reg_hi_ter = Int(valoreA / &H100)
                .n_reg_low_ter = valoreA - (.n_reg_hi_ter * &H100)

            End If

            If ((indice_pulsante = 50)) Then

                valoreA = CDbl(Misura_2.Text) * 1000
                .funzion_ter = &H6
                .start_hi_ter = 0
                Select Case dispositivo.disp
                    Case "DAT3028"
                        .start_low_ter = &HF

                    Case Else
                        .start_low_ter = &H10

                End Select
                Call controlla_uscita_dispositivo(valoreA, 2)
                If (controllo_uscita = False) Then Exit Sub
                .n_reg_hi_ter = Int(valoreA / &H100)
                .n_reg_low_ter = valoreA - (.n_reg_hi_ter * &H100)

            End If

            If ((indice_pulsante = 51)) Then

                valoreA = CDbl(Misura_3.Text) * 1000
                .funzion_ter = &H6
                .start_hi_ter = 0
                Select Case dispositivo.disp
                    Case "DAT3028"
                        .start_low_ter = &H13

                    Case Else
                        .start_low_ter = &H11
                End Select
                Call controlla_uscita_dispositivo(valoreA, 3)
                If (controllo_uscita = False) Then Exit Sub
                .n_reg_hi_ter = Int(valoreA / &H100)
                .n_reg_low_ter = valoreA - (.n_reg_hi_ter * &H100)

            End If

            ' Channels 4 and 5 are the only single-channel writes with a separate branch for
            ' DAT3011 and DAT3012. Both branches still run the same range check and byte split.
            If ((indice_pulsante = 52)) Then

                If ((dispositivo.disp <> "DAT3011") And (dispositivo.disp <> "DAT3012")) Then

                    valoreA = CDbl(Misura_4.Text) * 1000

                    .funzion_ter = &H6
                    .start_hi_ter = 0

                    Select Case dispositivo.disp
                        Case "DAT3028"
                            .start_low_ter = &H10

                        Case Else
                            .start_low_ter = &H12

                    End Select
                    Call controlla_uscita_dispositivo(valoreA, 4)
                    If (controllo_uscita = False) Then Exit Sub

                    .n_reg_hi_ter = Int(valoreA / &H100)
                    .n_reg_low_ter = valoreA - (.n_reg_hi_ter * &H100)

                Else

                    ' DAT3011 and DAT3012 take channels 4 and 5 at registers &H20 and &H21.
                    valoreA = CDbl(Misura_4.Text) * 1000

                    .funzion_ter = &H6
                    .start_hi_ter = 0
                    .start_low_ter = &H20
                    Call controlla_uscita_dispositivo(valoreA, 4)
                    If (controllo_uscita = False) Then Exit Sub

                    .n_reg_hi_ter = Int(valoreA / &H100)
                    .n_reg_low_ter = valoreA - (.n_reg_hi_ter * &H100)

                End If

            End If

            If ((indice_pulsante = 53)) Then

                If ((dispositivo.disp <> "DAT3011") And (dispositivo.disp <> "DAT3012")) Then

                    valoreA = CDbl(Misura_5.Text) * 1000
                    .funzion_ter = &H6
                    .start_hi_ter = 0
                    Select Case dispositivo.disp
                        Case "DAT3028"
                            .start_low_ter = &H14

                        Case Else
                            .start_low_ter = &H13
                    End Select
                    Call controlla_uscita_dispositivo(valoreA, 5)
                    If (controllo_uscita = False) Then Exit Sub

                    .n_reg_hi_ter = Int(valoreA / &H100)
                    .n_reg_low_ter = valoreA - (.n_reg_hi_ter * &H100)

                Else

                    ' Same thousandths split as every output write. For example, 0.5 gives 500 =
                    ' &H01F4, so the high byte is 1 and the low byte is 244.
                    valoreA = CDbl(Misura_5.Text) * 1000

                    .funzion_ter = &H6
                    .start_hi_ter = 0
                    .start_low_ter = &H21
                    Call controlla_uscita_dispositivo(valoreA, 5)
                    If (controllo_uscita = False) Then Exit Sub

                    .n_reg_hi_ter = Int(valoreA / &H100)
                    .n_reg_low_ter = valoreA - (.n_reg_hi_ter * &H100)
                End If
            End If

            ' Channel 6 is at &H11 on DAT3028 and &H14 on other models, with no separate
            ' DAT3011/DAT3012 branch.
            If ((indice_pulsante = 54)) Then

                valoreA = CDbl(Misura_6.Text) * 1000

                .funzion_ter = &H6
                .start_hi_ter = 0
                Select Case dispositivo.disp
                    Case "DAT3028"
                        .start_low_ter = &H11

                    Case Else
                        .start_low_ter = &H14
                End Select
                Call controlla_uscita_dispositivo(valoreA, 6)
                If (controllo_uscita = False) Then Exit Sub
                .n_reg_hi_ter = Int(valoreA / &H100)
                .n_reg_low_ter = valoreA - (.n_reg_hi_ter * &H100)
            End If

            ' Both cases give &H15, so channel 7, like channel 0, has the same address on every
            ' model.
            If ((indice_pulsante = 55)) Then

                valoreA = CDbl(Misura_7.Text) * 1000
                .funzion_ter = &H6
                .start_hi_ter = 0
                Select Case dispositivo.disp
                    Case "DAT3028"
                        .start_low_ter = &H15

                    Case Else
                        .start_low_ter = &H15
                End Select
                Call controlla_uscita_dispositivo(valoreA, 7)
                If (controllo_uscita = False) Then Exit Sub
                .n_reg_hi_ter = Int(valoreA / &H100)
                .n_reg_low_ter = valoreA - (.n_reg_hi_ter * &H100)
            End If

            ' If out_alarm is unchecked, valoreA keeps the 0 set at the top, so coil &H23 is
            ' written OFF. A checked box sends &HFF00, which is ON.
            If ((indice_pulsante = 56)) Then

                If (out_alarm.Checked = True) Then

                    valoreA = &HFF
                End If
                .funzion_ter = &H5
                .start_hi_ter = 0

                .start_low_ter = &H23
                .n_reg_hi_ter = valoreA
                .n_reg_low_ter = 0
            End If

            ' Buttons 57 to 60 each write one output, from Sync_0 to Sync_3, with function 6.
            ' Button 19 writes these fields together in one request.
            If ((indice_pulsante = 57 Or indice_pulsante = 58 Or indice_pulsante = 59 Or indice_pulsante = 60)) Then

                If ((indice_pulsante = 57)) Then
                    valoreA = CDbl(Sync_0.Text) * 1000
                    ' The output-type combo chooses between two register banks. Index 0 uses &H16
                    ' plus the channel, any other index uses &H1E plus the channel. For example,
                    ' output 2 with type index 1 writes to &H20.
                    If (Cmb_inputtype0.SelectedIndex = 0) Then
                        .start_low_ter = &H16
                    Else
                        .start_low_ter = &H1E
                    End If
                    Call controlla_uscita_dispositivo(valoreA, 0)
                    If (controllo_uscita = False) Then Exit Sub
                End If

                If ((indice_pulsante = 58)) Then
                    valoreA = CDbl(Sync_1.Text) * 1000
                    If (Cmb_inputtype1.SelectedIndex = 0) Then
                        .start_low_ter = &H17
                    Else
                        .start_low_ter = &H1F
                    End If
                    Call controlla_uscita_dispositivo(valoreA, 1)
                    If (controllo_uscita = False) Then Exit Sub
                End If

                If ((indice_pulsante = 59)) Then
                    valoreA = CDbl(Sync_2.Text) * 1000
                    If (Cmb_inputtype2.SelectedIndex = 0) Then
                        .start_low_ter = &H18
                    Else
                        .start_low_ter = &H20
                    End If
                    Call controlla_uscita_dispositivo(valoreA, 2)
                    If (controllo_uscita = False) Then Exit Sub
                End If

                If ((indice_pulsante = 60)) Then
                    valoreA = CDbl(Sync_3.Text) * 1000
                    If (Cmb_inputtype3.SelectedIndex = 0) Then
                        .start_low_ter = &H19
                    Else
                        .start_low_ter = &H21
                    End If
                    Call controlla_uscita_dispositivo(valoreA, 3)
                    If (controllo_uscita = False) Then Exit Sub
                End If
                .funzion_ter = &H6
                .start_hi_ter = 0
                ' Whichever of buttons 57 to 60 ran leaves valoreA and start_low_ter set. Packing
                ' for all four is shared here.
                .n_reg_hi_ter = Int(valoreA / &H100)
                .n_reg_low_ter = valoreA - (.n_reg_hi_ter * &H100)
            End If

            ' Buttons 61 to 64 follow the pattern of buttons 57 to 60 for the Safe_0_3024iso to
            ' Safe_3_3024iso fields, sixteen registers higher: &H26 to &H29, or &H2E to &H31.
            If ((indice_pulsante = 61 Or indice_pulsante = 62 Or indice_pulsante = 63 Or indice_pulsante = 64)) Then

                If ((indice_pulsante = 61)) Then
                    ' Safe values use &H26 plus the channel for type index 0, and &H2E plus the
                    ' channel otherwise.
                    valoreA = CDbl(Safe_0_3024iso.Text) * 1000
                    If (Cmb_inputtype0.SelectedIndex = 0) Then
                        .start_low_ter = &H26
                    Else
                        .start_low_ter = &H2E
                    End If
                    Call controlla_uscita_dispositivo(valoreA, 0)
                    If (controllo_uscita = False) Then Exit Sub
                End If

                If ((indice_pulsante = 62)) Then
                    valoreA = CDbl(Safe_1_3024iso.Text) * 1000
                    If (Cmb_inputtype1.SelectedIndex = 0) Then
                        .start_low_ter = &H27
                    Else
                        .start_low_ter = &H2F
                    End If
                    Call controlla_uscita_dispositivo(valoreA, 1)
                    If (controllo_uscita = False) Then Exit Sub
                End If

                If ((indice_pulsante = 63)) Then
                    valoreA = CDbl(Safe_2_3024iso.Text) * 1000
                    If (Cmb_inputtype2.SelectedIndex = 0) Then
                        .start_low_ter = &H28
                    Else
                        .start_low_ter = &H30
                    End If
                    Call controlla_uscita_dispositivo(valoreA, 2)
                    If (controllo_uscita = False) Then Exit Sub
                End If

                If ((indice_pulsante = 64)) Then
                    valoreA = CDbl(Safe_3_3024iso.Text) * 1000
                    If (Cmb_inputtype3.SelectedIndex = 0) Then
                        .start_low_ter = &H29
                    Else
                        .start_low_ter = &H31
                    End If
                    Call controlla_uscita_dispositivo(valoreA, 3)
                    If (controllo_uscita = False) Then Exit Sub
                End If
                ' For example, Safe_2_3024iso at 2.5 with type index 1 writes 2500 = &H09C4 to
                ' register &H30.
                .funzion_ter = &H6
                .start_hi_ter = 0
                .n_reg_hi_ter = Int(valoreA / &H100)
                .n_reg_low_ter = valoreA - (.n_reg_hi_ter * &H100)
            End If

            ' Buttons 65 to 68 exist only for DAT3011 and DAT3012, at registers &H04C4 to &H04C7.
            ' On other models these indexes leave the request as inizializza set it.
            If ((dispositivo.disp = "DAT3011") Or (dispositivo.disp = "DAT3012")) Then
                ' Registers &H04C4 to &H04C7 take Sync_4, Sync_5, txt_safe_3011_0 and
                ' txt_safe_3011_1, in that order, each scaled to thousandths.
                If ((indice_pulsante = 65)) Then
                    valoreA = CDbl(Sync_4.Text) * 1000
                    .funzion_ter = &H6
                    .start_hi_ter = &H4
                    .start_low_ter = &HC4
                    ' Split in thousandths like the other outputs. For example, 1.2 gives 1200 =
                    ' &H04B0, so the high byte is 4 and the low byte is 176.
                    .n_reg_hi_ter = Int(valoreA / &H100)
                    .n_reg_low_ter = valoreA - (.n_reg_hi_ter * &H100)

                End If
                If ((indice_pulsante = 66)) Then
                    valoreA = CDbl(Sync_5.Text) * 1000
                    .funzion_ter = &H6
                    .start_hi_ter = &H4
                    .start_low_ter = &HC5
                    .n_reg_hi_ter = Int(valoreA / &H100)
                    .n_reg_low_ter = valoreA - (.n_reg_hi_ter * &H100)
                End If
                If ((indice_pulsante = 67)) Then
                    valoreA = CDbl(txt_safe_3011_0.Text) * 1000
                    .funzion_ter = &H6
                    .start_hi_ter = &H4
                    .start_low_ter = &HC6
                    .n_reg_hi_ter = Int(valoreA / &H100)
                    .n_reg_low_ter = valoreA - (.n_reg_hi_ter * &H100)
                End If
                If ((indice_pulsante = 68)) Then
                    valoreA = CDbl(txt_safe_3011_1.Text) * 1000
                    .funzion_ter = &H6
                    .start_hi_ter = &H4
                    .start_low_ter = &HC7
                    .n_reg_hi_ter = Int(valoreA / &H100)
                    .n_reg_low_ter = valoreA - (.n_reg_hi_ter * &H100)
                End If
            End If

            If ((indice = 19) And ((.indirizzo_ter < 1) Or (.indirizzo_ter > 247))) Then
                If (lingua_i = True) Then
                    MsgBox("Errore: indirizzo deve essere incluso tra 1 e 247", MsgBoxStyle.Exclamation)
                    Exit Sub
                ElseIf (lingua_e = True) Then
                    MsgBox("Error: address must be from 1 up to 247", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                Exit Sub
            End If

            If ((indice_pulsante = 69)) Then

                ' Buttons 69 to 76 drive coils &H10 to &H17 on every model, with no DAT3116
                ' offset.
                If (B_dig_out8.BackColor = Color.Gray) Then
                    B_dig_out8.BackColor = Color.Red
                    valoreA = 255
                Else
                    If (B_dig_out8.BackColor = Color.Red) Then
                        B_dig_out8.BackColor = Color.Gray
                        valoreA = 0

                    End If
                End If
                .funzion_ter = &H5
                .start_hi_ter = 0
                .start_low_ter = &H10

                .n_reg_hi_ter = valoreA
                .n_reg_low_ter = 0
            End If

            ' B_dig_out9 drives coil &H11, with the same Gray and Red toggle as B_dig_out8.
            If ((indice_pulsante = 70)) Then

                If (B_dig_out9.BackColor = Color.Gray) Then
                    B_dig_out9.BackColor = Color.Red
                    valoreA = 255
                Else
                    If (B_dig_out9.BackColor = Color.Red) Then
                        B_dig_out9.BackColor = Color.Gray
                        valoreA = 0

                    End If
                End If
                .funzion_ter = &H5
                .start_hi_ter = 0
                .start_low_ter = &H11

                .n_reg_hi_ter = valoreA
                .n_reg_low_ter = 0
            End If

            If ((indice_pulsante = 71)) Then

                If (B_dig_out10.BackColor = Color.Gray) Then
                    B_dig_out10.BackColor = Color.Red
                    valoreA = 255
                Else
                    If (B_dig_out10.BackColor = Color.Red) Then
                        B_dig_out10.BackColor = Color.Gray
                        valoreA = 0

                    End If
                End If
                .funzion_ter = &H5
                .start_hi_ter = 0
                .start_low_ter = &H12

                .n_reg_hi_ter = valoreA
                .n_reg_low_ter = 0
            End If

            If ((indice_pulsante = 72)) Then

                If (B_dig_out11.BackColor = Color.Gray) Then
                    B_dig_out11.BackColor = Color.Red
                    valoreA = 255
                Else
                    If (B_dig_out11.BackColor = Color.Red) Then
                        B_dig_out11.BackColor = Color.Gray
                        valoreA = 0

                    End If
                End If
                .funzion_ter = &H5
                .start_hi_ter = 0
                .start_low_ter = &H13

                .n_reg_hi_ter = valoreA
                .n_reg_low_ter = 0
            End If

            If ((indice_pulsante = 73)) Then

                If (B_dig_out12.BackColor = Color.Gray) Then
                    B_dig_out12.BackColor = Color.Red
                    valoreA = 255
                Else
                    If (B_dig_out12.BackColor = Color.Red) Then
                        B_dig_out12.BackColor = Color.Gray
                        valoreA = 0

                    End If
                End If
                .funzion_ter = &H5
                .start_hi_ter = 0
                .start_low_ter = &H14

                .n_reg_hi_ter = valoreA
                .n_reg_low_ter = 0
            End If

            If ((indice_pulsante = 74)) Then

                If (B_dig_out13.BackColor = Color.Gray) Then
                    B_dig_out13.BackColor = Color.Red
                    valoreA = 255
                Else
                    If (B_dig_out13.BackColor = Color.Red) Then
                        B_dig_out13.BackColor = Color.Gray
                        valoreA = 0

                    End If
                End If
                .funzion_ter = &H5
                .start_hi_ter = 0
                .start_low_ter = &H15

                .n_reg_hi_ter = valoreA
                .n_reg_low_ter = 0
            End If

            If ((indice_pulsante = 75)) Then

                If (B_dig_out14.BackColor = Color.Gray) Then
                    B_dig_out14.BackColor = Color.Red
                    valoreA = 255
                Else
                    If (B_dig_out14.BackColor = Color.Red) Then
                        B_dig_out14.BackColor = Color.Gray
                        valoreA = 0
                    End If

                End If
                .funzion_ter = &H5
                .start_hi_ter = 0
                .start_low_ter = &H16

                .n_reg_hi_ter = valoreA
                .n_reg_low_ter = 0
            End If

            ' B_dig_out15 drives coil &H17, the last coil of the &H10 to &H17 block.
            If ((indice_pulsante = 76)) Then

                If (B_dig_out15.BackColor = Color.Gray) Then
                    B_dig_out15.BackColor = Color.Red
                    valoreA = 255
                Else
                    If (B_dig_out15.BackColor = Color.Red) Then
                        B_dig_out15.BackColor = Color.Gray
                        valoreA = 0
                    End If

                End If
                .funzion_ter = &H5
                .start_hi_ter = 0
                .start_low_ter = &H17

                .n_reg_hi_ter = valoreA
                .n_reg_low_ter = 0
            End If

            ' The frame is built only after all field assignments above, so the order of the
            ' blocks does not matter as long as one block runs.
            Call crea_comando()

            ' controlla_dispositivo sets controllo. When it is False, the request is built but
            ' nothing is sent and no poll follows.
            Call controlla_dispositivo()
            If (controllo = True) Then
                ' abilita_tcp chooses the link. False sends through Form1.SerialPort1 and True
                ' sends through tcpClient to indirizzo_ip and porta_ip.
                If (abilita_tcp = False) Then
                    ' The port check comes before seriale, so a closed port ends the press here.
                    ' The message appears in the chosen language, or not at all if neither flag is
                    ' set.
                    If (Form1.SerialPort1.IsOpen = False) Then
                        If (lingua_i = True) Then
                            MsgBox("Porta Com non aperta", MsgBoxStyle.Information)
                        ElseIf (lingua_e = True) Then
                            MsgBox("Port not open", MsgBoxStyle.Information)
                        End If
                        ' stop_misura is set so measuring halts while the port is closed. The
                        ' method returns before any write or poll.
                        stop_misura = True
                        Exit Sub
                    End If
                    ' seriale runs only when the port is open, and the 500 ms delay after it comes
                    ' before the poll below.
                    Call seriale()
                    Call delay(500)
                Else

                    ' A failure to reconnect or send is shown, and nothing is read or polled.
                    Try
                        ' The TCP link is closed and reopened for every command. A 200 ms pause
                        ' comes before the connect.
                        tcpClient.Client.Close()
                        ' A new TcpClient is created for each command because a closed socket
                        ' cannot be reconnected. The old client's socket is closed first so it is
                        ' released.
                        tcpClient = New System.Net.Sockets.TcpClient()
                        Call delay(200)
                        tcpClient.Client.Connect(indirizzo_ip, porta_ip)
                        ' Any exception from the close, the connect or invia_tcp lands in the
                        ' Catch below, so the delay, seriale and the poll are all skipped.
                        Call invia_tcp(comando.vettore_crc)

                    Catch ex As Exception
                        ' The exception text is shown as it is, not through the lingua_i and
                        ' lingua_e messages used elsewhere.
                        MsgBox(ex.Message, MsgBoxStyle.Critical)
                        Exit Sub
                    End Try
                    ' After a successful TCP send, the order differs from the serial path: the 500
                    ' ms wait comes first and seriale runs after it.
                    Call delay(500)
                    Call seriale()
                End If
                ' Polls once so the form shows the values the module holds after the write.
                Call button_single_poll_Click(Me, EventArgs.Empty)

            End If

        End With

    End Sub



End Class
End Namespace
