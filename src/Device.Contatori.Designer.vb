Namespace Modbus
Partial Class Device
    Inherits System.Windows.Forms.Form

    Friend WithEvents wrt_ch_en As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Set_uguale As Button
    Friend WithEvents sync_B As Button
    Friend WithEvents Scale_B As Button
    Friend WithEvents out_alarm As RadioButton
    Friend WithEvents Label15 As Label
    Friend WithEvents Panel_contatori As Panel
    Friend WithEvents Label16 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents counter7 As TextBox
    Friend WithEvents counter6 As TextBox
    Friend WithEvents counter5 As TextBox
    Friend WithEvents counter4 As TextBox
    Friend WithEvents counter3 As TextBox
    Friend WithEvents counter2 As TextBox
    Friend WithEvents counter1 As TextBox
    Friend WithEvents counter0 As TextBox
    Friend WithEvents Enc0 As CheckBox
    Friend WithEvents Reset_counter As Button
    Friend WithEvents Enc7 As CheckBox
    Friend WithEvents Enc6 As CheckBox
    Friend WithEvents Enc5 As CheckBox
    Friend WithEvents Enc4 As CheckBox
    Friend WithEvents Enc3 As CheckBox
    Friend WithEvents Enc2 As CheckBox
    Friend WithEvents Enc1 As CheckBox
    Friend WithEvents Label26 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents A_res_c3 As CheckBox
    Friend WithEvents A_res_c2 As CheckBox
    Friend WithEvents A_res_c1 As CheckBox
    Friend WithEvents A_res_c0 As CheckBox
    Friend WithEvents A_res_c4 As CheckBox
    Friend WithEvents Pulisci_fall_l As Button
    Friend WithEvents Pulisci_risel As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents syncro As Button
    Friend WithEvents sinc_di7 As RadioButton
    Friend WithEvents sinc_di6 As RadioButton
    Friend WithEvents sinc_di5 As RadioButton
    Friend WithEvents sinc_di4 As RadioButton
    Friend WithEvents sinc_di3 As RadioButton
    Friend WithEvents sinc_di2 As RadioButton
    Friend WithEvents sinc_di1 As RadioButton
    Friend WithEvents sinc_di0 As RadioButton
    Friend WithEvents sinc_8_15 As Panel
    Friend WithEvents sinc_di15 As RadioButton
    Friend WithEvents sinc_di14 As RadioButton
    Friend WithEvents sinc_di13 As RadioButton
    Friend WithEvents sinc_di12 As RadioButton
    Friend WithEvents sinc_di11 As RadioButton
    Friend WithEvents sinc_di10 As RadioButton
    Friend WithEvents sinc_di9 As RadioButton
    Friend WithEvents sinc_di8 As RadioButton
End Class
End Namespace
