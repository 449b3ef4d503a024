Namespace Modbus
Partial Class Device
    Inherits System.Windows.Forms.Form

    Friend WithEvents button_single_poll As System.Windows.Forms.Button
    Friend WithEvents Button_continuos As System.Windows.Forms.Button
    Friend WithEvents Label_principale As System.Windows.Forms.Label
    Friend WithEvents Panel_Dig_input As System.Windows.Forms.Panel
    Friend WithEvents Dig_In7 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_In6 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_In5 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_In4 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_In3 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_In2 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_In1 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_In0 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_inputs As System.Windows.Forms.Label
    Friend WithEvents Dig_InRL7 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InRL6 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InRL5 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InRL4 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InRL3 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InRL2 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InRL1 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InRL0 As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Dig_InFL7 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InFL6 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InFL5 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InFL4 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InFL3 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InFL2 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InFL1 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InFL0 As System.Windows.Forms.RadioButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel_Digital_out As System.Windows.Forms.Panel
    Friend WithEvents B_dig_out3 As System.Windows.Forms.Button
    Friend WithEvents B_dig_out2 As System.Windows.Forms.Button
    Friend WithEvents B_dig_out1 As System.Windows.Forms.Button
    Friend WithEvents B_dig_out0 As System.Windows.Forms.Button
    Friend WithEvents Dig_outputs As System.Windows.Forms.Label
    Friend WithEvents Panel_Digital_in8_15 As System.Windows.Forms.Panel
    Friend WithEvents Dig_In15 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_In14 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_In13 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_In12 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_In11 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_In10 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_In9 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_In8 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel_Digital_inRL8_15 As System.Windows.Forms.Panel
    Friend WithEvents Dig_InRL15 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InRL14 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InRL13 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InRL12 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InRL11 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InRL10 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InRL9 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InRL8 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel_Digital_inFL8_15 As System.Windows.Forms.Panel
    Friend WithEvents Dig_InFL15 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InFL14 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InFL13 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InFL12 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InFL11 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InFL10 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InFL9 As System.Windows.Forms.RadioButton
    Friend WithEvents Dig_InFL8 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel_AI As System.Windows.Forms.Panel
    Friend WithEvents val_cjc As System.Windows.Forms.TextBox
    Friend WithEvents etichetta_cjc As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Misura_3 As System.Windows.Forms.TextBox

End Class
End Namespace
