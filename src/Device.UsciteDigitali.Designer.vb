Namespace Modbus
Partial Class Device
    Inherits System.Windows.Forms.Form

    Friend WithEvents wrt_pup_3011_1 As System.Windows.Forms.Button
    Friend WithEvents wrt_pup_3011_0 As System.Windows.Forms.Button
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Panel_frequenze As System.Windows.Forms.Panel
    Friend WithEvents freq3 As System.Windows.Forms.TextBox
    Friend WithEvents freq2 As System.Windows.Forms.TextBox
    Friend WithEvents freq1 As System.Windows.Forms.TextBox
    Friend WithEvents freq0 As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents out_alarm_B As System.Windows.Forms.RadioButton
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents safe_B As System.Windows.Forms.Button
    Friend WithEvents wrt_pup As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents safe_value As System.Windows.Forms.TextBox
    Friend WithEvents pup_value As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel_Digital_out_B As System.Windows.Forms.Panel
    Friend WithEvents B_dig_out15 As System.Windows.Forms.Button
    Friend WithEvents B_dig_out14 As System.Windows.Forms.Button
    Friend WithEvents B_dig_out13 As System.Windows.Forms.Button
    Friend WithEvents B_dig_out12 As System.Windows.Forms.Button
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents safe_value_B As System.Windows.Forms.TextBox
    Friend WithEvents pup_value_B As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents B_dig_out11 As System.Windows.Forms.Button
    Friend WithEvents B_dig_out10 As System.Windows.Forms.Button
    Friend WithEvents B_dig_out9 As System.Windows.Forms.Button
    Friend WithEvents B_dig_out8 As System.Windows.Forms.Button
    Friend WithEvents Label50 As System.Windows.Forms.Label
End Class
End Namespace
