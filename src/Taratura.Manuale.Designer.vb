Namespace Modbus
Partial Class Taratura
    Inherits System.Windows.Forms.Form

    Friend WithEvents Tarat_man As System.Windows.Forms.GroupBox
    Friend WithEvents Span7 As System.Windows.Forms.Button
    Friend WithEvents Span6 As System.Windows.Forms.Button
    Friend WithEvents Span5 As System.Windows.Forms.Button
    Friend WithEvents Span4 As System.Windows.Forms.Button
    Friend WithEvents Span3 As System.Windows.Forms.Button
    Friend WithEvents Span2 As System.Windows.Forms.Button
    Friend WithEvents Span1 As System.Windows.Forms.Button
    Friend WithEvents Span0 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Zero7 As System.Windows.Forms.Button
    Friend WithEvents Zero6 As System.Windows.Forms.Button
    Friend WithEvents Zero5 As System.Windows.Forms.Button
    Friend WithEvents Zero4 As System.Windows.Forms.Button
    Friend WithEvents Zero3 As System.Windows.Forms.Button
    Friend WithEvents Zero2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Zero1 As System.Windows.Forms.Button
    Friend WithEvents Zero0 As System.Windows.Forms.Button
    Friend WithEvents Sel_taratura As System.Windows.Forms.ComboBox
    Friend WithEvents ver_strum As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Seriale_multimetro As System.IO.Ports.SerialPort
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents tipo_out As System.Windows.Forms.ComboBox
    Friend WithEvents Seriale_switch As System.IO.Ports.SerialPort
    Friend WithEvents select_chan As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents sel_cal As System.Windows.Forms.ComboBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Seriale_calibratore As System.IO.Ports.SerialPort
    Friend WithEvents misura_calibratore As System.Windows.Forms.TextBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents MisuraCJC_cal As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Serialealimentatore As System.IO.Ports.SerialPort
    Friend WithEvents val_tz_0 As System.Windows.Forms.TextBox
    Friend WithEvents val_ts_7 As System.Windows.Forms.TextBox
    Friend WithEvents val_ts_6 As System.Windows.Forms.TextBox
    Friend WithEvents val_ts_5 As System.Windows.Forms.TextBox
    Friend WithEvents val_ts_4 As System.Windows.Forms.TextBox
    Friend WithEvents val_ts_3 As System.Windows.Forms.TextBox
    Friend WithEvents val_ts_2 As System.Windows.Forms.TextBox
    Friend WithEvents val_ts_1 As System.Windows.Forms.TextBox
    Friend WithEvents val_ts_0 As System.Windows.Forms.TextBox
    Friend WithEvents val_tz_7 As System.Windows.Forms.TextBox
    Friend WithEvents val_tz_6 As System.Windows.Forms.TextBox
    Friend WithEvents val_tz_5 As System.Windows.Forms.TextBox
    Friend WithEvents val_tz_4 As System.Windows.Forms.TextBox
    Friend WithEvents val_tz_3 As System.Windows.Forms.TextBox
    Friend WithEvents val_tz_2 As System.Windows.Forms.TextBox
    Friend WithEvents val_tz_1 As System.Windows.Forms.TextBox
    Friend WithEvents tipo_out_tarman As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents avvia_taratura As System.Windows.Forms.Button
    Friend WithEvents chk_mult_tar_man As System.Windows.Forms.CheckBox
    Friend WithEvents cont_max_7 As System.Windows.Forms.TextBox
    Friend WithEvents cont_mez_7 As System.Windows.Forms.TextBox
    Friend WithEvents cont_min_7 As System.Windows.Forms.TextBox
End Class
End Namespace
