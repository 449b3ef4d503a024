Namespace Modbus
Partial Class Device
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Device))
        Me.button_single_poll = New System.Windows.Forms.Button()
        Me.Button_continuos = New System.Windows.Forms.Button()
        Me.Label_principale = New System.Windows.Forms.Label()
        Me.Panel_Dig_input = New System.Windows.Forms.Panel()
        Me.sinc_8_15 = New System.Windows.Forms.Panel()
        Me.sinc_di15 = New System.Windows.Forms.RadioButton()
        Me.sinc_di14 = New System.Windows.Forms.RadioButton()
        Me.sinc_di13 = New System.Windows.Forms.RadioButton()
        Me.sinc_di12 = New System.Windows.Forms.RadioButton()
        Me.sinc_di11 = New System.Windows.Forms.RadioButton()
        Me.sinc_di10 = New System.Windows.Forms.RadioButton()
        Me.sinc_di9 = New System.Windows.Forms.RadioButton()
        Me.sinc_di8 = New System.Windows.Forms.RadioButton()
        Me.syncro = New System.Windows.Forms.Button()
        Me.sinc_di7 = New System.Windows.Forms.RadioButton()
        Me.sinc_di6 = New System.Windows.Forms.RadioButton()
        Me.sinc_di5 = New System.Windows.Forms.RadioButton()
        Me.sinc_di4 = New System.Windows.Forms.RadioButton()
        Me.sinc_di3 = New System.Windows.Forms.RadioButton()
        Me.sinc_di2 = New System.Windows.Forms.RadioButton()
        Me.sinc_di1 = New System.Windows.Forms.RadioButton()
        Me.sinc_di0 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Pulisci_fall_l = New System.Windows.Forms.Button()
        Me.Pulisci_risel = New System.Windows.Forms.Button()
        Me.Panel_Digital_inRL8_15 = New System.Windows.Forms.Panel()
        Me.Dig_InRL15 = New System.Windows.Forms.RadioButton()
        Me.Dig_InRL14 = New System.Windows.Forms.RadioButton()
        Me.Dig_InRL13 = New System.Windows.Forms.RadioButton()
        Me.Dig_InRL12 = New System.Windows.Forms.RadioButton()
        Me.Dig_InRL11 = New System.Windows.Forms.RadioButton()
        Me.Dig_InRL10 = New System.Windows.Forms.RadioButton()
        Me.Dig_InRL9 = New System.Windows.Forms.RadioButton()
        Me.Dig_InRL8 = New System.Windows.Forms.RadioButton()
        Me.Panel_Digital_inFL8_15 = New System.Windows.Forms.Panel()
        Me.Dig_InFL15 = New System.Windows.Forms.RadioButton()
        Me.Dig_InFL14 = New System.Windows.Forms.RadioButton()
        Me.Dig_InFL13 = New System.Windows.Forms.RadioButton()
        Me.Dig_InFL12 = New System.Windows.Forms.RadioButton()
        Me.Dig_InFL11 = New System.Windows.Forms.RadioButton()
        Me.Dig_InFL10 = New System.Windows.Forms.RadioButton()
        Me.Dig_InFL9 = New System.Windows.Forms.RadioButton()
        Me.Dig_InFL8 = New System.Windows.Forms.RadioButton()
        Me.Panel_Digital_in8_15 = New System.Windows.Forms.Panel()
        Me.Dig_In15 = New System.Windows.Forms.RadioButton()
        Me.Dig_In14 = New System.Windows.Forms.RadioButton()
        Me.Dig_In13 = New System.Windows.Forms.RadioButton()
        Me.Dig_In12 = New System.Windows.Forms.RadioButton()
        Me.Dig_In11 = New System.Windows.Forms.RadioButton()
        Me.Dig_In10 = New System.Windows.Forms.RadioButton()
        Me.Dig_In9 = New System.Windows.Forms.RadioButton()
        Me.Dig_In8 = New System.Windows.Forms.RadioButton()
        Me.Dig_InFL7 = New System.Windows.Forms.RadioButton()
        Me.Dig_InFL6 = New System.Windows.Forms.RadioButton()
        Me.Dig_InFL5 = New System.Windows.Forms.RadioButton()
        Me.Dig_InFL4 = New System.Windows.Forms.RadioButton()
        Me.Dig_InFL3 = New System.Windows.Forms.RadioButton()
        Me.Dig_InFL2 = New System.Windows.Forms.RadioButton()
        Me.Dig_InFL1 = New System.Windows.Forms.RadioButton()
        Me.Dig_InFL0 = New System.Windows.Forms.RadioButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Dig_InRL7 = New System.Windows.Forms.RadioButton()
        Me.Dig_InRL6 = New System.Windows.Forms.RadioButton()
        Me.Dig_InRL5 = New System.Windows.Forms.RadioButton()
        Me.Dig_InRL4 = New System.Windows.Forms.RadioButton()
        Me.Dig_InRL3 = New System.Windows.Forms.RadioButton()
        Me.Dig_InRL2 = New System.Windows.Forms.RadioButton()
        Me.Dig_InRL1 = New System.Windows.Forms.RadioButton()
        Me.Dig_InRL0 = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Dig_In7 = New System.Windows.Forms.RadioButton()
        Me.Dig_In6 = New System.Windows.Forms.RadioButton()
        Me.Dig_In5 = New System.Windows.Forms.RadioButton()
        Me.Dig_In4 = New System.Windows.Forms.RadioButton()
        Me.Dig_In3 = New System.Windows.Forms.RadioButton()
        Me.Dig_In2 = New System.Windows.Forms.RadioButton()
        Me.Dig_In1 = New System.Windows.Forms.RadioButton()
        Me.Dig_In0 = New System.Windows.Forms.RadioButton()
        Me.Dig_inputs = New System.Windows.Forms.Label()
        Me.Panel_Digital_out = New System.Windows.Forms.Panel()
        Me.safe_B = New System.Windows.Forms.Button()
        Me.wrt_pup = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.safe_value = New System.Windows.Forms.TextBox()
        Me.pup_value = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel_dig_out_4_7 = New System.Windows.Forms.Panel()
        Me.B_dig_out7 = New System.Windows.Forms.Button()
        Me.B_dig_out6 = New System.Windows.Forms.Button()
        Me.B_dig_out5 = New System.Windows.Forms.Button()
        Me.B_dig_out4 = New System.Windows.Forms.Button()
        Me.B_dig_out3 = New System.Windows.Forms.Button()
        Me.B_dig_out2 = New System.Windows.Forms.Button()
        Me.B_dig_out1 = New System.Windows.Forms.Button()
        Me.B_dig_out0 = New System.Windows.Forms.Button()
        Me.Dig_outputs = New System.Windows.Forms.Label()
        Me.Panel_AI = New System.Windows.Forms.Panel()
        Me.Panel_pup_safe_3011 = New System.Windows.Forms.Panel()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.wrt_safe_3011_1 = New System.Windows.Forms.Button()
        Me.wrt_safe_3011_0 = New System.Windows.Forms.Button()
        Me.txt_safe_3011_1 = New System.Windows.Forms.TextBox()
        Me.txt_safe_3011_0 = New System.Windows.Forms.TextBox()
        Me.wrt_pup_3011_1 = New System.Windows.Forms.Button()
        Me.wrt_pup_3011_0 = New System.Windows.Forms.Button()
        Me.pup_3024iso_3 = New System.Windows.Forms.Button()
        Me.pup_3024iso_2 = New System.Windows.Forms.Button()
        Me.pup_3024iso_1 = New System.Windows.Forms.Button()
        Me.pup_3024iso_0 = New System.Windows.Forms.Button()
        Me.pup_safe_3024iso_3 = New System.Windows.Forms.Button()
        Me.pup_safe_3024iso_2 = New System.Windows.Forms.Button()
        Me.pup_safe_3024iso_1 = New System.Windows.Forms.Button()
        Me.pup_safe_3024iso_0 = New System.Windows.Forms.Button()
        Me.Lbl_safe_3024iso = New System.Windows.Forms.Label()
        Me.Safe_3_3024iso = New System.Windows.Forms.TextBox()
        Me.Safe_2_3024iso = New System.Windows.Forms.TextBox()
        Me.Safe_1_3024iso = New System.Windows.Forms.TextBox()
        Me.Safe_0_3024iso = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Scale_B = New System.Windows.Forms.Button()
        Me.sync_B = New System.Windows.Forms.Button()
        Me.Set_uguale = New System.Windows.Forms.Button()
        Me.wrt_offcjc = New System.Windows.Forms.Button()
        Me.wrt_out3 = New System.Windows.Forms.Button()
        Me.wrt_out2 = New System.Windows.Forms.Button()
        Me.wrt_out1 = New System.Windows.Forms.Button()
        Me.wrt_out0 = New System.Windows.Forms.Button()
        Me.wrt_input = New System.Windows.Forms.Button()
        Me.panel_canali = New System.Windows.Forms.Panel()
        Me.wrt_ch_en = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ch_en = New System.Windows.Forms.TextBox()
        Me.Sync_3 = New System.Windows.Forms.TextBox()
        Me.Sync_2 = New System.Windows.Forms.TextBox()
        Me.Sync_1 = New System.Windows.Forms.TextBox()
        Me.Sync_0 = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.BR_3 = New System.Windows.Forms.RadioButton()
        Me.BR_2 = New System.Windows.Forms.RadioButton()
        Me.BR_1 = New System.Windows.Forms.RadioButton()
        Me.BR_0 = New System.Windows.Forms.RadioButton()
        Me.offset_cjc = New System.Windows.Forms.TextBox()
        Me.etichetta_offcjc = New System.Windows.Forms.Label()
        Me.Panel_AI4_7 = New System.Windows.Forms.Panel()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.wrt_out7 = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.wrt_out6 = New System.Windows.Forms.Button()
        Me.wrt_out5 = New System.Windows.Forms.Button()
        Me.wrt_out4 = New System.Windows.Forms.Button()
        Me.Sync_7 = New System.Windows.Forms.TextBox()
        Me.Sync_6 = New System.Windows.Forms.TextBox()
        Me.Sync_5 = New System.Windows.Forms.TextBox()
        Me.Sync_4 = New System.Windows.Forms.TextBox()
        Me.BR_7 = New System.Windows.Forms.RadioButton()
        Me.BR_6 = New System.Windows.Forms.RadioButton()
        Me.BR_5 = New System.Windows.Forms.RadioButton()
        Me.BR_4 = New System.Windows.Forms.RadioButton()
        Me.Misura_7 = New System.Windows.Forms.TextBox()
        Me.Misura_6 = New System.Windows.Forms.TextBox()
        Me.Misura_5 = New System.Windows.Forms.TextBox()
        Me.Misura_4 = New System.Windows.Forms.TextBox()
        Me.Cmb_inputtype7 = New System.Windows.Forms.ComboBox()
        Me.Cmb_inputtype6 = New System.Windows.Forms.ComboBox()
        Me.Cmb_inputtype5 = New System.Windows.Forms.ComboBox()
        Me.Cmb_inputtype4 = New System.Windows.Forms.ComboBox()
        Me.val_cjc = New System.Windows.Forms.TextBox()
        Me.etichetta_cjc = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Misura_3 = New System.Windows.Forms.TextBox()
        Me.Misura_2 = New System.Windows.Forms.TextBox()
        Me.Misura_1 = New System.Windows.Forms.TextBox()
        Me.Misura_0 = New System.Windows.Forms.TextBox()
        Me.Label_input = New System.Windows.Forms.Label()
        Me.Cmb_inputtype3 = New System.Windows.Forms.ComboBox()
        Me.Cmb_inputtype2 = New System.Windows.Forms.ComboBox()
        Me.Cmb_inputtype1 = New System.Windows.Forms.ComboBox()
        Me.Cmb_inputtype0 = New System.Windows.Forms.ComboBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.true_add = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.WDT_EN_p = New System.Windows.Forms.RadioButton()
        Me.WDT_EV_p = New System.Windows.Forms.RadioButton()
        Me.PUP_EV_p = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.out_alarm = New System.Windows.Forms.RadioButton()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel_contatori = New System.Windows.Forms.Panel()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.A_res_c4 = New System.Windows.Forms.CheckBox()
        Me.A_res_c3 = New System.Windows.Forms.CheckBox()
        Me.A_res_c2 = New System.Windows.Forms.CheckBox()
        Me.A_res_c1 = New System.Windows.Forms.CheckBox()
        Me.A_res_c0 = New System.Windows.Forms.CheckBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Enc7 = New System.Windows.Forms.CheckBox()
        Me.Enc6 = New System.Windows.Forms.CheckBox()
        Me.Enc5 = New System.Windows.Forms.CheckBox()
        Me.Enc4 = New System.Windows.Forms.CheckBox()
        Me.Enc3 = New System.Windows.Forms.CheckBox()
        Me.Enc2 = New System.Windows.Forms.CheckBox()
        Me.Enc1 = New System.Windows.Forms.CheckBox()
        Me.Enc0 = New System.Windows.Forms.CheckBox()
        Me.Reset_counter = New System.Windows.Forms.Button()
        Me.counter7 = New System.Windows.Forms.TextBox()
        Me.counter6 = New System.Windows.Forms.TextBox()
        Me.counter5 = New System.Windows.Forms.TextBox()
        Me.counter4 = New System.Windows.Forms.TextBox()
        Me.counter3 = New System.Windows.Forms.TextBox()
        Me.counter2 = New System.Windows.Forms.TextBox()
        Me.counter1 = New System.Windows.Forms.TextBox()
        Me.counter0 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Enable_tar = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Cmb_stop_bit = New System.Windows.Forms.ComboBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.wrt_del = New System.Windows.Forms.Button()
        Me.wrt_wdt = New System.Windows.Forms.Button()
        Me.wrt_name = New System.Windows.Forms.Button()
        Me.name_dev = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.fw_ver_dev = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.delay_dev = New System.Windows.Forms.TextBox()
        Me.wdt_timer_dev = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.wrt_add = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.addr_device = New System.Windows.Forms.TextBox()
        Me.wrt_comm = New System.Windows.Forms.Button()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.stop_dev = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.modality_dev = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Parity_dev = New System.Windows.Forms.ComboBox()
        Me.baud_rate_dev = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chk_device_stop_err = New System.Windows.Forms.CheckBox()
        Me.Panel_frequenze = New System.Windows.Forms.Panel()
        Me.freq3 = New System.Windows.Forms.TextBox()
        Me.freq2 = New System.Windows.Forms.TextBox()
        Me.freq1 = New System.Windows.Forms.TextBox()
        Me.freq0 = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.out_alarm_B = New System.Windows.Forms.RadioButton()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Panel_Digital_out_B = New System.Windows.Forms.Panel()
        Me.B_dig_out15 = New System.Windows.Forms.Button()
        Me.B_dig_out14 = New System.Windows.Forms.Button()
        Me.B_dig_out13 = New System.Windows.Forms.Button()
        Me.B_dig_out12 = New System.Windows.Forms.Button()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.safe_value_B = New System.Windows.Forms.TextBox()
        Me.pup_value_B = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.B_dig_out11 = New System.Windows.Forms.Button()
        Me.B_dig_out10 = New System.Windows.Forms.Button()
        Me.B_dig_out9 = New System.Windows.Forms.Button()
        Me.B_dig_out8 = New System.Windows.Forms.Button()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Panel_Dig_input.SuspendLayout()
        Me.sinc_8_15.SuspendLayout()
        Me.Panel_Digital_inRL8_15.SuspendLayout()
        Me.Panel_Digital_inFL8_15.SuspendLayout()
        Me.Panel_Digital_in8_15.SuspendLayout()
        Me.Panel_Digital_out.SuspendLayout()
        Me.Panel_dig_out_4_7.SuspendLayout()
        Me.Panel_AI.SuspendLayout()
        Me.Panel_pup_safe_3011.SuspendLayout()
        Me.panel_canali.SuspendLayout()
        Me.Panel_AI4_7.SuspendLayout()
        Me.Panel_contatori.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel_frequenze.SuspendLayout()
        Me.Panel_Digital_out_B.SuspendLayout()
        Me.SuspendLayout()
        '
        'button_single_poll
        '
        Me.button_single_poll.Location = New System.Drawing.Point(611, 4)
        Me.button_single_poll.Name = "button_single_poll"
        Me.button_single_poll.Size = New System.Drawing.Size(146, 23)
        Me.button_single_poll.TabIndex = 16
        Me.button_single_poll.Text = "Read data (Single poll)"
        Me.button_single_poll.UseVisualStyleBackColor = True
        '
        'Button_continuos
        '
        Me.Button_continuos.Location = New System.Drawing.Point(793, 4)
        Me.Button_continuos.Name = "Button_continuos"
        Me.Button_continuos.Size = New System.Drawing.Size(148, 23)
        Me.Button_continuos.TabIndex = 17
        Me.Button_continuos.Text = "Continuous Read"
        Me.Button_continuos.UseVisualStyleBackColor = True
        '
        'Label_principale
        '
        Me.Label_principale.AutoSize = True
        Me.Label_principale.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_principale.Location = New System.Drawing.Point(64, 24)
        Me.Label_principale.Name = "Label_principale"
        Me.Label_principale.Size = New System.Drawing.Size(0, 16)
        Me.Label_principale.TabIndex = 21
        '
        'Panel_Dig_input
        '
        Me.Panel_Dig_input.Controls.Add(Me.sinc_8_15)
        Me.Panel_Dig_input.Controls.Add(Me.syncro)
        Me.Panel_Dig_input.Controls.Add(Me.sinc_di7)
        Me.Panel_Dig_input.Controls.Add(Me.sinc_di6)
        Me.Panel_Dig_input.Controls.Add(Me.sinc_di5)
        Me.Panel_Dig_input.Controls.Add(Me.sinc_di4)
        Me.Panel_Dig_input.Controls.Add(Me.sinc_di3)
        Me.Panel_Dig_input.Controls.Add(Me.sinc_di2)
        Me.Panel_Dig_input.Controls.Add(Me.sinc_di1)
        Me.Panel_Dig_input.Controls.Add(Me.sinc_di0)
        Me.Panel_Dig_input.Controls.Add(Me.Label1)
        Me.Panel_Dig_input.Controls.Add(Me.Pulisci_fall_l)
        Me.Panel_Dig_input.Controls.Add(Me.Pulisci_risel)
        Me.Panel_Dig_input.Controls.Add(Me.Panel_Digital_inRL8_15)
        Me.Panel_Dig_input.Controls.Add(Me.Panel_Digital_inFL8_15)
        Me.Panel_Dig_input.Controls.Add(Me.Panel_Digital_in8_15)
        Me.Panel_Dig_input.Controls.Add(Me.Dig_InFL7)
        Me.Panel_Dig_input.Controls.Add(Me.Dig_InFL6)
        Me.Panel_Dig_input.Controls.Add(Me.Dig_InFL5)
        Me.Panel_Dig_input.Controls.Add(Me.Dig_InFL4)
        Me.Panel_Dig_input.Controls.Add(Me.Dig_InFL3)
        Me.Panel_Dig_input.Controls.Add(Me.Dig_InFL2)
        Me.Panel_Dig_input.Controls.Add(Me.Dig_InFL1)
        Me.Panel_Dig_input.Controls.Add(Me.Dig_InFL0)
        Me.Panel_Dig_input.Controls.Add(Me.Label11)
        Me.Panel_Dig_input.Controls.Add(Me.Dig_InRL7)
        Me.Panel_Dig_input.Controls.Add(Me.Dig_InRL6)
        Me.Panel_Dig_input.Controls.Add(Me.Dig_InRL5)
        Me.Panel_Dig_input.Controls.Add(Me.Dig_InRL4)
        Me.Panel_Dig_input.Controls.Add(Me.Dig_InRL3)
        Me.Panel_Dig_input.Controls.Add(Me.Dig_InRL2)
        Me.Panel_Dig_input.Controls.Add(Me.Dig_InRL1)
        Me.Panel_Dig_input.Controls.Add(Me.Dig_InRL0)
        Me.Panel_Dig_input.Controls.Add(Me.Label10)
        Me.Panel_Dig_input.Controls.Add(Me.Dig_In7)
        Me.Panel_Dig_input.Controls.Add(Me.Dig_In6)
        Me.Panel_Dig_input.Controls.Add(Me.Dig_In5)
        Me.Panel_Dig_input.Controls.Add(Me.Dig_In4)
        Me.Panel_Dig_input.Controls.Add(Me.Dig_In3)
        Me.Panel_Dig_input.Controls.Add(Me.Dig_In2)
        Me.Panel_Dig_input.Controls.Add(Me.Dig_In1)
        Me.Panel_Dig_input.Controls.Add(Me.Dig_In0)
        Me.Panel_Dig_input.Controls.Add(Me.Dig_inputs)
        Me.Panel_Dig_input.Location = New System.Drawing.Point(547, 48)
        Me.Panel_Dig_input.Name = "Panel_Dig_input"
        Me.Panel_Dig_input.Size = New System.Drawing.Size(260, 391)
        Me.Panel_Dig_input.TabIndex = 200
        '
        'sinc_8_15
        '
        Me.sinc_8_15.Controls.Add(Me.sinc_di15)
        Me.sinc_8_15.Controls.Add(Me.sinc_di14)
        Me.sinc_8_15.Controls.Add(Me.sinc_di13)
        Me.sinc_8_15.Controls.Add(Me.sinc_di12)
        Me.sinc_8_15.Controls.Add(Me.sinc_di11)
        Me.sinc_8_15.Controls.Add(Me.sinc_di10)
        Me.sinc_8_15.Controls.Add(Me.sinc_di9)
        Me.sinc_8_15.Controls.Add(Me.sinc_di8)
        Me.sinc_8_15.Location = New System.Drawing.Point(0, 343)
        Me.sinc_8_15.Name = "sinc_8_15"
        Me.sinc_8_15.Size = New System.Drawing.Size(260, 39)
        Me.sinc_8_15.TabIndex = 265
        '
        'sinc_di15
        '
        Me.sinc_di15.Appearance = System.Windows.Forms.Appearance.Button
        Me.sinc_di15.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sinc_di15.Location = New System.Drawing.Point(227, 9)
        Me.sinc_di15.Name = "sinc_di15"
        Me.sinc_di15.Size = New System.Drawing.Size(25, 25)
        Me.sinc_di15.TabIndex = 263
        Me.sinc_di15.TabStop = True
        Me.sinc_di15.Text = "15"
        Me.sinc_di15.UseVisualStyleBackColor = True
        '
        'sinc_di14
        '
        Me.sinc_di14.Appearance = System.Windows.Forms.Appearance.Button
        Me.sinc_di14.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sinc_di14.Location = New System.Drawing.Point(196, 9)
        Me.sinc_di14.Name = "sinc_di14"
        Me.sinc_di14.Size = New System.Drawing.Size(25, 25)
        Me.sinc_di14.TabIndex = 261
        Me.sinc_di14.TabStop = True
        Me.sinc_di14.Text = "14"
        Me.sinc_di14.UseVisualStyleBackColor = True
        '
        'sinc_di13
        '
        Me.sinc_di13.Appearance = System.Windows.Forms.Appearance.Button
        Me.sinc_di13.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sinc_di13.Location = New System.Drawing.Point(165, 9)
        Me.sinc_di13.Name = "sinc_di13"
        Me.sinc_di13.Size = New System.Drawing.Size(25, 25)
        Me.sinc_di13.TabIndex = 259
        Me.sinc_di13.TabStop = True
        Me.sinc_di13.Text = "13"
        Me.sinc_di13.UseVisualStyleBackColor = True
        '
        'sinc_di12
        '
        Me.sinc_di12.Appearance = System.Windows.Forms.Appearance.Button
        Me.sinc_di12.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sinc_di12.Location = New System.Drawing.Point(134, 9)
        Me.sinc_di12.Name = "sinc_di12"
        Me.sinc_di12.Size = New System.Drawing.Size(25, 25)
        Me.sinc_di12.TabIndex = 257
        Me.sinc_di12.TabStop = True
        Me.sinc_di12.Text = "12"
        Me.sinc_di12.UseVisualStyleBackColor = True
        '
        'sinc_di11
        '
        Me.sinc_di11.Appearance = System.Windows.Forms.Appearance.Button
        Me.sinc_di11.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sinc_di11.Location = New System.Drawing.Point(103, 9)
        Me.sinc_di11.Name = "sinc_di11"
        Me.sinc_di11.Size = New System.Drawing.Size(25, 25)
        Me.sinc_di11.TabIndex = 255
        Me.sinc_di11.TabStop = True
        Me.sinc_di11.Text = "11"
        Me.sinc_di11.UseVisualStyleBackColor = True
        '
        'sinc_di10
        '
        Me.sinc_di10.Appearance = System.Windows.Forms.Appearance.Button
        Me.sinc_di10.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sinc_di10.Location = New System.Drawing.Point(72, 9)
        Me.sinc_di10.Name = "sinc_di10"
        Me.sinc_di10.Size = New System.Drawing.Size(25, 25)
        Me.sinc_di10.TabIndex = 253
        Me.sinc_di10.TabStop = True
        Me.sinc_di10.Text = "10"
        Me.sinc_di10.UseVisualStyleBackColor = True
        '
        'sinc_di9
        '
        Me.sinc_di9.Appearance = System.Windows.Forms.Appearance.Button
        Me.sinc_di9.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sinc_di9.Location = New System.Drawing.Point(41, 9)
        Me.sinc_di9.Name = "sinc_di9"
        Me.sinc_di9.Size = New System.Drawing.Size(25, 25)
        Me.sinc_di9.TabIndex = 251
        Me.sinc_di9.TabStop = True
        Me.sinc_di9.Text = "9"
        Me.sinc_di9.UseVisualStyleBackColor = True
        '
        'sinc_di8
        '
        Me.sinc_di8.Appearance = System.Windows.Forms.Appearance.Button
        Me.sinc_di8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sinc_di8.Location = New System.Drawing.Point(10, 9)
        Me.sinc_di8.Name = "sinc_di8"
        Me.sinc_di8.Size = New System.Drawing.Size(25, 25)
        Me.sinc_di8.TabIndex = 249
        Me.sinc_di8.TabStop = True
        Me.sinc_di8.Text = "8"
        Me.sinc_di8.UseVisualStyleBackColor = True
        '
        'syncro
        '
        Me.syncro.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.syncro.Location = New System.Drawing.Point(157, 293)
        Me.syncro.Name = "syncro"
        Me.syncro.Size = New System.Drawing.Size(100, 20)
        Me.syncro.TabIndex = 247
        Me.syncro.Text = "Syncr"
        Me.syncro.UseVisualStyleBackColor = True
        '
        'sinc_di7
        '
        Me.sinc_di7.Appearance = System.Windows.Forms.Appearance.Button
        Me.sinc_di7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sinc_di7.Location = New System.Drawing.Point(227, 313)
        Me.sinc_di7.Name = "sinc_di7"
        Me.sinc_di7.Size = New System.Drawing.Size(25, 25)
        Me.sinc_di7.TabIndex = 246
        Me.sinc_di7.TabStop = True
        Me.sinc_di7.Text = "7"
        Me.sinc_di7.UseVisualStyleBackColor = True
        '
        'sinc_di6
        '
        Me.sinc_di6.Appearance = System.Windows.Forms.Appearance.Button
        Me.sinc_di6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sinc_di6.Location = New System.Drawing.Point(196, 313)
        Me.sinc_di6.Name = "sinc_di6"
        Me.sinc_di6.Size = New System.Drawing.Size(25, 25)
        Me.sinc_di6.TabIndex = 245
        Me.sinc_di6.TabStop = True
        Me.sinc_di6.Text = "6"
        Me.sinc_di6.UseVisualStyleBackColor = True
        '
        'sinc_di5
        '
        Me.sinc_di5.Appearance = System.Windows.Forms.Appearance.Button
        Me.sinc_di5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sinc_di5.Location = New System.Drawing.Point(165, 313)
        Me.sinc_di5.Name = "sinc_di5"
        Me.sinc_di5.Size = New System.Drawing.Size(25, 25)
        Me.sinc_di5.TabIndex = 244
        Me.sinc_di5.TabStop = True
        Me.sinc_di5.Tag = ""
        Me.sinc_di5.Text = "5"
        Me.sinc_di5.UseVisualStyleBackColor = True
        '
        'sinc_di4
        '
        Me.sinc_di4.Appearance = System.Windows.Forms.Appearance.Button
        Me.sinc_di4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sinc_di4.Location = New System.Drawing.Point(134, 313)
        Me.sinc_di4.Name = "sinc_di4"
        Me.sinc_di4.Size = New System.Drawing.Size(25, 25)
        Me.sinc_di4.TabIndex = 243
        Me.sinc_di4.TabStop = True
        Me.sinc_di4.Text = "4"
        Me.sinc_di4.UseVisualStyleBackColor = True
        '
        'sinc_di3
        '
        Me.sinc_di3.Appearance = System.Windows.Forms.Appearance.Button
        Me.sinc_di3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sinc_di3.Location = New System.Drawing.Point(103, 313)
        Me.sinc_di3.Name = "sinc_di3"
        Me.sinc_di3.Size = New System.Drawing.Size(25, 25)
        Me.sinc_di3.TabIndex = 242
        Me.sinc_di3.TabStop = True
        Me.sinc_di3.Text = "3"
        Me.sinc_di3.UseVisualStyleBackColor = True
        '
        'sinc_di2
        '
        Me.sinc_di2.Appearance = System.Windows.Forms.Appearance.Button
        Me.sinc_di2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sinc_di2.Location = New System.Drawing.Point(72, 313)
        Me.sinc_di2.Name = "sinc_di2"
        Me.sinc_di2.Size = New System.Drawing.Size(25, 25)
        Me.sinc_di2.TabIndex = 241
        Me.sinc_di2.TabStop = True
        Me.sinc_di2.Text = "2"
        Me.sinc_di2.UseVisualStyleBackColor = True
        '
        'sinc_di1
        '
        Me.sinc_di1.Appearance = System.Windows.Forms.Appearance.Button
        Me.sinc_di1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sinc_di1.Location = New System.Drawing.Point(41, 313)
        Me.sinc_di1.Name = "sinc_di1"
        Me.sinc_di1.Size = New System.Drawing.Size(25, 25)
        Me.sinc_di1.TabIndex = 240
        Me.sinc_di1.TabStop = True
        Me.sinc_di1.Text = "1"
        Me.sinc_di1.UseVisualStyleBackColor = True
        '
        'sinc_di0
        '
        Me.sinc_di0.Appearance = System.Windows.Forms.Appearance.Button
        Me.sinc_di0.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sinc_di0.Location = New System.Drawing.Point(10, 313)
        Me.sinc_di0.Name = "sinc_di0"
        Me.sinc_di0.Size = New System.Drawing.Size(25, 25)
        Me.sinc_di0.TabIndex = 239
        Me.sinc_di0.TabStop = True
        Me.sinc_di0.Text = "0"
        Me.sinc_di0.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(1, 295)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 12)
        Me.Label1.TabIndex = 238
        Me.Label1.Text = "Digital inputs syncronism"
        '
        'Pulisci_fall_l
        '
        Me.Pulisci_fall_l.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pulisci_fall_l.Location = New System.Drawing.Point(143, 196)
        Me.Pulisci_fall_l.Name = "Pulisci_fall_l"
        Me.Pulisci_fall_l.Size = New System.Drawing.Size(115, 20)
        Me.Pulisci_fall_l.TabIndex = 237
        Me.Pulisci_fall_l.Text = "Clear Fall Latch"
        Me.Pulisci_fall_l.UseVisualStyleBackColor = True
        '
        'Pulisci_risel
        '
        Me.Pulisci_risel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pulisci_risel.Location = New System.Drawing.Point(142, 104)
        Me.Pulisci_risel.Name = "Pulisci_risel"
        Me.Pulisci_risel.Size = New System.Drawing.Size(115, 20)
        Me.Pulisci_risel.TabIndex = 236
        Me.Pulisci_risel.Text = "Clear Rise Latch"
        Me.Pulisci_risel.UseVisualStyleBackColor = True
        '
        'Panel_Digital_inRL8_15
        '
        Me.Panel_Digital_inRL8_15.Controls.Add(Me.Dig_InRL15)
        Me.Panel_Digital_inRL8_15.Controls.Add(Me.Dig_InRL14)
        Me.Panel_Digital_inRL8_15.Controls.Add(Me.Dig_InRL13)
        Me.Panel_Digital_inRL8_15.Controls.Add(Me.Dig_InRL12)
        Me.Panel_Digital_inRL8_15.Controls.Add(Me.Dig_InRL11)
        Me.Panel_Digital_inRL8_15.Controls.Add(Me.Dig_InRL10)
        Me.Panel_Digital_inRL8_15.Controls.Add(Me.Dig_InRL9)
        Me.Panel_Digital_inRL8_15.Controls.Add(Me.Dig_InRL8)
        Me.Panel_Digital_inRL8_15.Location = New System.Drawing.Point(0, 151)
        Me.Panel_Digital_inRL8_15.Name = "Panel_Digital_inRL8_15"
        Me.Panel_Digital_inRL8_15.Size = New System.Drawing.Size(260, 39)
        Me.Panel_Digital_inRL8_15.TabIndex = 235
        '
        'Dig_InRL15
        '
        Me.Dig_InRL15.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InRL15.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InRL15.Location = New System.Drawing.Point(227, 8)
        Me.Dig_InRL15.Name = "Dig_InRL15"
        Me.Dig_InRL15.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InRL15.TabIndex = 230
        Me.Dig_InRL15.TabStop = True
        Me.Dig_InRL15.Text = "15"
        Me.Dig_InRL15.UseVisualStyleBackColor = True
        '
        'Dig_InRL14
        '
        Me.Dig_InRL14.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InRL14.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InRL14.Location = New System.Drawing.Point(196, 8)
        Me.Dig_InRL14.Name = "Dig_InRL14"
        Me.Dig_InRL14.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InRL14.TabIndex = 228
        Me.Dig_InRL14.TabStop = True
        Me.Dig_InRL14.Text = "14"
        Me.Dig_InRL14.UseVisualStyleBackColor = True
        '
        'Dig_InRL13
        '
        Me.Dig_InRL13.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InRL13.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InRL13.Location = New System.Drawing.Point(165, 8)
        Me.Dig_InRL13.Name = "Dig_InRL13"
        Me.Dig_InRL13.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InRL13.TabIndex = 226
        Me.Dig_InRL13.TabStop = True
        Me.Dig_InRL13.Text = "13"
        Me.Dig_InRL13.UseVisualStyleBackColor = True
        '
        'Dig_InRL12
        '
        Me.Dig_InRL12.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InRL12.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InRL12.Location = New System.Drawing.Point(134, 8)
        Me.Dig_InRL12.Name = "Dig_InRL12"
        Me.Dig_InRL12.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InRL12.TabIndex = 224
        Me.Dig_InRL12.TabStop = True
        Me.Dig_InRL12.Text = "12"
        Me.Dig_InRL12.UseVisualStyleBackColor = True
        '
        'Dig_InRL11
        '
        Me.Dig_InRL11.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InRL11.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InRL11.Location = New System.Drawing.Point(103, 8)
        Me.Dig_InRL11.Name = "Dig_InRL11"
        Me.Dig_InRL11.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InRL11.TabIndex = 222
        Me.Dig_InRL11.TabStop = True
        Me.Dig_InRL11.Text = "11"
        Me.Dig_InRL11.UseVisualStyleBackColor = True
        '
        'Dig_InRL10
        '
        Me.Dig_InRL10.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InRL10.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InRL10.Location = New System.Drawing.Point(72, 8)
        Me.Dig_InRL10.Name = "Dig_InRL10"
        Me.Dig_InRL10.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InRL10.TabIndex = 220
        Me.Dig_InRL10.TabStop = True
        Me.Dig_InRL10.Text = "10"
        Me.Dig_InRL10.UseVisualStyleBackColor = True
        '
        'Dig_InRL9
        '
        Me.Dig_InRL9.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InRL9.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InRL9.Location = New System.Drawing.Point(41, 8)
        Me.Dig_InRL9.Name = "Dig_InRL9"
        Me.Dig_InRL9.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InRL9.TabIndex = 218
        Me.Dig_InRL9.TabStop = True
        Me.Dig_InRL9.Text = "9"
        Me.Dig_InRL9.UseVisualStyleBackColor = True
        '
        'Dig_InRL8
        '
        Me.Dig_InRL8.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InRL8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InRL8.Location = New System.Drawing.Point(10, 8)
        Me.Dig_InRL8.Name = "Dig_InRL8"
        Me.Dig_InRL8.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InRL8.TabIndex = 216
        Me.Dig_InRL8.TabStop = True
        Me.Dig_InRL8.Text = "8"
        Me.Dig_InRL8.UseVisualStyleBackColor = True
        '
        'Panel_Digital_inFL8_15
        '
        Me.Panel_Digital_inFL8_15.Controls.Add(Me.Dig_InFL15)
        Me.Panel_Digital_inFL8_15.Controls.Add(Me.Dig_InFL14)
        Me.Panel_Digital_inFL8_15.Controls.Add(Me.Dig_InFL13)
        Me.Panel_Digital_inFL8_15.Controls.Add(Me.Dig_InFL12)
        Me.Panel_Digital_inFL8_15.Controls.Add(Me.Dig_InFL11)
        Me.Panel_Digital_inFL8_15.Controls.Add(Me.Dig_InFL10)
        Me.Panel_Digital_inFL8_15.Controls.Add(Me.Dig_InFL9)
        Me.Panel_Digital_inFL8_15.Controls.Add(Me.Dig_InFL8)
        Me.Panel_Digital_inFL8_15.Location = New System.Drawing.Point(0, 252)
        Me.Panel_Digital_inFL8_15.Name = "Panel_Digital_inFL8_15"
        Me.Panel_Digital_inFL8_15.Size = New System.Drawing.Size(260, 39)
        Me.Panel_Digital_inFL8_15.TabIndex = 234
        '
        'Dig_InFL15
        '
        Me.Dig_InFL15.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InFL15.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InFL15.Location = New System.Drawing.Point(227, 9)
        Me.Dig_InFL15.Name = "Dig_InFL15"
        Me.Dig_InFL15.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InFL15.TabIndex = 263
        Me.Dig_InFL15.TabStop = True
        Me.Dig_InFL15.Text = "15"
        Me.Dig_InFL15.UseVisualStyleBackColor = True
        '
        'Dig_InFL14
        '
        Me.Dig_InFL14.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InFL14.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InFL14.Location = New System.Drawing.Point(196, 9)
        Me.Dig_InFL14.Name = "Dig_InFL14"
        Me.Dig_InFL14.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InFL14.TabIndex = 261
        Me.Dig_InFL14.TabStop = True
        Me.Dig_InFL14.Text = "14"
        Me.Dig_InFL14.UseVisualStyleBackColor = True
        '
        'Dig_InFL13
        '
        Me.Dig_InFL13.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InFL13.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InFL13.Location = New System.Drawing.Point(165, 9)
        Me.Dig_InFL13.Name = "Dig_InFL13"
        Me.Dig_InFL13.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InFL13.TabIndex = 259
        Me.Dig_InFL13.TabStop = True
        Me.Dig_InFL13.Text = "13"
        Me.Dig_InFL13.UseVisualStyleBackColor = True
        '
        'Dig_InFL12
        '
        Me.Dig_InFL12.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InFL12.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InFL12.Location = New System.Drawing.Point(134, 9)
        Me.Dig_InFL12.Name = "Dig_InFL12"
        Me.Dig_InFL12.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InFL12.TabIndex = 257
        Me.Dig_InFL12.TabStop = True
        Me.Dig_InFL12.Text = "12"
        Me.Dig_InFL12.UseVisualStyleBackColor = True
        '
        'Dig_InFL11
        '
        Me.Dig_InFL11.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InFL11.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InFL11.Location = New System.Drawing.Point(103, 9)
        Me.Dig_InFL11.Name = "Dig_InFL11"
        Me.Dig_InFL11.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InFL11.TabIndex = 255
        Me.Dig_InFL11.TabStop = True
        Me.Dig_InFL11.Text = "11"
        Me.Dig_InFL11.UseVisualStyleBackColor = True
        '
        'Dig_InFL10
        '
        Me.Dig_InFL10.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InFL10.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InFL10.Location = New System.Drawing.Point(72, 9)
        Me.Dig_InFL10.Name = "Dig_InFL10"
        Me.Dig_InFL10.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InFL10.TabIndex = 253
        Me.Dig_InFL10.TabStop = True
        Me.Dig_InFL10.Text = "10"
        Me.Dig_InFL10.UseVisualStyleBackColor = True
        '
        'Dig_InFL9
        '
        Me.Dig_InFL9.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InFL9.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InFL9.Location = New System.Drawing.Point(41, 9)
        Me.Dig_InFL9.Name = "Dig_InFL9"
        Me.Dig_InFL9.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InFL9.TabIndex = 251
        Me.Dig_InFL9.TabStop = True
        Me.Dig_InFL9.Text = "9"
        Me.Dig_InFL9.UseVisualStyleBackColor = True
        '
        'Dig_InFL8
        '
        Me.Dig_InFL8.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InFL8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InFL8.Location = New System.Drawing.Point(10, 9)
        Me.Dig_InFL8.Name = "Dig_InFL8"
        Me.Dig_InFL8.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InFL8.TabIndex = 249
        Me.Dig_InFL8.TabStop = True
        Me.Dig_InFL8.Text = "8"
        Me.Dig_InFL8.UseVisualStyleBackColor = True
        '
        'Panel_Digital_in8_15
        '
        Me.Panel_Digital_in8_15.Controls.Add(Me.Dig_In15)
        Me.Panel_Digital_in8_15.Controls.Add(Me.Dig_In14)
        Me.Panel_Digital_in8_15.Controls.Add(Me.Dig_In13)
        Me.Panel_Digital_in8_15.Controls.Add(Me.Dig_In12)
        Me.Panel_Digital_in8_15.Controls.Add(Me.Dig_In11)
        Me.Panel_Digital_in8_15.Controls.Add(Me.Dig_In10)
        Me.Panel_Digital_in8_15.Controls.Add(Me.Dig_In9)
        Me.Panel_Digital_in8_15.Controls.Add(Me.Dig_In8)
        Me.Panel_Digital_in8_15.Location = New System.Drawing.Point(0, 55)
        Me.Panel_Digital_in8_15.Name = "Panel_Digital_in8_15"
        Me.Panel_Digital_in8_15.Size = New System.Drawing.Size(260, 43)
        Me.Panel_Digital_in8_15.TabIndex = 233
        '
        'Dig_In15
        '
        Me.Dig_In15.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_In15.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_In15.Location = New System.Drawing.Point(227, 10)
        Me.Dig_In15.Name = "Dig_In15"
        Me.Dig_In15.Size = New System.Drawing.Size(25, 25)
        Me.Dig_In15.TabIndex = 166
        Me.Dig_In15.TabStop = True
        Me.Dig_In15.Text = "15"
        Me.Dig_In15.UseVisualStyleBackColor = True
        '
        'Dig_In14
        '
        Me.Dig_In14.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_In14.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_In14.Location = New System.Drawing.Point(196, 10)
        Me.Dig_In14.Name = "Dig_In14"
        Me.Dig_In14.Size = New System.Drawing.Size(25, 25)
        Me.Dig_In14.TabIndex = 164
        Me.Dig_In14.TabStop = True
        Me.Dig_In14.Text = "14"
        Me.Dig_In14.UseVisualStyleBackColor = True
        '
        'Dig_In13
        '
        Me.Dig_In13.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_In13.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_In13.Location = New System.Drawing.Point(165, 10)
        Me.Dig_In13.Name = "Dig_In13"
        Me.Dig_In13.Size = New System.Drawing.Size(25, 25)
        Me.Dig_In13.TabIndex = 162
        Me.Dig_In13.TabStop = True
        Me.Dig_In13.Text = "13"
        Me.Dig_In13.UseVisualStyleBackColor = True
        '
        'Dig_In12
        '
        Me.Dig_In12.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_In12.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_In12.Location = New System.Drawing.Point(134, 10)
        Me.Dig_In12.Name = "Dig_In12"
        Me.Dig_In12.Size = New System.Drawing.Size(25, 25)
        Me.Dig_In12.TabIndex = 160
        Me.Dig_In12.TabStop = True
        Me.Dig_In12.Text = "12"
        Me.Dig_In12.UseVisualStyleBackColor = True
        '
        'Dig_In11
        '
        Me.Dig_In11.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_In11.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_In11.Location = New System.Drawing.Point(103, 10)
        Me.Dig_In11.Name = "Dig_In11"
        Me.Dig_In11.Size = New System.Drawing.Size(25, 25)
        Me.Dig_In11.TabIndex = 158
        Me.Dig_In11.TabStop = True
        Me.Dig_In11.Text = "11"
        Me.Dig_In11.UseVisualStyleBackColor = True
        '
        'Dig_In10
        '
        Me.Dig_In10.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_In10.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_In10.Location = New System.Drawing.Point(72, 10)
        Me.Dig_In10.Name = "Dig_In10"
        Me.Dig_In10.Size = New System.Drawing.Size(25, 25)
        Me.Dig_In10.TabIndex = 156
        Me.Dig_In10.TabStop = True
        Me.Dig_In10.Text = "10"
        Me.Dig_In10.UseVisualStyleBackColor = True
        '
        'Dig_In9
        '
        Me.Dig_In9.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_In9.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_In9.Location = New System.Drawing.Point(41, 10)
        Me.Dig_In9.Name = "Dig_In9"
        Me.Dig_In9.Size = New System.Drawing.Size(25, 25)
        Me.Dig_In9.TabIndex = 154
        Me.Dig_In9.TabStop = True
        Me.Dig_In9.Text = "9"
        Me.Dig_In9.UseVisualStyleBackColor = True
        '
        'Dig_In8
        '
        Me.Dig_In8.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_In8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_In8.Location = New System.Drawing.Point(10, 10)
        Me.Dig_In8.Name = "Dig_In8"
        Me.Dig_In8.Size = New System.Drawing.Size(25, 25)
        Me.Dig_In8.TabIndex = 152
        Me.Dig_In8.TabStop = True
        Me.Dig_In8.Text = "8"
        Me.Dig_In8.UseVisualStyleBackColor = True
        '
        'Dig_InFL7
        '
        Me.Dig_InFL7.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InFL7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InFL7.Location = New System.Drawing.Point(227, 221)
        Me.Dig_InFL7.Name = "Dig_InFL7"
        Me.Dig_InFL7.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InFL7.TabIndex = 215
        Me.Dig_InFL7.TabStop = True
        Me.Dig_InFL7.Text = "7"
        Me.Dig_InFL7.UseVisualStyleBackColor = True
        '
        'Dig_InFL6
        '
        Me.Dig_InFL6.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InFL6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InFL6.Location = New System.Drawing.Point(196, 221)
        Me.Dig_InFL6.Name = "Dig_InFL6"
        Me.Dig_InFL6.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InFL6.TabIndex = 213
        Me.Dig_InFL6.TabStop = True
        Me.Dig_InFL6.Text = "6"
        Me.Dig_InFL6.UseVisualStyleBackColor = True
        '
        'Dig_InFL5
        '
        Me.Dig_InFL5.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InFL5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InFL5.Location = New System.Drawing.Point(165, 221)
        Me.Dig_InFL5.Name = "Dig_InFL5"
        Me.Dig_InFL5.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InFL5.TabIndex = 211
        Me.Dig_InFL5.TabStop = True
        Me.Dig_InFL5.Tag = ""
        Me.Dig_InFL5.Text = "5"
        Me.Dig_InFL5.UseVisualStyleBackColor = True
        '
        'Dig_InFL4
        '
        Me.Dig_InFL4.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InFL4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InFL4.Location = New System.Drawing.Point(134, 221)
        Me.Dig_InFL4.Name = "Dig_InFL4"
        Me.Dig_InFL4.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InFL4.TabIndex = 209
        Me.Dig_InFL4.TabStop = True
        Me.Dig_InFL4.Text = "4"
        Me.Dig_InFL4.UseVisualStyleBackColor = True
        '
        'Dig_InFL3
        '
        Me.Dig_InFL3.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InFL3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InFL3.Location = New System.Drawing.Point(103, 221)
        Me.Dig_InFL3.Name = "Dig_InFL3"
        Me.Dig_InFL3.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InFL3.TabIndex = 207
        Me.Dig_InFL3.TabStop = True
        Me.Dig_InFL3.Text = "3"
        Me.Dig_InFL3.UseVisualStyleBackColor = True
        '
        'Dig_InFL2
        '
        Me.Dig_InFL2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InFL2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InFL2.Location = New System.Drawing.Point(72, 221)
        Me.Dig_InFL2.Name = "Dig_InFL2"
        Me.Dig_InFL2.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InFL2.TabIndex = 205
        Me.Dig_InFL2.TabStop = True
        Me.Dig_InFL2.Text = "2"
        Me.Dig_InFL2.UseVisualStyleBackColor = True
        '
        'Dig_InFL1
        '
        Me.Dig_InFL1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InFL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InFL1.Location = New System.Drawing.Point(41, 221)
        Me.Dig_InFL1.Name = "Dig_InFL1"
        Me.Dig_InFL1.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InFL1.TabIndex = 203
        Me.Dig_InFL1.TabStop = True
        Me.Dig_InFL1.Text = "1"
        Me.Dig_InFL1.UseVisualStyleBackColor = True
        '
        'Dig_InFL0
        '
        Me.Dig_InFL0.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InFL0.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InFL0.Location = New System.Drawing.Point(10, 221)
        Me.Dig_InFL0.Name = "Dig_InFL0"
        Me.Dig_InFL0.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InFL0.TabIndex = 201
        Me.Dig_InFL0.TabStop = True
        Me.Dig_InFL0.Text = "0"
        Me.Dig_InFL0.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(1, 199)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(125, 12)
        Me.Label11.TabIndex = 200
        Me.Label11.Text = "Digital inputs Fall Latch"
        '
        'Dig_InRL7
        '
        Me.Dig_InRL7.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InRL7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InRL7.Location = New System.Drawing.Point(227, 125)
        Me.Dig_InRL7.Name = "Dig_InRL7"
        Me.Dig_InRL7.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InRL7.TabIndex = 167
        Me.Dig_InRL7.TabStop = True
        Me.Dig_InRL7.Text = "7"
        Me.Dig_InRL7.UseVisualStyleBackColor = True
        '
        'Dig_InRL6
        '
        Me.Dig_InRL6.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InRL6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InRL6.Location = New System.Drawing.Point(196, 125)
        Me.Dig_InRL6.Name = "Dig_InRL6"
        Me.Dig_InRL6.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InRL6.TabIndex = 165
        Me.Dig_InRL6.TabStop = True
        Me.Dig_InRL6.Text = "6"
        Me.Dig_InRL6.UseVisualStyleBackColor = True
        '
        'Dig_InRL5
        '
        Me.Dig_InRL5.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InRL5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InRL5.Location = New System.Drawing.Point(165, 125)
        Me.Dig_InRL5.Name = "Dig_InRL5"
        Me.Dig_InRL5.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InRL5.TabIndex = 163
        Me.Dig_InRL5.TabStop = True
        Me.Dig_InRL5.Text = "5"
        Me.Dig_InRL5.UseVisualStyleBackColor = True
        '
        'Dig_InRL4
        '
        Me.Dig_InRL4.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InRL4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InRL4.Location = New System.Drawing.Point(134, 125)
        Me.Dig_InRL4.Name = "Dig_InRL4"
        Me.Dig_InRL4.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InRL4.TabIndex = 161
        Me.Dig_InRL4.TabStop = True
        Me.Dig_InRL4.Text = "4"
        Me.Dig_InRL4.UseVisualStyleBackColor = True
        '
        'Dig_InRL3
        '
        Me.Dig_InRL3.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InRL3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InRL3.Location = New System.Drawing.Point(103, 125)
        Me.Dig_InRL3.Name = "Dig_InRL3"
        Me.Dig_InRL3.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InRL3.TabIndex = 159
        Me.Dig_InRL3.TabStop = True
        Me.Dig_InRL3.Text = "3"
        Me.Dig_InRL3.UseVisualStyleBackColor = True
        '
        'Dig_InRL2
        '
        Me.Dig_InRL2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InRL2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InRL2.Location = New System.Drawing.Point(72, 125)
        Me.Dig_InRL2.Name = "Dig_InRL2"
        Me.Dig_InRL2.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InRL2.TabIndex = 157
        Me.Dig_InRL2.TabStop = True
        Me.Dig_InRL2.Text = "2"
        Me.Dig_InRL2.UseVisualStyleBackColor = True
        '
        'Dig_InRL1
        '
        Me.Dig_InRL1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InRL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InRL1.Location = New System.Drawing.Point(41, 125)
        Me.Dig_InRL1.Name = "Dig_InRL1"
        Me.Dig_InRL1.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InRL1.TabIndex = 155
        Me.Dig_InRL1.TabStop = True
        Me.Dig_InRL1.Text = "1"
        Me.Dig_InRL1.UseVisualStyleBackColor = True
        '
        'Dig_InRL0
        '
        Me.Dig_InRL0.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_InRL0.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_InRL0.Location = New System.Drawing.Point(10, 126)
        Me.Dig_InRL0.Name = "Dig_InRL0"
        Me.Dig_InRL0.Size = New System.Drawing.Size(25, 25)
        Me.Dig_InRL0.TabIndex = 153
        Me.Dig_InRL0.TabStop = True
        Me.Dig_InRL0.Text = "0"
        Me.Dig_InRL0.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(1, 107)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(126, 12)
        Me.Label10.TabIndex = 152
        Me.Label10.Text = "Digital inputs Rise latch"
        '
        'Dig_In7
        '
        Me.Dig_In7.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_In7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_In7.Location = New System.Drawing.Point(227, 29)
        Me.Dig_In7.Name = "Dig_In7"
        Me.Dig_In7.Size = New System.Drawing.Size(25, 25)
        Me.Dig_In7.TabIndex = 134
        Me.Dig_In7.TabStop = True
        Me.Dig_In7.Text = "7"
        Me.Dig_In7.UseVisualStyleBackColor = True
        '
        'Dig_In6
        '
        Me.Dig_In6.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_In6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_In6.Location = New System.Drawing.Point(196, 29)
        Me.Dig_In6.Name = "Dig_In6"
        Me.Dig_In6.Size = New System.Drawing.Size(25, 25)
        Me.Dig_In6.TabIndex = 132
        Me.Dig_In6.TabStop = True
        Me.Dig_In6.Text = "6"
        Me.Dig_In6.UseVisualStyleBackColor = True
        '
        'Dig_In5
        '
        Me.Dig_In5.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_In5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_In5.Location = New System.Drawing.Point(165, 29)
        Me.Dig_In5.Name = "Dig_In5"
        Me.Dig_In5.Size = New System.Drawing.Size(25, 25)
        Me.Dig_In5.TabIndex = 130
        Me.Dig_In5.TabStop = True
        Me.Dig_In5.Text = "5"
        Me.Dig_In5.UseVisualStyleBackColor = True
        '
        'Dig_In4
        '
        Me.Dig_In4.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_In4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_In4.Location = New System.Drawing.Point(134, 29)
        Me.Dig_In4.Name = "Dig_In4"
        Me.Dig_In4.Size = New System.Drawing.Size(25, 25)
        Me.Dig_In4.TabIndex = 128
        Me.Dig_In4.TabStop = True
        Me.Dig_In4.Text = "4"
        Me.Dig_In4.UseVisualStyleBackColor = True
        '
        'Dig_In3
        '
        Me.Dig_In3.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_In3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_In3.Location = New System.Drawing.Point(103, 29)
        Me.Dig_In3.Name = "Dig_In3"
        Me.Dig_In3.Size = New System.Drawing.Size(25, 25)
        Me.Dig_In3.TabIndex = 126
        Me.Dig_In3.TabStop = True
        Me.Dig_In3.Text = "3"
        Me.Dig_In3.UseVisualStyleBackColor = True
        '
        'Dig_In2
        '
        Me.Dig_In2.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_In2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_In2.Location = New System.Drawing.Point(72, 29)
        Me.Dig_In2.Name = "Dig_In2"
        Me.Dig_In2.Size = New System.Drawing.Size(25, 25)
        Me.Dig_In2.TabIndex = 124
        Me.Dig_In2.TabStop = True
        Me.Dig_In2.Text = "2"
        Me.Dig_In2.UseVisualStyleBackColor = True
        '
        'Dig_In1
        '
        Me.Dig_In1.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_In1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_In1.Location = New System.Drawing.Point(41, 29)
        Me.Dig_In1.Name = "Dig_In1"
        Me.Dig_In1.Size = New System.Drawing.Size(25, 25)
        Me.Dig_In1.TabIndex = 122
        Me.Dig_In1.TabStop = True
        Me.Dig_In1.Text = "1"
        Me.Dig_In1.UseVisualStyleBackColor = True
        '
        'Dig_In0
        '
        Me.Dig_In0.Appearance = System.Windows.Forms.Appearance.Button
        Me.Dig_In0.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_In0.Location = New System.Drawing.Point(10, 29)
        Me.Dig_In0.Name = "Dig_In0"
        Me.Dig_In0.Size = New System.Drawing.Size(25, 25)
        Me.Dig_In0.TabIndex = 120
        Me.Dig_In0.TabStop = True
        Me.Dig_In0.Text = "0"
        Me.Dig_In0.UseVisualStyleBackColor = True
        '
        'Dig_inputs
        '
        Me.Dig_inputs.AutoSize = True
        Me.Dig_inputs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_inputs.Location = New System.Drawing.Point(1, 11)
        Me.Dig_inputs.Name = "Dig_inputs"
        Me.Dig_inputs.Size = New System.Drawing.Size(81, 13)
        Me.Dig_inputs.TabIndex = 24
        Me.Dig_inputs.Text = "Digital inputs"
        '
        'Panel_Digital_out
        '
        Me.Panel_Digital_out.Controls.Add(Me.safe_B)
        Me.Panel_Digital_out.Controls.Add(Me.wrt_pup)
        Me.Panel_Digital_out.Controls.Add(Me.Label14)
        Me.Panel_Digital_out.Controls.Add(Me.safe_value)
        Me.Panel_Digital_out.Controls.Add(Me.pup_value)
        Me.Panel_Digital_out.Controls.Add(Me.Label13)
        Me.Panel_Digital_out.Controls.Add(Me.Panel_dig_out_4_7)
        Me.Panel_Digital_out.Controls.Add(Me.B_dig_out3)
        Me.Panel_Digital_out.Controls.Add(Me.B_dig_out2)
        Me.Panel_Digital_out.Controls.Add(Me.B_dig_out1)
        Me.Panel_Digital_out.Controls.Add(Me.B_dig_out0)
        Me.Panel_Digital_out.Controls.Add(Me.Dig_outputs)
        Me.Panel_Digital_out.Location = New System.Drawing.Point(547, 481)
        Me.Panel_Digital_out.Name = "Panel_Digital_out"
        Me.Panel_Digital_out.Size = New System.Drawing.Size(589, 46)
        Me.Panel_Digital_out.TabIndex = 201
        '
        'safe_B
        '
        Me.safe_B.Location = New System.Drawing.Point(540, 17)
        Me.safe_B.Name = "safe_B"
        Me.safe_B.Size = New System.Drawing.Size(41, 23)
        Me.safe_B.TabIndex = 297
        Me.safe_B.Text = "Write"
        Me.safe_B.UseVisualStyleBackColor = True
        '
        'wrt_pup
        '
        Me.wrt_pup.Location = New System.Drawing.Point(428, 17)
        Me.wrt_pup.Name = "wrt_pup"
        Me.wrt_pup.Size = New System.Drawing.Size(41, 23)
        Me.wrt_pup.TabIndex = 296
        Me.wrt_pup.Text = "Write"
        Me.wrt_pup.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(475, 3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(33, 13)
        Me.Label14.TabIndex = 295
        Me.Label14.Text = "Safe"
        '
        'safe_value
        '
        Me.safe_value.Location = New System.Drawing.Point(475, 18)
        Me.safe_value.Name = "safe_value"
        Me.safe_value.Size = New System.Drawing.Size(59, 20)
        Me.safe_value.TabIndex = 294
        '
        'pup_value
        '
        Me.pup_value.Location = New System.Drawing.Point(363, 19)
        Me.pup_value.Name = "pup_value"
        Me.pup_value.Size = New System.Drawing.Size(59, 20)
        Me.pup_value.TabIndex = 293
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(360, 4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 13)
        Me.Label13.TabIndex = 292
        Me.Label13.Text = "Power-Up"
        '
        'Panel_dig_out_4_7
        '
        Me.Panel_dig_out_4_7.Controls.Add(Me.B_dig_out7)
        Me.Panel_dig_out_4_7.Controls.Add(Me.B_dig_out6)
        Me.Panel_dig_out_4_7.Controls.Add(Me.B_dig_out5)
        Me.Panel_dig_out_4_7.Controls.Add(Me.B_dig_out4)
        Me.Panel_dig_out_4_7.Location = New System.Drawing.Point(228, 4)
        Me.Panel_dig_out_4_7.Name = "Panel_dig_out_4_7"
        Me.Panel_dig_out_4_7.Size = New System.Drawing.Size(128, 38)
        Me.Panel_dig_out_4_7.TabIndex = 107
        '
        'B_dig_out7
        '
        Me.B_dig_out7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_dig_out7.Location = New System.Drawing.Point(100, 7)
        Me.B_dig_out7.Name = "B_dig_out7"
        Me.B_dig_out7.Size = New System.Drawing.Size(25, 25)
        Me.B_dig_out7.TabIndex = 55
        Me.B_dig_out7.Text = "7"
        Me.B_dig_out7.UseVisualStyleBackColor = True
        '
        'B_dig_out6
        '
        Me.B_dig_out6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_dig_out6.Location = New System.Drawing.Point(70, 7)
        Me.B_dig_out6.Name = "B_dig_out6"
        Me.B_dig_out6.Size = New System.Drawing.Size(25, 25)
        Me.B_dig_out6.TabIndex = 54
        Me.B_dig_out6.Text = "6"
        Me.B_dig_out6.UseVisualStyleBackColor = True
        '
        'B_dig_out5
        '
        Me.B_dig_out5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_dig_out5.Location = New System.Drawing.Point(38, 7)
        Me.B_dig_out5.Name = "B_dig_out5"
        Me.B_dig_out5.Size = New System.Drawing.Size(25, 25)
        Me.B_dig_out5.TabIndex = 53
        Me.B_dig_out5.Text = "5"
        Me.B_dig_out5.UseVisualStyleBackColor = True
        '
        'B_dig_out4
        '
        Me.B_dig_out4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_dig_out4.Location = New System.Drawing.Point(7, 7)
        Me.B_dig_out4.Name = "B_dig_out4"
        Me.B_dig_out4.Size = New System.Drawing.Size(25, 25)
        Me.B_dig_out4.TabIndex = 52
        Me.B_dig_out4.Text = "4"
        Me.B_dig_out4.UseVisualStyleBackColor = True
        '
        'B_dig_out3
        '
        Me.B_dig_out3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_dig_out3.Location = New System.Drawing.Point(201, 11)
        Me.B_dig_out3.Name = "B_dig_out3"
        Me.B_dig_out3.Size = New System.Drawing.Size(25, 25)
        Me.B_dig_out3.TabIndex = 47
        Me.B_dig_out3.Text = "3"
        Me.B_dig_out3.UseVisualStyleBackColor = True
        '
        'B_dig_out2
        '
        Me.B_dig_out2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_dig_out2.Location = New System.Drawing.Point(170, 11)
        Me.B_dig_out2.Name = "B_dig_out2"
        Me.B_dig_out2.Size = New System.Drawing.Size(25, 25)
        Me.B_dig_out2.TabIndex = 46
        Me.B_dig_out2.Text = "2"
        Me.B_dig_out2.UseVisualStyleBackColor = True
        '
        'B_dig_out1
        '
        Me.B_dig_out1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_dig_out1.Location = New System.Drawing.Point(139, 11)
        Me.B_dig_out1.Name = "B_dig_out1"
        Me.B_dig_out1.Size = New System.Drawing.Size(25, 25)
        Me.B_dig_out1.TabIndex = 45
        Me.B_dig_out1.Text = "1"
        Me.B_dig_out1.UseVisualStyleBackColor = True
        '
        'B_dig_out0
        '
        Me.B_dig_out0.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_dig_out0.Location = New System.Drawing.Point(108, 11)
        Me.B_dig_out0.Name = "B_dig_out0"
        Me.B_dig_out0.Size = New System.Drawing.Size(25, 25)
        Me.B_dig_out0.TabIndex = 44
        Me.B_dig_out0.Text = "0"
        Me.B_dig_out0.UseVisualStyleBackColor = True
        '
        'Dig_outputs
        '
        Me.Dig_outputs.AutoSize = True
        Me.Dig_outputs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dig_outputs.Location = New System.Drawing.Point(1, 17)
        Me.Dig_outputs.Name = "Dig_outputs"
        Me.Dig_outputs.Size = New System.Drawing.Size(89, 13)
        Me.Dig_outputs.TabIndex = 40
        Me.Dig_outputs.Text = "Digital outputs"
        '
        'Panel_AI
        '
        Me.Panel_AI.BackColor = System.Drawing.Color.Transparent
        Me.Panel_AI.Controls.Add(Me.Panel_pup_safe_3011)
        Me.Panel_AI.Controls.Add(Me.pup_3024iso_3)
        Me.Panel_AI.Controls.Add(Me.pup_3024iso_2)
        Me.Panel_AI.Controls.Add(Me.pup_3024iso_1)
        Me.Panel_AI.Controls.Add(Me.pup_3024iso_0)
        Me.Panel_AI.Controls.Add(Me.pup_safe_3024iso_3)
        Me.Panel_AI.Controls.Add(Me.pup_safe_3024iso_2)
        Me.Panel_AI.Controls.Add(Me.pup_safe_3024iso_1)
        Me.Panel_AI.Controls.Add(Me.pup_safe_3024iso_0)
        Me.Panel_AI.Controls.Add(Me.Lbl_safe_3024iso)
        Me.Panel_AI.Controls.Add(Me.Safe_3_3024iso)
        Me.Panel_AI.Controls.Add(Me.Safe_2_3024iso)
        Me.Panel_AI.Controls.Add(Me.Safe_1_3024iso)
        Me.Panel_AI.Controls.Add(Me.Safe_0_3024iso)
        Me.Panel_AI.Controls.Add(Me.Label29)
        Me.Panel_AI.Controls.Add(Me.Label30)
        Me.Panel_AI.Controls.Add(Me.Label31)
        Me.Panel_AI.Controls.Add(Me.Label32)
        Me.Panel_AI.Controls.Add(Me.Scale_B)
        Me.Panel_AI.Controls.Add(Me.sync_B)
        Me.Panel_AI.Controls.Add(Me.Set_uguale)
        Me.Panel_AI.Controls.Add(Me.wrt_offcjc)
        Me.Panel_AI.Controls.Add(Me.wrt_out3)
        Me.Panel_AI.Controls.Add(Me.wrt_out2)
        Me.Panel_AI.Controls.Add(Me.wrt_out1)
        Me.Panel_AI.Controls.Add(Me.wrt_out0)
        Me.Panel_AI.Controls.Add(Me.wrt_input)
        Me.Panel_AI.Controls.Add(Me.panel_canali)
        Me.Panel_AI.Controls.Add(Me.Sync_3)
        Me.Panel_AI.Controls.Add(Me.Sync_2)
        Me.Panel_AI.Controls.Add(Me.Sync_1)
        Me.Panel_AI.Controls.Add(Me.Sync_0)
        Me.Panel_AI.Controls.Add(Me.Label67)
        Me.Panel_AI.Controls.Add(Me.Label66)
        Me.Panel_AI.Controls.Add(Me.BR_3)
        Me.Panel_AI.Controls.Add(Me.BR_2)
        Me.Panel_AI.Controls.Add(Me.BR_1)
        Me.Panel_AI.Controls.Add(Me.BR_0)
        Me.Panel_AI.Controls.Add(Me.offset_cjc)
        Me.Panel_AI.Controls.Add(Me.etichetta_offcjc)
        Me.Panel_AI.Controls.Add(Me.Panel_AI4_7)
        Me.Panel_AI.Controls.Add(Me.val_cjc)
        Me.Panel_AI.Controls.Add(Me.etichetta_cjc)
        Me.Panel_AI.Controls.Add(Me.Label2)
        Me.Panel_AI.Controls.Add(Me.Misura_3)
        Me.Panel_AI.Controls.Add(Me.Misura_2)
        Me.Panel_AI.Controls.Add(Me.Misura_1)
        Me.Panel_AI.Controls.Add(Me.Misura_0)
        Me.Panel_AI.Controls.Add(Me.Label_input)
        Me.Panel_AI.Controls.Add(Me.Cmb_inputtype3)
        Me.Panel_AI.Controls.Add(Me.Cmb_inputtype2)
        Me.Panel_AI.Controls.Add(Me.Cmb_inputtype1)
        Me.Panel_AI.Controls.Add(Me.Cmb_inputtype0)
        Me.Panel_AI.Location = New System.Drawing.Point(4, 48)
        Me.Panel_AI.Name = "Panel_AI"
        Me.Panel_AI.Size = New System.Drawing.Size(542, 447)
        Me.Panel_AI.TabIndex = 202
        '
        'Panel_pup_safe_3011
        '
        Me.Panel_pup_safe_3011.Controls.Add(Me.Label45)
        Me.Panel_pup_safe_3011.Controls.Add(Me.wrt_safe_3011_1)
        Me.Panel_pup_safe_3011.Controls.Add(Me.wrt_safe_3011_0)
        Me.Panel_pup_safe_3011.Controls.Add(Me.txt_safe_3011_1)
        Me.Panel_pup_safe_3011.Controls.Add(Me.txt_safe_3011_0)
        Me.Panel_pup_safe_3011.Controls.Add(Me.wrt_pup_3011_1)
        Me.Panel_pup_safe_3011.Controls.Add(Me.wrt_pup_3011_0)
        Me.Panel_pup_safe_3011.Location = New System.Drawing.Point(388, 198)
        Me.Panel_pup_safe_3011.Name = "Panel_pup_safe_3011"
        Me.Panel_pup_safe_3011.Size = New System.Drawing.Size(150, 93)
        Me.Panel_pup_safe_3011.TabIndex = 306
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(44, 4)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(33, 13)
        Me.Label45.TabIndex = 312
        Me.Label45.Text = "Safe"
        '
        'wrt_safe_3011_1
        '
        Me.wrt_safe_3011_1.Location = New System.Drawing.Point(106, 58)
        Me.wrt_safe_3011_1.Name = "wrt_safe_3011_1"
        Me.wrt_safe_3011_1.Size = New System.Drawing.Size(41, 23)
        Me.wrt_safe_3011_1.TabIndex = 311
        Me.wrt_safe_3011_1.Text = "Write"
        Me.wrt_safe_3011_1.UseVisualStyleBackColor = True
        '
        'wrt_safe_3011_0
        '
        Me.wrt_safe_3011_0.Location = New System.Drawing.Point(106, 20)
        Me.wrt_safe_3011_0.Name = "wrt_safe_3011_0"
        Me.wrt_safe_3011_0.Size = New System.Drawing.Size(41, 23)
        Me.wrt_safe_3011_0.TabIndex = 310
        Me.wrt_safe_3011_0.Text = "Write"
        Me.wrt_safe_3011_0.UseVisualStyleBackColor = True
        '
        'txt_safe_3011_1
        '
        Me.txt_safe_3011_1.Location = New System.Drawing.Point(46, 60)
        Me.txt_safe_3011_1.Name = "txt_safe_3011_1"
        Me.txt_safe_3011_1.Size = New System.Drawing.Size(55, 20)
        Me.txt_safe_3011_1.TabIndex = 309
        '
        'txt_safe_3011_0
        '
        Me.txt_safe_3011_0.Location = New System.Drawing.Point(46, 21)
        Me.txt_safe_3011_0.Name = "txt_safe_3011_0"
        Me.txt_safe_3011_0.Size = New System.Drawing.Size(55, 20)
        Me.txt_safe_3011_0.TabIndex = 308
        '
        'wrt_pup_3011_1
        '
        Me.wrt_pup_3011_1.Location = New System.Drawing.Point(3, 58)
        Me.wrt_pup_3011_1.Name = "wrt_pup_3011_1"
        Me.wrt_pup_3011_1.Size = New System.Drawing.Size(41, 23)
        Me.wrt_pup_3011_1.TabIndex = 307
        Me.wrt_pup_3011_1.Text = "Write"
        Me.wrt_pup_3011_1.UseVisualStyleBackColor = True
        '
        'wrt_pup_3011_0
        '
        Me.wrt_pup_3011_0.Location = New System.Drawing.Point(3, 19)
        Me.wrt_pup_3011_0.Name = "wrt_pup_3011_0"
        Me.wrt_pup_3011_0.Size = New System.Drawing.Size(41, 23)
        Me.wrt_pup_3011_0.TabIndex = 306
        Me.wrt_pup_3011_0.Text = "Write"
        Me.wrt_pup_3011_0.UseVisualStyleBackColor = True
        '
        'pup_3024iso_3
        '
        Me.pup_3024iso_3.Location = New System.Drawing.Point(390, 172)
        Me.pup_3024iso_3.Name = "pup_3024iso_3"
        Me.pup_3024iso_3.Size = New System.Drawing.Size(41, 23)
        Me.pup_3024iso_3.TabIndex = 305
        Me.pup_3024iso_3.Text = "Write"
        Me.pup_3024iso_3.UseVisualStyleBackColor = True
        '
        'pup_3024iso_2
        '
        Me.pup_3024iso_2.Location = New System.Drawing.Point(390, 131)
        Me.pup_3024iso_2.Name = "pup_3024iso_2"
        Me.pup_3024iso_2.Size = New System.Drawing.Size(41, 23)
        Me.pup_3024iso_2.TabIndex = 304
        Me.pup_3024iso_2.Text = "Write"
        Me.pup_3024iso_2.UseVisualStyleBackColor = True
        '
        'pup_3024iso_1
        '
        Me.pup_3024iso_1.Location = New System.Drawing.Point(390, 93)
        Me.pup_3024iso_1.Name = "pup_3024iso_1"
        Me.pup_3024iso_1.Size = New System.Drawing.Size(41, 23)
        Me.pup_3024iso_1.TabIndex = 303
        Me.pup_3024iso_1.Text = "Write"
        Me.pup_3024iso_1.UseVisualStyleBackColor = True
        '
        'pup_3024iso_0
        '
        Me.pup_3024iso_0.Location = New System.Drawing.Point(390, 55)
        Me.pup_3024iso_0.Name = "pup_3024iso_0"
        Me.pup_3024iso_0.Size = New System.Drawing.Size(41, 23)
        Me.pup_3024iso_0.TabIndex = 302
        Me.pup_3024iso_0.Text = "Write"
        Me.pup_3024iso_0.UseVisualStyleBackColor = True
        '
        'pup_safe_3024iso_3
        '
        Me.pup_safe_3024iso_3.Location = New System.Drawing.Point(494, 173)
        Me.pup_safe_3024iso_3.Name = "pup_safe_3024iso_3"
        Me.pup_safe_3024iso_3.Size = New System.Drawing.Size(41, 23)
        Me.pup_safe_3024iso_3.TabIndex = 301
        Me.pup_safe_3024iso_3.Text = "Write"
        Me.pup_safe_3024iso_3.UseVisualStyleBackColor = True
        '
        'pup_safe_3024iso_2
        '
        Me.pup_safe_3024iso_2.Location = New System.Drawing.Point(494, 133)
        Me.pup_safe_3024iso_2.Name = "pup_safe_3024iso_2"
        Me.pup_safe_3024iso_2.Size = New System.Drawing.Size(41, 23)
        Me.pup_safe_3024iso_2.TabIndex = 300
        Me.pup_safe_3024iso_2.Text = "Write"
        Me.pup_safe_3024iso_2.UseVisualStyleBackColor = True
        '
        'pup_safe_3024iso_1
        '
        Me.pup_safe_3024iso_1.Location = New System.Drawing.Point(494, 93)
        Me.pup_safe_3024iso_1.Name = "pup_safe_3024iso_1"
        Me.pup_safe_3024iso_1.Size = New System.Drawing.Size(41, 23)
        Me.pup_safe_3024iso_1.TabIndex = 299
        Me.pup_safe_3024iso_1.Text = "Write"
        Me.pup_safe_3024iso_1.UseVisualStyleBackColor = True
        '
        'pup_safe_3024iso_0
        '
        Me.pup_safe_3024iso_0.Location = New System.Drawing.Point(494, 54)
        Me.pup_safe_3024iso_0.Name = "pup_safe_3024iso_0"
        Me.pup_safe_3024iso_0.Size = New System.Drawing.Size(41, 23)
        Me.pup_safe_3024iso_0.TabIndex = 298
        Me.pup_safe_3024iso_0.Text = "Write"
        Me.pup_safe_3024iso_0.UseVisualStyleBackColor = True
        '
        'Lbl_safe_3024iso
        '
        Me.Lbl_safe_3024iso.AutoSize = True
        Me.Lbl_safe_3024iso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_safe_3024iso.Location = New System.Drawing.Point(431, 30)
        Me.Lbl_safe_3024iso.Name = "Lbl_safe_3024iso"
        Me.Lbl_safe_3024iso.Size = New System.Drawing.Size(33, 13)
        Me.Lbl_safe_3024iso.TabIndex = 297
        Me.Lbl_safe_3024iso.Text = "Safe"
        '
        'Safe_3_3024iso
        '
        Me.Safe_3_3024iso.Location = New System.Drawing.Point(434, 174)
        Me.Safe_3_3024iso.Name = "Safe_3_3024iso"
        Me.Safe_3_3024iso.Size = New System.Drawing.Size(56, 20)
        Me.Safe_3_3024iso.TabIndex = 296
        '
        'Safe_2_3024iso
        '
        Me.Safe_2_3024iso.Location = New System.Drawing.Point(435, 133)
        Me.Safe_2_3024iso.Name = "Safe_2_3024iso"
        Me.Safe_2_3024iso.Size = New System.Drawing.Size(56, 20)
        Me.Safe_2_3024iso.TabIndex = 295
        '
        'Safe_1_3024iso
        '
        Me.Safe_1_3024iso.Location = New System.Drawing.Point(435, 95)
        Me.Safe_1_3024iso.Name = "Safe_1_3024iso"
        Me.Safe_1_3024iso.Size = New System.Drawing.Size(56, 20)
        Me.Safe_1_3024iso.TabIndex = 294
        '
        'Safe_0_3024iso
        '
        Me.Safe_0_3024iso.Location = New System.Drawing.Point(435, 56)
        Me.Safe_0_3024iso.Name = "Safe_0_3024iso"
        Me.Safe_0_3024iso.Size = New System.Drawing.Size(56, 20)
        Me.Safe_0_3024iso.TabIndex = 293
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(8, 176)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(31, 13)
        Me.Label29.TabIndex = 292
        Me.Label29.Text = "CH3"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(8, 136)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(31, 13)
        Me.Label30.TabIndex = 291
        Me.Label30.Text = "CH2"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(8, 97)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(31, 13)
        Me.Label31.TabIndex = 290
        Me.Label31.Text = "CH1"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(8, 59)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(31, 13)
        Me.Label32.TabIndex = 289
        Me.Label32.Text = "CH0"
        '
        'Scale_B
        '
        Me.Scale_B.Location = New System.Drawing.Point(43, 374)
        Me.Scale_B.Name = "Scale_B"
        Me.Scale_B.Size = New System.Drawing.Size(102, 23)
        Me.Scale_B.TabIndex = 288
        Me.Scale_B.Text = "Scale"
        Me.Scale_B.UseVisualStyleBackColor = True
        '
        'sync_B
        '
        Me.sync_B.Location = New System.Drawing.Point(494, 26)
        Me.sync_B.Name = "sync_B"
        Me.sync_B.Size = New System.Drawing.Size(41, 23)
        Me.sync_B.TabIndex = 286
        Me.sync_B.Text = "Write"
        Me.sync_B.UseVisualStyleBackColor = True
        '
        'Set_uguale
        '
        Me.Set_uguale.Location = New System.Drawing.Point(114, 25)
        Me.Set_uguale.Name = "Set_uguale"
        Me.Set_uguale.Size = New System.Drawing.Size(64, 23)
        Me.Set_uguale.TabIndex = 285
        Me.Set_uguale.Text = "Set ch ="
        Me.Set_uguale.UseVisualStyleBackColor = True
        '
        'wrt_offcjc
        '
        Me.wrt_offcjc.Location = New System.Drawing.Point(354, 413)
        Me.wrt_offcjc.Name = "wrt_offcjc"
        Me.wrt_offcjc.Size = New System.Drawing.Size(41, 23)
        Me.wrt_offcjc.TabIndex = 284
        Me.wrt_offcjc.Text = "Write"
        Me.wrt_offcjc.UseVisualStyleBackColor = True
        '
        'wrt_out3
        '
        Me.wrt_out3.Location = New System.Drawing.Point(249, 171)
        Me.wrt_out3.Name = "wrt_out3"
        Me.wrt_out3.Size = New System.Drawing.Size(41, 23)
        Me.wrt_out3.TabIndex = 275
        Me.wrt_out3.Text = "Write"
        Me.wrt_out3.UseVisualStyleBackColor = True
        '
        'wrt_out2
        '
        Me.wrt_out2.Location = New System.Drawing.Point(249, 132)
        Me.wrt_out2.Name = "wrt_out2"
        Me.wrt_out2.Size = New System.Drawing.Size(41, 23)
        Me.wrt_out2.TabIndex = 274
        Me.wrt_out2.Text = "Write"
        Me.wrt_out2.UseVisualStyleBackColor = True
        '
        'wrt_out1
        '
        Me.wrt_out1.Location = New System.Drawing.Point(249, 92)
        Me.wrt_out1.Name = "wrt_out1"
        Me.wrt_out1.Size = New System.Drawing.Size(41, 23)
        Me.wrt_out1.TabIndex = 273
        Me.wrt_out1.Text = "Write"
        Me.wrt_out1.UseVisualStyleBackColor = True
        '
        'wrt_out0
        '
        Me.wrt_out0.Location = New System.Drawing.Point(249, 54)
        Me.wrt_out0.Name = "wrt_out0"
        Me.wrt_out0.Size = New System.Drawing.Size(41, 23)
        Me.wrt_out0.TabIndex = 272
        Me.wrt_out0.Text = "Write"
        Me.wrt_out0.UseVisualStyleBackColor = True
        '
        'wrt_input
        '
        Me.wrt_input.Location = New System.Drawing.Point(114, 54)
        Me.wrt_input.Name = "wrt_input"
        Me.wrt_input.Size = New System.Drawing.Size(41, 23)
        Me.wrt_input.TabIndex = 271
        Me.wrt_input.Text = "Write"
        Me.wrt_input.UseVisualStyleBackColor = True
        '
        'panel_canali
        '
        Me.panel_canali.Controls.Add(Me.wrt_ch_en)
        Me.panel_canali.Controls.Add(Me.Label12)
        Me.panel_canali.Controls.Add(Me.ch_en)
        Me.panel_canali.Location = New System.Drawing.Point(185, 369)
        Me.panel_canali.Name = "panel_canali"
        Me.panel_canali.Size = New System.Drawing.Size(246, 36)
        Me.panel_canali.TabIndex = 131
        '
        'wrt_ch_en
        '
        Me.wrt_ch_en.Location = New System.Drawing.Point(175, 6)
        Me.wrt_ch_en.Name = "wrt_ch_en"
        Me.wrt_ch_en.Size = New System.Drawing.Size(41, 23)
        Me.wrt_ch_en.TabIndex = 280
        Me.wrt_ch_en.Text = "Write"
        Me.wrt_ch_en.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(2, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(108, 13)
        Me.Label12.TabIndex = 106
        Me.Label12.Text = "Channels enabled"
        '
        'ch_en
        '
        Me.ch_en.Location = New System.Drawing.Point(129, 8)
        Me.ch_en.Name = "ch_en"
        Me.ch_en.Size = New System.Drawing.Size(37, 20)
        Me.ch_en.TabIndex = 105
        '
        'Sync_3
        '
        Me.Sync_3.Location = New System.Drawing.Point(324, 173)
        Me.Sync_3.Name = "Sync_3"
        Me.Sync_3.Size = New System.Drawing.Size(58, 20)
        Me.Sync_3.TabIndex = 130
        '
        'Sync_2
        '
        Me.Sync_2.Location = New System.Drawing.Point(324, 133)
        Me.Sync_2.Name = "Sync_2"
        Me.Sync_2.Size = New System.Drawing.Size(58, 20)
        Me.Sync_2.TabIndex = 129
        '
        'Sync_1
        '
        Me.Sync_1.Location = New System.Drawing.Point(324, 93)
        Me.Sync_1.Name = "Sync_1"
        Me.Sync_1.Size = New System.Drawing.Size(58, 20)
        Me.Sync_1.TabIndex = 128
        '
        'Sync_0
        '
        Me.Sync_0.Location = New System.Drawing.Point(324, 56)
        Me.Sync_0.Name = "Sync_0"
        Me.Sync_0.Size = New System.Drawing.Size(58, 20)
        Me.Sync_0.TabIndex = 127
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(320, 29)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(43, 13)
        Me.Label67.TabIndex = 126
        Me.Label67.Text = "Syncr."
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(290, 29)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(26, 13)
        Me.Label66.TabIndex = 125
        Me.Label66.Text = "Brk"
        '
        'BR_3
        '
        Me.BR_3.Appearance = System.Windows.Forms.Appearance.Button
        Me.BR_3.Location = New System.Drawing.Point(296, 172)
        Me.BR_3.Name = "BR_3"
        Me.BR_3.Size = New System.Drawing.Size(20, 20)
        Me.BR_3.TabIndex = 124
        Me.BR_3.TabStop = True
        Me.BR_3.UseVisualStyleBackColor = True
        '
        'BR_2
        '
        Me.BR_2.Appearance = System.Windows.Forms.Appearance.Button
        Me.BR_2.Location = New System.Drawing.Point(296, 133)
        Me.BR_2.Name = "BR_2"
        Me.BR_2.Size = New System.Drawing.Size(20, 20)
        Me.BR_2.TabIndex = 123
        Me.BR_2.TabStop = True
        Me.BR_2.UseVisualStyleBackColor = True
        '
        'BR_1
        '
        Me.BR_1.Appearance = System.Windows.Forms.Appearance.Button
        Me.BR_1.Location = New System.Drawing.Point(296, 94)
        Me.BR_1.Name = "BR_1"
        Me.BR_1.Size = New System.Drawing.Size(20, 20)
        Me.BR_1.TabIndex = 122
        Me.BR_1.TabStop = True
        Me.BR_1.UseVisualStyleBackColor = True
        '
        'BR_0
        '
        Me.BR_0.Appearance = System.Windows.Forms.Appearance.Button
        Me.BR_0.Location = New System.Drawing.Point(296, 55)
        Me.BR_0.Name = "BR_0"
        Me.BR_0.Size = New System.Drawing.Size(20, 20)
        Me.BR_0.TabIndex = 121
        Me.BR_0.TabStop = True
        Me.BR_0.UseVisualStyleBackColor = True
        '
        'offset_cjc
        '
        Me.offset_cjc.Location = New System.Drawing.Point(293, 415)
        Me.offset_cjc.Name = "offset_cjc"
        Me.offset_cjc.Size = New System.Drawing.Size(55, 20)
        Me.offset_cjc.TabIndex = 118
        '
        'etichetta_offcjc
        '
        Me.etichetta_offcjc.AutoSize = True
        Me.etichetta_offcjc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etichetta_offcjc.Location = New System.Drawing.Point(212, 417)
        Me.etichetta_offcjc.Name = "etichetta_offcjc"
        Me.etichetta_offcjc.Size = New System.Drawing.Size(75, 13)
        Me.etichetta_offcjc.TabIndex = 117
        Me.etichetta_offcjc.Text = "CJC - Offset"
        '
        'Panel_AI4_7
        '
        Me.Panel_AI4_7.Controls.Add(Me.Label44)
        Me.Panel_AI4_7.Controls.Add(Me.Label33)
        Me.Panel_AI4_7.Controls.Add(Me.Label34)
        Me.Panel_AI4_7.Controls.Add(Me.Label35)
        Me.Panel_AI4_7.Controls.Add(Me.Label36)
        Me.Panel_AI4_7.Controls.Add(Me.Label27)
        Me.Panel_AI4_7.Controls.Add(Me.wrt_out7)
        Me.Panel_AI4_7.Controls.Add(Me.Label28)
        Me.Panel_AI4_7.Controls.Add(Me.wrt_out6)
        Me.Panel_AI4_7.Controls.Add(Me.wrt_out5)
        Me.Panel_AI4_7.Controls.Add(Me.wrt_out4)
        Me.Panel_AI4_7.Controls.Add(Me.Sync_7)
        Me.Panel_AI4_7.Controls.Add(Me.Sync_6)
        Me.Panel_AI4_7.Controls.Add(Me.Sync_5)
        Me.Panel_AI4_7.Controls.Add(Me.Sync_4)
        Me.Panel_AI4_7.Controls.Add(Me.BR_7)
        Me.Panel_AI4_7.Controls.Add(Me.BR_6)
        Me.Panel_AI4_7.Controls.Add(Me.BR_5)
        Me.Panel_AI4_7.Controls.Add(Me.BR_4)
        Me.Panel_AI4_7.Controls.Add(Me.Misura_7)
        Me.Panel_AI4_7.Controls.Add(Me.Misura_6)
        Me.Panel_AI4_7.Controls.Add(Me.Misura_5)
        Me.Panel_AI4_7.Controls.Add(Me.Misura_4)
        Me.Panel_AI4_7.Controls.Add(Me.Cmb_inputtype7)
        Me.Panel_AI4_7.Controls.Add(Me.Cmb_inputtype6)
        Me.Panel_AI4_7.Controls.Add(Me.Cmb_inputtype5)
        Me.Panel_AI4_7.Controls.Add(Me.Cmb_inputtype4)
        Me.Panel_AI4_7.Location = New System.Drawing.Point(1, 198)
        Me.Panel_AI4_7.Name = "Panel_AI4_7"
        Me.Panel_AI4_7.Size = New System.Drawing.Size(384, 166)
        Me.Panel_AI4_7.TabIndex = 116
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(320, 4)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(62, 13)
        Me.Label44.TabIndex = 304
        Me.Label44.Text = "Power-Up"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(5, 141)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(31, 13)
        Me.Label33.TabIndex = 303
        Me.Label33.Text = "CH7"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(5, 102)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(31, 13)
        Me.Label34.TabIndex = 302
        Me.Label34.Text = "CH6"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(5, 63)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(31, 13)
        Me.Label35.TabIndex = 301
        Me.Label35.Text = "CH5"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(5, 25)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(31, 13)
        Me.Label36.TabIndex = 300
        Me.Label36.Text = "CH4"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(177, 3)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(61, 13)
        Me.Label27.TabIndex = 299
        Me.Label27.Text = "Measures"
        '
        'wrt_out7
        '
        Me.wrt_out7.Location = New System.Drawing.Point(248, 136)
        Me.wrt_out7.Name = "wrt_out7"
        Me.wrt_out7.Size = New System.Drawing.Size(41, 23)
        Me.wrt_out7.TabIndex = 283
        Me.wrt_out7.Text = "Write"
        Me.wrt_out7.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(37, 4)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(77, 13)
        Me.Label28.TabIndex = 298
        Me.Label28.Text = "Output Type"
        '
        'wrt_out6
        '
        Me.wrt_out6.Location = New System.Drawing.Point(248, 97)
        Me.wrt_out6.Name = "wrt_out6"
        Me.wrt_out6.Size = New System.Drawing.Size(41, 23)
        Me.wrt_out6.TabIndex = 282
        Me.wrt_out6.Text = "Write"
        Me.wrt_out6.UseVisualStyleBackColor = True
        '
        'wrt_out5
        '
        Me.wrt_out5.Location = New System.Drawing.Point(248, 58)
        Me.wrt_out5.Name = "wrt_out5"
        Me.wrt_out5.Size = New System.Drawing.Size(41, 23)
        Me.wrt_out5.TabIndex = 281
        Me.wrt_out5.Text = "Write"
        Me.wrt_out5.UseVisualStyleBackColor = True
        '
        'wrt_out4
        '
        Me.wrt_out4.Location = New System.Drawing.Point(248, 20)
        Me.wrt_out4.Name = "wrt_out4"
        Me.wrt_out4.Size = New System.Drawing.Size(41, 23)
        Me.wrt_out4.TabIndex = 280
        Me.wrt_out4.Text = "Write"
        Me.wrt_out4.UseVisualStyleBackColor = True
        '
        'Sync_7
        '
        Me.Sync_7.Location = New System.Drawing.Point(323, 138)
        Me.Sync_7.Name = "Sync_7"
        Me.Sync_7.Size = New System.Drawing.Size(58, 20)
        Me.Sync_7.TabIndex = 134
        '
        'Sync_6
        '
        Me.Sync_6.Location = New System.Drawing.Point(323, 99)
        Me.Sync_6.Name = "Sync_6"
        Me.Sync_6.Size = New System.Drawing.Size(58, 20)
        Me.Sync_6.TabIndex = 133
        '
        'Sync_5
        '
        Me.Sync_5.Location = New System.Drawing.Point(322, 60)
        Me.Sync_5.Name = "Sync_5"
        Me.Sync_5.Size = New System.Drawing.Size(59, 20)
        Me.Sync_5.TabIndex = 132
        '
        'Sync_4
        '
        Me.Sync_4.Location = New System.Drawing.Point(322, 21)
        Me.Sync_4.Name = "Sync_4"
        Me.Sync_4.Size = New System.Drawing.Size(59, 20)
        Me.Sync_4.TabIndex = 131
        '
        'BR_7
        '
        Me.BR_7.Appearance = System.Windows.Forms.Appearance.Button
        Me.BR_7.Location = New System.Drawing.Point(295, 136)
        Me.BR_7.Name = "BR_7"
        Me.BR_7.Size = New System.Drawing.Size(20, 20)
        Me.BR_7.TabIndex = 125
        Me.BR_7.TabStop = True
        Me.BR_7.UseVisualStyleBackColor = True
        '
        'BR_6
        '
        Me.BR_6.Appearance = System.Windows.Forms.Appearance.Button
        Me.BR_6.Location = New System.Drawing.Point(295, 99)
        Me.BR_6.Name = "BR_6"
        Me.BR_6.Size = New System.Drawing.Size(20, 20)
        Me.BR_6.TabIndex = 124
        Me.BR_6.TabStop = True
        Me.BR_6.UseVisualStyleBackColor = True
        '
        'BR_5
        '
        Me.BR_5.Appearance = System.Windows.Forms.Appearance.Button
        Me.BR_5.Location = New System.Drawing.Point(295, 61)
        Me.BR_5.Name = "BR_5"
        Me.BR_5.Size = New System.Drawing.Size(20, 20)
        Me.BR_5.TabIndex = 123
        Me.BR_5.TabStop = True
        Me.BR_5.UseVisualStyleBackColor = True
        '
        'BR_4
        '
        Me.BR_4.Appearance = System.Windows.Forms.Appearance.Button
        Me.BR_4.Location = New System.Drawing.Point(295, 21)
        Me.BR_4.Name = "BR_4"
        Me.BR_4.Size = New System.Drawing.Size(20, 20)
        Me.BR_4.TabIndex = 122
        Me.BR_4.TabStop = True
        Me.BR_4.UseVisualStyleBackColor = True
        '
        'Misura_7
        '
        Me.Misura_7.Location = New System.Drawing.Point(184, 137)
        Me.Misura_7.Name = "Misura_7"
        Me.Misura_7.Size = New System.Drawing.Size(56, 20)
        Me.Misura_7.TabIndex = 120
        '
        'Misura_6
        '
        Me.Misura_6.Location = New System.Drawing.Point(184, 99)
        Me.Misura_6.Name = "Misura_6"
        Me.Misura_6.Size = New System.Drawing.Size(56, 20)
        Me.Misura_6.TabIndex = 119
        '
        'Misura_5
        '
        Me.Misura_5.Location = New System.Drawing.Point(184, 60)
        Me.Misura_5.Name = "Misura_5"
        Me.Misura_5.Size = New System.Drawing.Size(56, 20)
        Me.Misura_5.TabIndex = 118
        '
        'Misura_4
        '
        Me.Misura_4.Location = New System.Drawing.Point(184, 22)
        Me.Misura_4.Name = "Misura_4"
        Me.Misura_4.Size = New System.Drawing.Size(56, 20)
        Me.Misura_4.TabIndex = 117
        '
        'Cmb_inputtype7
        '
        Me.Cmb_inputtype7.FormattingEnabled = True
        Me.Cmb_inputtype7.Location = New System.Drawing.Point(42, 136)
        Me.Cmb_inputtype7.Name = "Cmb_inputtype7"
        Me.Cmb_inputtype7.Size = New System.Drawing.Size(63, 21)
        Me.Cmb_inputtype7.TabIndex = 116
        '
        'Cmb_inputtype6
        '
        Me.Cmb_inputtype6.FormattingEnabled = True
        Me.Cmb_inputtype6.Location = New System.Drawing.Point(42, 97)
        Me.Cmb_inputtype6.Name = "Cmb_inputtype6"
        Me.Cmb_inputtype6.Size = New System.Drawing.Size(63, 21)
        Me.Cmb_inputtype6.TabIndex = 115
        '
        'Cmb_inputtype5
        '
        Me.Cmb_inputtype5.FormattingEnabled = True
        Me.Cmb_inputtype5.Location = New System.Drawing.Point(41, 58)
        Me.Cmb_inputtype5.Name = "Cmb_inputtype5"
        Me.Cmb_inputtype5.Size = New System.Drawing.Size(64, 21)
        Me.Cmb_inputtype5.TabIndex = 114
        '
        'Cmb_inputtype4
        '
        Me.Cmb_inputtype4.FormattingEnabled = True
        Me.Cmb_inputtype4.Location = New System.Drawing.Point(41, 22)
        Me.Cmb_inputtype4.Name = "Cmb_inputtype4"
        Me.Cmb_inputtype4.Size = New System.Drawing.Size(64, 21)
        Me.Cmb_inputtype4.TabIndex = 113
        '
        'val_cjc
        '
        Me.val_cjc.Location = New System.Drawing.Point(151, 415)
        Me.val_cjc.Name = "val_cjc"
        Me.val_cjc.Size = New System.Drawing.Size(55, 20)
        Me.val_cjc.TabIndex = 115
        '
        'etichetta_cjc
        '
        Me.etichetta_cjc.AutoSize = True
        Me.etichetta_cjc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etichetta_cjc.Location = New System.Drawing.Point(55, 417)
        Me.etichetta_cjc.Name = "etichetta_cjc"
        Me.etichetta_cjc.Size = New System.Drawing.Size(89, 13)
        Me.etichetta_cjc.TabIndex = 114
        Me.etichetta_cjc.Text = "CJC - Measure"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(182, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 113
        Me.Label2.Text = "Measures"
        '
        'Misura_3
        '
        Me.Misura_3.Location = New System.Drawing.Point(184, 173)
        Me.Misura_3.Name = "Misura_3"
        Me.Misura_3.Size = New System.Drawing.Size(57, 20)
        Me.Misura_3.TabIndex = 108
        '
        'Misura_2
        '
        Me.Misura_2.Location = New System.Drawing.Point(184, 133)
        Me.Misura_2.Name = "Misura_2"
        Me.Misura_2.Size = New System.Drawing.Size(57, 20)
        Me.Misura_2.TabIndex = 107
        '
        'Misura_1
        '
        Me.Misura_1.Location = New System.Drawing.Point(184, 95)
        Me.Misura_1.Name = "Misura_1"
        Me.Misura_1.Size = New System.Drawing.Size(57, 20)
        Me.Misura_1.TabIndex = 106
        '
        'Misura_0
        '
        Me.Misura_0.Location = New System.Drawing.Point(184, 56)
        Me.Misura_0.Name = "Misura_0"
        Me.Misura_0.Size = New System.Drawing.Size(59, 20)
        Me.Misura_0.TabIndex = 105
        '
        'Label_input
        '
        Me.Label_input.AutoSize = True
        Me.Label_input.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_input.Location = New System.Drawing.Point(40, 31)
        Me.Label_input.Name = "Label_input"
        Me.Label_input.Size = New System.Drawing.Size(68, 13)
        Me.Label_input.TabIndex = 28
        Me.Label_input.Text = "Input Type"
        '
        'Cmb_inputtype3
        '
        Me.Cmb_inputtype3.FormattingEnabled = True
        Me.Cmb_inputtype3.Location = New System.Drawing.Point(43, 173)
        Me.Cmb_inputtype3.Name = "Cmb_inputtype3"
        Me.Cmb_inputtype3.Size = New System.Drawing.Size(65, 21)
        Me.Cmb_inputtype3.TabIndex = 23
        '
        'Cmb_inputtype2
        '
        Me.Cmb_inputtype2.FormattingEnabled = True
        Me.Cmb_inputtype2.Location = New System.Drawing.Point(43, 135)
        Me.Cmb_inputtype2.Name = "Cmb_inputtype2"
        Me.Cmb_inputtype2.Size = New System.Drawing.Size(65, 21)
        Me.Cmb_inputtype2.TabIndex = 22
        '
        'Cmb_inputtype1
        '
        Me.Cmb_inputtype1.FormattingEnabled = True
        Me.Cmb_inputtype1.Location = New System.Drawing.Point(43, 94)
        Me.Cmb_inputtype1.Name = "Cmb_inputtype1"
        Me.Cmb_inputtype1.Size = New System.Drawing.Size(65, 21)
        Me.Cmb_inputtype1.TabIndex = 21
        '
        'Cmb_inputtype0
        '
        Me.Cmb_inputtype0.FormattingEnabled = True
        Me.Cmb_inputtype0.Location = New System.Drawing.Point(43, 56)
        Me.Cmb_inputtype0.Name = "Cmb_inputtype0"
        Me.Cmb_inputtype0.Size = New System.Drawing.Size(65, 21)
        Me.Cmb_inputtype0.TabIndex = 20
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(373, 8)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(107, 15)
        Me.Label65.TabIndex = 209
        Me.Label65.Text = "Address to read"
        '
        'true_add
        '
        Me.true_add.Location = New System.Drawing.Point(547, 6)
        Me.true_add.Name = "true_add"
        Me.true_add.Size = New System.Drawing.Size(48, 20)
        Me.true_add.TabIndex = 208
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(967, 374)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(48, 13)
        Me.Label68.TabIndex = 210
        Me.Label68.Text = "Wdt _en"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(1024, 374)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(48, 13)
        Me.Label69.TabIndex = 211
        Me.Label69.Text = "Wdt _ev"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(1079, 374)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(44, 13)
        Me.Label70.TabIndex = 212
        Me.Label70.Text = "Pup_ev"
        '
        'WDT_EN_p
        '
        Me.WDT_EN_p.Appearance = System.Windows.Forms.Appearance.Button
        Me.WDT_EN_p.Location = New System.Drawing.Point(978, 390)
        Me.WDT_EN_p.Name = "WDT_EN_p"
        Me.WDT_EN_p.Size = New System.Drawing.Size(20, 20)
        Me.WDT_EN_p.TabIndex = 265
        Me.WDT_EN_p.TabStop = True
        Me.WDT_EN_p.UseVisualStyleBackColor = True
        '
        'WDT_EV_p
        '
        Me.WDT_EV_p.Appearance = System.Windows.Forms.Appearance.Button
        Me.WDT_EV_p.Location = New System.Drawing.Point(1039, 390)
        Me.WDT_EV_p.Name = "WDT_EV_p"
        Me.WDT_EV_p.Size = New System.Drawing.Size(20, 20)
        Me.WDT_EV_p.TabIndex = 266
        Me.WDT_EV_p.TabStop = True
        Me.WDT_EV_p.UseVisualStyleBackColor = True
        '
        'PUP_EV_p
        '
        Me.PUP_EV_p.Appearance = System.Windows.Forms.Appearance.Button
        Me.PUP_EV_p.Location = New System.Drawing.Point(1092, 390)
        Me.PUP_EV_p.Name = "PUP_EV_p"
        Me.PUP_EV_p.Size = New System.Drawing.Size(20, 20)
        Me.PUP_EV_p.TabIndex = 267
        Me.PUP_EV_p.TabStop = True
        Me.PUP_EV_p.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Warning
        Me.ToolTip1.ToolTipTitle = "Notice"
        '
        'out_alarm
        '
        Me.out_alarm.Appearance = System.Windows.Forms.Appearance.Button
        Me.out_alarm.Location = New System.Drawing.Point(979, 441)
        Me.out_alarm.Name = "out_alarm"
        Me.out_alarm.Size = New System.Drawing.Size(20, 20)
        Me.out_alarm.TabIndex = 291
        Me.out_alarm.TabStop = True
        Me.out_alarm.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(965, 425)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(64, 13)
        Me.Label15.TabIndex = 290
        Me.Label15.Text = "Out_alarm 1"
        '
        'Panel_contatori
        '
        Me.Panel_contatori.Controls.Add(Me.Label46)
        Me.Panel_contatori.Controls.Add(Me.A_res_c4)
        Me.Panel_contatori.Controls.Add(Me.A_res_c3)
        Me.Panel_contatori.Controls.Add(Me.A_res_c2)
        Me.Panel_contatori.Controls.Add(Me.A_res_c1)
        Me.Panel_contatori.Controls.Add(Me.A_res_c0)
        Me.Panel_contatori.Controls.Add(Me.Label26)
        Me.Panel_contatori.Controls.Add(Me.Label25)
        Me.Panel_contatori.Controls.Add(Me.Enc7)
        Me.Panel_contatori.Controls.Add(Me.Enc6)
        Me.Panel_contatori.Controls.Add(Me.Enc5)
        Me.Panel_contatori.Controls.Add(Me.Enc4)
        Me.Panel_contatori.Controls.Add(Me.Enc3)
        Me.Panel_contatori.Controls.Add(Me.Enc2)
        Me.Panel_contatori.Controls.Add(Me.Enc1)
        Me.Panel_contatori.Controls.Add(Me.Enc0)
        Me.Panel_contatori.Controls.Add(Me.Reset_counter)
        Me.Panel_contatori.Controls.Add(Me.counter7)
        Me.Panel_contatori.Controls.Add(Me.counter6)
        Me.Panel_contatori.Controls.Add(Me.counter5)
        Me.Panel_contatori.Controls.Add(Me.counter4)
        Me.Panel_contatori.Controls.Add(Me.counter3)
        Me.Panel_contatori.Controls.Add(Me.counter2)
        Me.Panel_contatori.Controls.Add(Me.counter1)
        Me.Panel_contatori.Controls.Add(Me.counter0)
        Me.Panel_contatori.Controls.Add(Me.Label24)
        Me.Panel_contatori.Controls.Add(Me.Label23)
        Me.Panel_contatori.Controls.Add(Me.Label22)
        Me.Panel_contatori.Controls.Add(Me.Label21)
        Me.Panel_contatori.Controls.Add(Me.Label20)
        Me.Panel_contatori.Controls.Add(Me.Label19)
        Me.Panel_contatori.Controls.Add(Me.Label18)
        Me.Panel_contatori.Controls.Add(Me.Label17)
        Me.Panel_contatori.Controls.Add(Me.Label16)
        Me.Panel_contatori.Location = New System.Drawing.Point(811, 48)
        Me.Panel_contatori.Name = "Panel_contatori"
        Me.Panel_contatori.Size = New System.Drawing.Size(150, 291)
        Me.Panel_contatori.TabIndex = 292
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(122, 23)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(25, 12)
        Me.Label46.TabIndex = 58
        Me.Label46.Text = "Res"
        '
        'A_res_c4
        '
        Me.A_res_c4.AutoSize = True
        Me.A_res_c4.Location = New System.Drawing.Point(127, 157)
        Me.A_res_c4.Name = "A_res_c4"
        Me.A_res_c4.Size = New System.Drawing.Size(15, 14)
        Me.A_res_c4.TabIndex = 57
        Me.A_res_c4.UseVisualStyleBackColor = True
        '
        'A_res_c3
        '
        Me.A_res_c3.AutoSize = True
        Me.A_res_c3.Location = New System.Drawing.Point(127, 128)
        Me.A_res_c3.Name = "A_res_c3"
        Me.A_res_c3.Size = New System.Drawing.Size(15, 14)
        Me.A_res_c3.TabIndex = 56
        Me.A_res_c3.UseVisualStyleBackColor = True
        '
        'A_res_c2
        '
        Me.A_res_c2.AutoSize = True
        Me.A_res_c2.Location = New System.Drawing.Point(127, 99)
        Me.A_res_c2.Name = "A_res_c2"
        Me.A_res_c2.Size = New System.Drawing.Size(15, 14)
        Me.A_res_c2.TabIndex = 55
        Me.A_res_c2.UseVisualStyleBackColor = True
        '
        'A_res_c1
        '
        Me.A_res_c1.AutoSize = True
        Me.A_res_c1.Location = New System.Drawing.Point(127, 70)
        Me.A_res_c1.Name = "A_res_c1"
        Me.A_res_c1.Size = New System.Drawing.Size(15, 14)
        Me.A_res_c1.TabIndex = 54
        Me.A_res_c1.UseVisualStyleBackColor = True
        '
        'A_res_c0
        '
        Me.A_res_c0.AutoSize = True
        Me.A_res_c0.Location = New System.Drawing.Point(127, 41)
        Me.A_res_c0.Name = "A_res_c0"
        Me.A_res_c0.Size = New System.Drawing.Size(15, 14)
        Me.A_res_c0.TabIndex = 53
        Me.A_res_c0.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(128, 11)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(13, 12)
        Me.Label26.TabIndex = 52
        Me.Label26.Text = "A"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(101, 11)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(18, 12)
        Me.Label25.TabIndex = 51
        Me.Label25.Text = "En"
        '
        'Enc7
        '
        Me.Enc7.AutoSize = True
        Me.Enc7.Location = New System.Drawing.Point(107, 245)
        Me.Enc7.Name = "Enc7"
        Me.Enc7.Size = New System.Drawing.Size(15, 14)
        Me.Enc7.TabIndex = 50
        Me.Enc7.UseVisualStyleBackColor = True
        '
        'Enc6
        '
        Me.Enc6.AutoSize = True
        Me.Enc6.Location = New System.Drawing.Point(107, 214)
        Me.Enc6.Name = "Enc6"
        Me.Enc6.Size = New System.Drawing.Size(15, 14)
        Me.Enc6.TabIndex = 49
        Me.Enc6.UseVisualStyleBackColor = True
        '
        'Enc5
        '
        Me.Enc5.AutoSize = True
        Me.Enc5.Location = New System.Drawing.Point(107, 187)
        Me.Enc5.Name = "Enc5"
        Me.Enc5.Size = New System.Drawing.Size(15, 14)
        Me.Enc5.TabIndex = 48
        Me.Enc5.UseVisualStyleBackColor = True
        '
        'Enc4
        '
        Me.Enc4.AutoSize = True
        Me.Enc4.Location = New System.Drawing.Point(107, 157)
        Me.Enc4.Name = "Enc4"
        Me.Enc4.Size = New System.Drawing.Size(15, 14)
        Me.Enc4.TabIndex = 47
        Me.Enc4.UseVisualStyleBackColor = True
        '
        'Enc3
        '
        Me.Enc3.AutoSize = True
        Me.Enc3.Location = New System.Drawing.Point(107, 128)
        Me.Enc3.Name = "Enc3"
        Me.Enc3.Size = New System.Drawing.Size(15, 14)
        Me.Enc3.TabIndex = 46
        Me.Enc3.UseVisualStyleBackColor = True
        '
        'Enc2
        '
        Me.Enc2.AutoSize = True
        Me.Enc2.Location = New System.Drawing.Point(107, 99)
        Me.Enc2.Name = "Enc2"
        Me.Enc2.Size = New System.Drawing.Size(15, 14)
        Me.Enc2.TabIndex = 45
        Me.Enc2.UseVisualStyleBackColor = True
        '
        'Enc1
        '
        Me.Enc1.AutoSize = True
        Me.Enc1.Location = New System.Drawing.Point(107, 70)
        Me.Enc1.Name = "Enc1"
        Me.Enc1.Size = New System.Drawing.Size(15, 14)
        Me.Enc1.TabIndex = 44
        Me.Enc1.UseVisualStyleBackColor = True
        '
        'Enc0
        '
        Me.Enc0.AutoSize = True
        Me.Enc0.Location = New System.Drawing.Point(107, 41)
        Me.Enc0.Name = "Enc0"
        Me.Enc0.Size = New System.Drawing.Size(15, 14)
        Me.Enc0.TabIndex = 43
        Me.Enc0.UseVisualStyleBackColor = True
        '
        'Reset_counter
        '
        Me.Reset_counter.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Reset_counter.Location = New System.Drawing.Point(18, 265)
        Me.Reset_counter.Name = "Reset_counter"
        Me.Reset_counter.Size = New System.Drawing.Size(123, 23)
        Me.Reset_counter.TabIndex = 42
        Me.Reset_counter.Text = "Reset all counters"
        Me.Reset_counter.UseVisualStyleBackColor = True
        '
        'counter7
        '
        Me.counter7.Location = New System.Drawing.Point(18, 241)
        Me.counter7.Name = "counter7"
        Me.counter7.Size = New System.Drawing.Size(83, 20)
        Me.counter7.TabIndex = 41
        Me.counter7.Text = "0"
        '
        'counter6
        '
        Me.counter6.Location = New System.Drawing.Point(18, 212)
        Me.counter6.Name = "counter6"
        Me.counter6.Size = New System.Drawing.Size(83, 20)
        Me.counter6.TabIndex = 40
        Me.counter6.Text = "0"
        '
        'counter5
        '
        Me.counter5.Location = New System.Drawing.Point(18, 183)
        Me.counter5.Name = "counter5"
        Me.counter5.Size = New System.Drawing.Size(83, 20)
        Me.counter5.TabIndex = 39
        Me.counter5.Text = "0"
        '
        'counter4
        '
        Me.counter4.Location = New System.Drawing.Point(18, 154)
        Me.counter4.Name = "counter4"
        Me.counter4.Size = New System.Drawing.Size(83, 20)
        Me.counter4.TabIndex = 38
        Me.counter4.Text = "0"
        '
        'counter3
        '
        Me.counter3.Location = New System.Drawing.Point(18, 125)
        Me.counter3.Name = "counter3"
        Me.counter3.Size = New System.Drawing.Size(83, 20)
        Me.counter3.TabIndex = 37
        Me.counter3.Text = "0"
        '
        'counter2
        '
        Me.counter2.Location = New System.Drawing.Point(18, 96)
        Me.counter2.Name = "counter2"
        Me.counter2.Size = New System.Drawing.Size(83, 20)
        Me.counter2.TabIndex = 36
        Me.counter2.Text = "0"
        '
        'counter1
        '
        Me.counter1.Location = New System.Drawing.Point(18, 67)
        Me.counter1.Name = "counter1"
        Me.counter1.Size = New System.Drawing.Size(83, 20)
        Me.counter1.TabIndex = 35
        Me.counter1.Text = "0"
        '
        'counter0
        '
        Me.counter0.Location = New System.Drawing.Point(18, 38)
        Me.counter0.Name = "counter0"
        Me.counter0.Size = New System.Drawing.Size(83, 20)
        Me.counter0.TabIndex = 34
        Me.counter0.Text = "0"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(3, 243)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(14, 15)
        Me.Label24.TabIndex = 33
        Me.Label24.Text = "7"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(3, 214)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(14, 15)
        Me.Label23.TabIndex = 32
        Me.Label23.Text = "6"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(3, 185)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(14, 15)
        Me.Label22.TabIndex = 31
        Me.Label22.Text = "5"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(3, 156)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(14, 15)
        Me.Label21.TabIndex = 30
        Me.Label21.Text = "4"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(3, 127)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(14, 15)
        Me.Label20.TabIndex = 29
        Me.Label20.Text = "3"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(3, 98)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(14, 15)
        Me.Label19.TabIndex = 28
        Me.Label19.Text = "2"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(3, 69)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(14, 15)
        Me.Label18.TabIndex = 27
        Me.Label18.Text = "1"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(3, 40)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(14, 15)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "0"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(3, 11)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(51, 12)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "Counters"
        '
        'Enable_tar
        '
        Me.Enable_tar.Location = New System.Drawing.Point(1062, 5)
        Me.Enable_tar.Name = "Enable_tar"
        Me.Enable_tar.Size = New System.Drawing.Size(97, 23)
        Me.Enable_tar.TabIndex = 293
        Me.Enable_tar.Text = "Taratura"
        Me.Enable_tar.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Cmb_stop_bit)
        Me.Panel1.Controls.Add(Me.Label43)
        Me.Panel1.Controls.Add(Me.Label42)
        Me.Panel1.Controls.Add(Me.Label41)
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Controls.Add(Me.Label39)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.wrt_del)
        Me.Panel1.Controls.Add(Me.wrt_wdt)
        Me.Panel1.Controls.Add(Me.wrt_name)
        Me.Panel1.Controls.Add(Me.name_dev)
        Me.Panel1.Controls.Add(Me.Label63)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.fw_ver_dev)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.delay_dev)
        Me.Panel1.Controls.Add(Me.wdt_timer_dev)
        Me.Panel1.Controls.Add(Me.Label37)
        Me.Panel1.Controls.Add(Me.wrt_add)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.addr_device)
        Me.Panel1.Controls.Add(Me.wrt_comm)
        Me.Panel1.Controls.Add(Me.Label64)
        Me.Panel1.Controls.Add(Me.stop_dev)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.modality_dev)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Parity_dev)
        Me.Panel1.Controls.Add(Me.baud_rate_dev)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Location = New System.Drawing.Point(962, 48)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(205, 312)
        Me.Panel1.TabIndex = 293
        '
        'Cmb_stop_bit
        '
        Me.Cmb_stop_bit.FormattingEnabled = True
        Me.Cmb_stop_bit.Location = New System.Drawing.Point(166, 112)
        Me.Cmb_stop_bit.Name = "Cmb_stop_bit"
        Me.Cmb_stop_bit.Size = New System.Drawing.Size(34, 21)
        Me.Cmb_stop_bit.TabIndex = 321
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(136, 115)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(29, 13)
        Me.Label43.TabIndex = 320
        Me.Label43.Text = "Stop"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Enabled = False
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 3.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label42.Location = New System.Drawing.Point(-4, 270)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(207, 6)
        Me.Label42.TabIndex = 319
        Me.Label42.Text = "____________________________________________________________________"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Enabled = False
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 3.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label41.Location = New System.Drawing.Point(-4, 233)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(207, 6)
        Me.Label41.TabIndex = 318
        Me.Label41.Text = "____________________________________________________________________"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Enabled = False
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 3.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label40.Location = New System.Drawing.Point(-4, 199)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(210, 6)
        Me.Label40.TabIndex = 317
        Me.Label40.Text = "_____________________________________________________________________"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Enabled = False
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 3.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label39.Location = New System.Drawing.Point(-4, 165)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(210, 6)
        Me.Label39.TabIndex = 316
        Me.Label39.Text = "_____________________________________________________________________"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(0, 2)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(36, 13)
        Me.Label38.TabIndex = 315
        Me.Label38.Text = "Comm"
        '
        'wrt_del
        '
        Me.wrt_del.Location = New System.Drawing.Point(124, 279)
        Me.wrt_del.Name = "wrt_del"
        Me.wrt_del.Size = New System.Drawing.Size(41, 23)
        Me.wrt_del.TabIndex = 314
        Me.wrt_del.Text = "Write"
        Me.wrt_del.UseVisualStyleBackColor = True
        '
        'wrt_wdt
        '
        Me.wrt_wdt.Location = New System.Drawing.Point(124, 244)
        Me.wrt_wdt.Name = "wrt_wdt"
        Me.wrt_wdt.Size = New System.Drawing.Size(41, 23)
        Me.wrt_wdt.TabIndex = 313
        Me.wrt_wdt.Text = "Write"
        Me.wrt_wdt.UseVisualStyleBackColor = True
        '
        'wrt_name
        '
        Me.wrt_name.Location = New System.Drawing.Point(124, 175)
        Me.wrt_name.Name = "wrt_name"
        Me.wrt_name.Size = New System.Drawing.Size(41, 23)
        Me.wrt_name.TabIndex = 312
        Me.wrt_name.Text = "Write"
        Me.wrt_name.UseVisualStyleBackColor = True
        '
        'name_dev
        '
        Me.name_dev.Location = New System.Drawing.Point(72, 176)
        Me.name_dev.Name = "name_dev"
        Me.name_dev.Size = New System.Drawing.Size(41, 20)
        Me.name_dev.TabIndex = 311
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(1, 183)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(35, 13)
        Me.Label63.TabIndex = 310
        Me.Label63.Text = "Name"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(1, 213)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 309
        Me.Label7.Text = "FW vers."
        '
        'fw_ver_dev
        '
        Me.fw_ver_dev.Location = New System.Drawing.Point(72, 210)
        Me.fw_ver_dev.Name = "fw_ver_dev"
        Me.fw_ver_dev.Size = New System.Drawing.Size(41, 20)
        Me.fw_ver_dev.TabIndex = 308
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(2, 285)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 13)
        Me.Label6.TabIndex = 307
        Me.Label6.Text = "Delay( x1 ms)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(1, 250)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 306
        Me.Label5.Text = "WDT(x0.5 s)"
        '
        'delay_dev
        '
        Me.delay_dev.Location = New System.Drawing.Point(72, 281)
        Me.delay_dev.Name = "delay_dev"
        Me.delay_dev.Size = New System.Drawing.Size(42, 20)
        Me.delay_dev.TabIndex = 305
        '
        'wdt_timer_dev
        '
        Me.wdt_timer_dev.Location = New System.Drawing.Point(72, 246)
        Me.wdt_timer_dev.Name = "wdt_timer_dev"
        Me.wdt_timer_dev.Size = New System.Drawing.Size(42, 20)
        Me.wdt_timer_dev.TabIndex = 304
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Enabled = False
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 3.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label37.Location = New System.Drawing.Point(-6, 42)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(210, 6)
        Me.Label37.TabIndex = 303
        Me.Label37.Text = "_____________________________________________________________________"
        '
        'wrt_add
        '
        Me.wrt_add.Location = New System.Drawing.Point(124, 19)
        Me.wrt_add.Name = "wrt_add"
        Me.wrt_add.Size = New System.Drawing.Size(41, 23)
        Me.wrt_add.TabIndex = 302
        Me.wrt_add.Text = "Write"
        Me.wrt_add.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(-1, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 301
        Me.Label3.Text = "Address"
        '
        'addr_device
        '
        Me.addr_device.Location = New System.Drawing.Point(72, 19)
        Me.addr_device.Name = "addr_device"
        Me.addr_device.Size = New System.Drawing.Size(42, 20)
        Me.addr_device.TabIndex = 300
        '
        'wrt_comm
        '
        Me.wrt_comm.Location = New System.Drawing.Point(124, 143)
        Me.wrt_comm.Name = "wrt_comm"
        Me.wrt_comm.Size = New System.Drawing.Size(41, 23)
        Me.wrt_comm.TabIndex = 299
        Me.wrt_comm.Text = "Write"
        Me.wrt_comm.UseVisualStyleBackColor = True
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(2, 115)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(34, 13)
        Me.Label64.TabIndex = 298
        Me.Label64.Text = "N° Bit"
        '
        'stop_dev
        '
        Me.stop_dev.FormattingEnabled = True
        Me.stop_dev.Location = New System.Drawing.Point(72, 112)
        Me.stop_dev.Name = "stop_dev"
        Me.stop_dev.Size = New System.Drawing.Size(50, 21)
        Me.stop_dev.TabIndex = 297
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(1, 148)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 13)
        Me.Label9.TabIndex = 296
        Me.Label9.Text = "Modality"
        '
        'modality_dev
        '
        Me.modality_dev.FormattingEnabled = True
        Me.modality_dev.Location = New System.Drawing.Point(72, 144)
        Me.modality_dev.Name = "modality_dev"
        Me.modality_dev.Size = New System.Drawing.Size(50, 21)
        Me.modality_dev.TabIndex = 295
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(1, 82)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 13)
        Me.Label8.TabIndex = 294
        Me.Label8.Text = "Parity"
        '
        'Parity_dev
        '
        Me.Parity_dev.FormattingEnabled = True
        Me.Parity_dev.Location = New System.Drawing.Point(72, 79)
        Me.Parity_dev.Name = "Parity_dev"
        Me.Parity_dev.Size = New System.Drawing.Size(102, 21)
        Me.Parity_dev.TabIndex = 293
        '
        'baud_rate_dev
        '
        Me.baud_rate_dev.FormattingEnabled = True
        Me.baud_rate_dev.Location = New System.Drawing.Point(72, 53)
        Me.baud_rate_dev.Name = "baud_rate_dev"
        Me.baud_rate_dev.Size = New System.Drawing.Size(61, 21)
        Me.baud_rate_dev.TabIndex = 292
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(0, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 291
        Me.Label4.Text = "Baud-rate"
        '
        'chk_device_stop_err
        '
        Me.chk_device_stop_err.AutoSize = True
        Me.chk_device_stop_err.Location = New System.Drawing.Point(968, 9)
        Me.chk_device_stop_err.Name = "chk_device_stop_err"
        Me.chk_device_stop_err.Size = New System.Drawing.Size(88, 17)
        Me.chk_device_stop_err.TabIndex = 294
        Me.chk_device_stop_err.Text = "Stop on Error"
        Me.chk_device_stop_err.UseVisualStyleBackColor = True
        '
        'Panel_frequenze
        '
        Me.Panel_frequenze.Controls.Add(Me.freq3)
        Me.Panel_frequenze.Controls.Add(Me.freq2)
        Me.Panel_frequenze.Controls.Add(Me.freq1)
        Me.Panel_frequenze.Controls.Add(Me.freq0)
        Me.Panel_frequenze.Controls.Add(Me.Label54)
        Me.Panel_frequenze.Controls.Add(Me.Label55)
        Me.Panel_frequenze.Controls.Add(Me.Label56)
        Me.Panel_frequenze.Controls.Add(Me.Label57)
        Me.Panel_frequenze.Controls.Add(Me.Label58)
        Me.Panel_frequenze.Location = New System.Drawing.Point(810, 341)
        Me.Panel_frequenze.Name = "Panel_frequenze"
        Me.Panel_frequenze.Size = New System.Drawing.Size(151, 134)
        Me.Panel_frequenze.TabIndex = 295
        '
        'freq3
        '
        Me.freq3.Location = New System.Drawing.Point(18, 107)
        Me.freq3.Name = "freq3"
        Me.freq3.Size = New System.Drawing.Size(83, 20)
        Me.freq3.TabIndex = 37
        Me.freq3.Text = "0"
        '
        'freq2
        '
        Me.freq2.Location = New System.Drawing.Point(18, 78)
        Me.freq2.Name = "freq2"
        Me.freq2.Size = New System.Drawing.Size(83, 20)
        Me.freq2.TabIndex = 36
        Me.freq2.Text = "0"
        '
        'freq1
        '
        Me.freq1.Location = New System.Drawing.Point(18, 49)
        Me.freq1.Name = "freq1"
        Me.freq1.Size = New System.Drawing.Size(83, 20)
        Me.freq1.TabIndex = 35
        Me.freq1.Text = "0"
        '
        'freq0
        '
        Me.freq0.Location = New System.Drawing.Point(18, 20)
        Me.freq0.Name = "freq0"
        Me.freq0.Size = New System.Drawing.Size(83, 20)
        Me.freq0.TabIndex = 34
        Me.freq0.Text = "0"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(3, 109)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(14, 15)
        Me.Label54.TabIndex = 29
        Me.Label54.Text = "3"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(3, 80)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(14, 15)
        Me.Label55.TabIndex = 28
        Me.Label55.Text = "2"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(3, 51)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(14, 15)
        Me.Label56.TabIndex = 27
        Me.Label56.Text = "1"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(3, 22)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(14, 15)
        Me.Label57.TabIndex = 26
        Me.Label57.Text = "0"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(15, 3)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(58, 12)
        Me.Label58.TabIndex = 25
        Me.Label58.Text = "Frequency"
        '
        'out_alarm_B
        '
        Me.out_alarm_B.Appearance = System.Windows.Forms.Appearance.Button
        Me.out_alarm_B.Location = New System.Drawing.Point(1039, 441)
        Me.out_alarm_B.Name = "out_alarm_B"
        Me.out_alarm_B.Size = New System.Drawing.Size(20, 20)
        Me.out_alarm_B.TabIndex = 297
        Me.out_alarm_B.TabStop = True
        Me.out_alarm_B.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(1024, 425)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(64, 13)
        Me.Label47.TabIndex = 296
        Me.Label47.Text = "Out_alarm 2"
        '
        'Panel_Digital_out_B
        '
        Me.Panel_Digital_out_B.Controls.Add(Me.B_dig_out15)
        Me.Panel_Digital_out_B.Controls.Add(Me.B_dig_out14)
        Me.Panel_Digital_out_B.Controls.Add(Me.B_dig_out13)
        Me.Panel_Digital_out_B.Controls.Add(Me.B_dig_out12)
        Me.Panel_Digital_out_B.Controls.Add(Me.Label48)
        Me.Panel_Digital_out_B.Controls.Add(Me.safe_value_B)
        Me.Panel_Digital_out_B.Controls.Add(Me.pup_value_B)
        Me.Panel_Digital_out_B.Controls.Add(Me.Label49)
        Me.Panel_Digital_out_B.Controls.Add(Me.B_dig_out11)
        Me.Panel_Digital_out_B.Controls.Add(Me.B_dig_out10)
        Me.Panel_Digital_out_B.Controls.Add(Me.B_dig_out9)
        Me.Panel_Digital_out_B.Controls.Add(Me.B_dig_out8)
        Me.Panel_Digital_out_B.Controls.Add(Me.Label50)
        Me.Panel_Digital_out_B.Location = New System.Drawing.Point(547, 533)
        Me.Panel_Digital_out_B.Name = "Panel_Digital_out_B"
        Me.Panel_Digital_out_B.Size = New System.Drawing.Size(589, 46)
        Me.Panel_Digital_out_B.TabIndex = 298
        '
        'B_dig_out15
        '
        Me.B_dig_out15.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_dig_out15.Location = New System.Drawing.Point(327, 11)
        Me.B_dig_out15.Name = "B_dig_out15"
        Me.B_dig_out15.Size = New System.Drawing.Size(25, 25)
        Me.B_dig_out15.TabIndex = 301
        Me.B_dig_out15.Text = "15"
        Me.B_dig_out15.UseVisualStyleBackColor = True
        '
        'B_dig_out14
        '
        Me.B_dig_out14.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_dig_out14.Location = New System.Drawing.Point(297, 11)
        Me.B_dig_out14.Name = "B_dig_out14"
        Me.B_dig_out14.Size = New System.Drawing.Size(25, 25)
        Me.B_dig_out14.TabIndex = 300
        Me.B_dig_out14.Text = "14"
        Me.B_dig_out14.UseVisualStyleBackColor = True
        '
        'B_dig_out13
        '
        Me.B_dig_out13.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_dig_out13.Location = New System.Drawing.Point(265, 11)
        Me.B_dig_out13.Name = "B_dig_out13"
        Me.B_dig_out13.Size = New System.Drawing.Size(25, 25)
        Me.B_dig_out13.TabIndex = 299
        Me.B_dig_out13.Text = "13"
        Me.B_dig_out13.UseVisualStyleBackColor = True
        '
        'B_dig_out12
        '
        Me.B_dig_out12.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_dig_out12.Location = New System.Drawing.Point(234, 11)
        Me.B_dig_out12.Name = "B_dig_out12"
        Me.B_dig_out12.Size = New System.Drawing.Size(25, 25)
        Me.B_dig_out12.TabIndex = 298
        Me.B_dig_out12.Text = "12"
        Me.B_dig_out12.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(475, 3)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(48, 13)
        Me.Label48.TabIndex = 295
        Me.Label48.Text = "Safe_B"
        '
        'safe_value_B
        '
        Me.safe_value_B.Location = New System.Drawing.Point(475, 18)
        Me.safe_value_B.Name = "safe_value_B"
        Me.safe_value_B.Size = New System.Drawing.Size(59, 20)
        Me.safe_value_B.TabIndex = 294
        '
        'pup_value_B
        '
        Me.pup_value_B.Location = New System.Drawing.Point(363, 18)
        Me.pup_value_B.Name = "pup_value_B"
        Me.pup_value_B.Size = New System.Drawing.Size(59, 20)
        Me.pup_value_B.TabIndex = 293
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(360, 3)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(77, 13)
        Me.Label49.TabIndex = 292
        Me.Label49.Text = "Power-Up_B"
        '
        'B_dig_out11
        '
        Me.B_dig_out11.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_dig_out11.Location = New System.Drawing.Point(201, 11)
        Me.B_dig_out11.Name = "B_dig_out11"
        Me.B_dig_out11.Size = New System.Drawing.Size(25, 25)
        Me.B_dig_out11.TabIndex = 47
        Me.B_dig_out11.Text = "11"
        Me.B_dig_out11.UseVisualStyleBackColor = True
        '
        'B_dig_out10
        '
        Me.B_dig_out10.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_dig_out10.Location = New System.Drawing.Point(170, 11)
        Me.B_dig_out10.Name = "B_dig_out10"
        Me.B_dig_out10.Size = New System.Drawing.Size(25, 25)
        Me.B_dig_out10.TabIndex = 46
        Me.B_dig_out10.Text = "10"
        Me.B_dig_out10.UseVisualStyleBackColor = True
        '
        'B_dig_out9
        '
        Me.B_dig_out9.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_dig_out9.Location = New System.Drawing.Point(139, 11)
        Me.B_dig_out9.Name = "B_dig_out9"
        Me.B_dig_out9.Size = New System.Drawing.Size(25, 25)
        Me.B_dig_out9.TabIndex = 45
        Me.B_dig_out9.Text = "9"
        Me.B_dig_out9.UseVisualStyleBackColor = True
        '
        'B_dig_out8
        '
        Me.B_dig_out8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_dig_out8.Location = New System.Drawing.Point(108, 11)
        Me.B_dig_out8.Name = "B_dig_out8"
        Me.B_dig_out8.Size = New System.Drawing.Size(25, 25)
        Me.B_dig_out8.TabIndex = 44
        Me.B_dig_out8.Text = "8"
        Me.B_dig_out8.UseVisualStyleBackColor = True
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(1, 17)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(89, 13)
        Me.Label50.TabIndex = 40
        Me.Label50.Text = "Digital outputs"
        '
        'Device
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1171, 606)
        Me.Controls.Add(Me.Panel_Digital_out_B)
        Me.Controls.Add(Me.out_alarm_B)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.Panel_frequenze)
        Me.Controls.Add(Me.chk_device_stop_err)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Enable_tar)
        Me.Controls.Add(Me.Panel_contatori)
        Me.Controls.Add(Me.out_alarm)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.PUP_EV_p)
        Me.Controls.Add(Me.WDT_EV_p)
        Me.Controls.Add(Me.WDT_EN_p)
        Me.Controls.Add(Me.Label70)
        Me.Controls.Add(Me.Label69)
        Me.Controls.Add(Me.Label68)
        Me.Controls.Add(Me.Label65)
        Me.Controls.Add(Me.true_add)
        Me.Controls.Add(Me.Panel_AI)
        Me.Controls.Add(Me.Panel_Digital_out)
        Me.Controls.Add(Me.Panel_Dig_input)
        Me.Controls.Add(Me.Label_principale)
        Me.Controls.Add(Me.Button_continuos)
        Me.Controls.Add(Me.button_single_poll)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Device"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Device"
        Me.Panel_Dig_input.ResumeLayout(False)
        Me.Panel_Dig_input.PerformLayout()
        Me.sinc_8_15.ResumeLayout(False)
        Me.Panel_Digital_inRL8_15.ResumeLayout(False)
        Me.Panel_Digital_inFL8_15.ResumeLayout(False)
        Me.Panel_Digital_in8_15.ResumeLayout(False)
        Me.Panel_Digital_out.ResumeLayout(False)
        Me.Panel_Digital_out.PerformLayout()
        Me.Panel_dig_out_4_7.ResumeLayout(False)
        Me.Panel_AI.ResumeLayout(False)
        Me.Panel_AI.PerformLayout()
        Me.Panel_pup_safe_3011.ResumeLayout(False)
        Me.Panel_pup_safe_3011.PerformLayout()
        Me.panel_canali.ResumeLayout(False)
        Me.panel_canali.PerformLayout()
        Me.Panel_AI4_7.ResumeLayout(False)
        Me.Panel_AI4_7.PerformLayout()
        Me.Panel_contatori.ResumeLayout(False)
        Me.Panel_contatori.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel_frequenze.ResumeLayout(False)
        Me.Panel_frequenze.PerformLayout()
        Me.Panel_Digital_out_B.ResumeLayout(False)
        Me.Panel_Digital_out_B.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
