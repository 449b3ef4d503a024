Namespace Modbus
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class terminale_comunicazione
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(terminale_comunicazione))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.addr = New System.Windows.Forms.TextBox
        Me.st_l = New System.Windows.Forms.TextBox
        Me.st_h = New System.Windows.Forms.TextBox
        Me.nreg_l = New System.Windows.Forms.TextBox
        Me.n_reg_h = New System.Windows.Forms.TextBox
        Me.crc1_value = New System.Windows.Forms.TextBox
        Me.crc2_value = New System.Windows.Forms.TextBox
        Me.send_term = New System.Windows.Forms.Button
        Me.Panel_multi = New System.Windows.Forms.Panel
        Me.Label46 = New System.Windows.Forms.Label
        Me.bite31 = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.bite30 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.bite29 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.bite28 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.bite27 = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.bite26 = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.bite25 = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.bite24 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.bite23 = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.bite22 = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.bite21 = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.bite20 = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.bite19 = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.bite18 = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.bite17 = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.bite16 = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.bite15 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.bite14 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.bite13 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.bite12 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.bite11 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.bite10 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.bite9 = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.bite8 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.bite7 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.bite6 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.bite5 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.bite4 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.bite3 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.bite2 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.bite1 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.bite0 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cnt = New System.Windows.Forms.TextBox
        Me.start_comm = New System.Windows.Forms.Button
        Me.lrc_value = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Sel_funz_combo = New System.Windows.Forms.ComboBox
        Me.start_r = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.numero_r = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.chk_tercom_stop_err = New System.Windows.Forms.CheckBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.B_coil_off = New System.Windows.Forms.Button
        Me.B_coil_on = New System.Windows.Forms.Button
        Me.Label47 = New System.Windows.Forms.Label
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.CheckBox16 = New System.Windows.Forms.CheckBox
        Me.CheckBox15 = New System.Windows.Forms.CheckBox
        Me.CheckBox14 = New System.Windows.Forms.CheckBox
        Me.CheckBox13 = New System.Windows.Forms.CheckBox
        Me.CheckBox12 = New System.Windows.Forms.CheckBox
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.CheckBox10 = New System.Windows.Forms.CheckBox
        Me.CheckBox9 = New System.Windows.Forms.CheckBox
        Me.CheckBox8 = New System.Windows.Forms.CheckBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.numero_c = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.numero_r_w23 = New System.Windows.Forms.TextBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.start_r_w23 = New System.Windows.Forms.TextBox
        Me.Panel_multi.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(98, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Address"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(96, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Function"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(530, 142)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "St_l"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(527, 114)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "St_h"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(530, 197)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "N_l"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(528, 170)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "N_h"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(521, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "CRC1"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(521, 54)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "CRC2"
        '
        'addr
        '
        Me.addr.Location = New System.Drawing.Point(149, 20)
        Me.addr.Name = "addr"
        Me.addr.Size = New System.Drawing.Size(65, 20)
        Me.addr.TabIndex = 9
        Me.addr.Text = "0"
        '
        'st_l
        '
        Me.st_l.Location = New System.Drawing.Point(566, 139)
        Me.st_l.Name = "st_l"
        Me.st_l.Size = New System.Drawing.Size(65, 20)
        Me.st_l.TabIndex = 11
        Me.st_l.Text = "0"
        '
        'st_h
        '
        Me.st_h.Location = New System.Drawing.Point(566, 111)
        Me.st_h.Name = "st_h"
        Me.st_h.Size = New System.Drawing.Size(65, 20)
        Me.st_h.TabIndex = 12
        Me.st_h.Text = "0"
        '
        'nreg_l
        '
        Me.nreg_l.Location = New System.Drawing.Point(566, 190)
        Me.nreg_l.Name = "nreg_l"
        Me.nreg_l.Size = New System.Drawing.Size(65, 20)
        Me.nreg_l.TabIndex = 13
        Me.nreg_l.Text = "0"
        '
        'n_reg_h
        '
        Me.n_reg_h.Location = New System.Drawing.Point(566, 163)
        Me.n_reg_h.Name = "n_reg_h"
        Me.n_reg_h.Size = New System.Drawing.Size(65, 20)
        Me.n_reg_h.TabIndex = 14
        Me.n_reg_h.Text = "0"
        '
        'crc1_value
        '
        Me.crc1_value.Enabled = False
        Me.crc1_value.Location = New System.Drawing.Point(566, 20)
        Me.crc1_value.Name = "crc1_value"
        Me.crc1_value.Size = New System.Drawing.Size(55, 20)
        Me.crc1_value.TabIndex = 16
        '
        'crc2_value
        '
        Me.crc2_value.Enabled = False
        Me.crc2_value.Location = New System.Drawing.Point(566, 47)
        Me.crc2_value.Name = "crc2_value"
        Me.crc2_value.Size = New System.Drawing.Size(55, 20)
        Me.crc2_value.TabIndex = 17
        '
        'send_term
        '
        Me.send_term.Location = New System.Drawing.Point(670, 23)
        Me.send_term.Name = "send_term"
        Me.send_term.Size = New System.Drawing.Size(114, 23)
        Me.send_term.TabIndex = 19
        Me.send_term.Text = "Send"
        Me.send_term.UseVisualStyleBackColor = True
        '
        'Panel_multi
        '
        Me.Panel_multi.Controls.Add(Me.Label46)
        Me.Panel_multi.Controls.Add(Me.bite31)
        Me.Panel_multi.Controls.Add(Me.Label26)
        Me.Panel_multi.Controls.Add(Me.bite30)
        Me.Panel_multi.Controls.Add(Me.Label27)
        Me.Panel_multi.Controls.Add(Me.bite29)
        Me.Panel_multi.Controls.Add(Me.Label28)
        Me.Panel_multi.Controls.Add(Me.bite28)
        Me.Panel_multi.Controls.Add(Me.Label29)
        Me.Panel_multi.Controls.Add(Me.bite27)
        Me.Panel_multi.Controls.Add(Me.Label30)
        Me.Panel_multi.Controls.Add(Me.bite26)
        Me.Panel_multi.Controls.Add(Me.Label31)
        Me.Panel_multi.Controls.Add(Me.bite25)
        Me.Panel_multi.Controls.Add(Me.Label32)
        Me.Panel_multi.Controls.Add(Me.bite24)
        Me.Panel_multi.Controls.Add(Me.Label33)
        Me.Panel_multi.Controls.Add(Me.bite23)
        Me.Panel_multi.Controls.Add(Me.Label34)
        Me.Panel_multi.Controls.Add(Me.bite22)
        Me.Panel_multi.Controls.Add(Me.Label35)
        Me.Panel_multi.Controls.Add(Me.bite21)
        Me.Panel_multi.Controls.Add(Me.Label36)
        Me.Panel_multi.Controls.Add(Me.bite20)
        Me.Panel_multi.Controls.Add(Me.Label37)
        Me.Panel_multi.Controls.Add(Me.bite19)
        Me.Panel_multi.Controls.Add(Me.Label38)
        Me.Panel_multi.Controls.Add(Me.bite18)
        Me.Panel_multi.Controls.Add(Me.Label39)
        Me.Panel_multi.Controls.Add(Me.bite17)
        Me.Panel_multi.Controls.Add(Me.Label40)
        Me.Panel_multi.Controls.Add(Me.bite16)
        Me.Panel_multi.Controls.Add(Me.Label41)
        Me.Panel_multi.Controls.Add(Me.bite15)
        Me.Panel_multi.Controls.Add(Me.Label18)
        Me.Panel_multi.Controls.Add(Me.bite14)
        Me.Panel_multi.Controls.Add(Me.Label19)
        Me.Panel_multi.Controls.Add(Me.bite13)
        Me.Panel_multi.Controls.Add(Me.Label20)
        Me.Panel_multi.Controls.Add(Me.bite12)
        Me.Panel_multi.Controls.Add(Me.Label21)
        Me.Panel_multi.Controls.Add(Me.bite11)
        Me.Panel_multi.Controls.Add(Me.Label22)
        Me.Panel_multi.Controls.Add(Me.bite10)
        Me.Panel_multi.Controls.Add(Me.Label23)
        Me.Panel_multi.Controls.Add(Me.bite9)
        Me.Panel_multi.Controls.Add(Me.Label24)
        Me.Panel_multi.Controls.Add(Me.bite8)
        Me.Panel_multi.Controls.Add(Me.Label25)
        Me.Panel_multi.Controls.Add(Me.bite7)
        Me.Panel_multi.Controls.Add(Me.Label16)
        Me.Panel_multi.Controls.Add(Me.bite6)
        Me.Panel_multi.Controls.Add(Me.Label17)
        Me.Panel_multi.Controls.Add(Me.bite5)
        Me.Panel_multi.Controls.Add(Me.Label14)
        Me.Panel_multi.Controls.Add(Me.bite4)
        Me.Panel_multi.Controls.Add(Me.Label15)
        Me.Panel_multi.Controls.Add(Me.bite3)
        Me.Panel_multi.Controls.Add(Me.Label12)
        Me.Panel_multi.Controls.Add(Me.bite2)
        Me.Panel_multi.Controls.Add(Me.Label13)
        Me.Panel_multi.Controls.Add(Me.bite1)
        Me.Panel_multi.Controls.Add(Me.Label11)
        Me.Panel_multi.Controls.Add(Me.bite0)
        Me.Panel_multi.Controls.Add(Me.Label10)
        Me.Panel_multi.Controls.Add(Me.Label7)
        Me.Panel_multi.Controls.Add(Me.cnt)
        Me.Panel_multi.Location = New System.Drawing.Point(79, 326)
        Me.Panel_multi.Name = "Panel_multi"
        Me.Panel_multi.Size = New System.Drawing.Size(747, 251)
        Me.Panel_multi.TabIndex = 20
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(182, 11)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(44, 13)
        Me.Label46.TabIndex = 82
        Me.Label46.Text = "Counter"
        '
        'bite31
        '
        Me.bite31.Location = New System.Drawing.Point(571, 220)
        Me.bite31.Name = "bite31"
        Me.bite31.Size = New System.Drawing.Size(64, 20)
        Me.bite31.TabIndex = 81
        Me.bite31.Text = "0"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(507, 223)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(55, 13)
        Me.Label26.TabIndex = 80
        Me.Label26.Text = "Byte31 (L)"
        '
        'bite30
        '
        Me.bite30.Location = New System.Drawing.Point(418, 220)
        Me.bite30.Name = "bite30"
        Me.bite30.Size = New System.Drawing.Size(64, 20)
        Me.bite30.TabIndex = 79
        Me.bite30.Text = "0"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(356, 223)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(57, 13)
        Me.Label27.TabIndex = 78
        Me.Label27.Text = "Byte30 (H)"
        '
        'bite29
        '
        Me.bite29.Location = New System.Drawing.Point(571, 194)
        Me.bite29.Name = "bite29"
        Me.bite29.Size = New System.Drawing.Size(64, 20)
        Me.bite29.TabIndex = 77
        Me.bite29.Text = "0"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(507, 197)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(55, 13)
        Me.Label28.TabIndex = 76
        Me.Label28.Text = "Byte29 (L)"
        '
        'bite28
        '
        Me.bite28.Location = New System.Drawing.Point(418, 194)
        Me.bite28.Name = "bite28"
        Me.bite28.Size = New System.Drawing.Size(64, 20)
        Me.bite28.TabIndex = 75
        Me.bite28.Text = "0"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(356, 197)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(57, 13)
        Me.Label29.TabIndex = 74
        Me.Label29.Text = "Byte28 (H)"
        '
        'bite27
        '
        Me.bite27.Location = New System.Drawing.Point(571, 168)
        Me.bite27.Name = "bite27"
        Me.bite27.Size = New System.Drawing.Size(64, 20)
        Me.bite27.TabIndex = 73
        Me.bite27.Text = "0"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(507, 171)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(55, 13)
        Me.Label30.TabIndex = 72
        Me.Label30.Text = "Byte27 (L)"
        '
        'bite26
        '
        Me.bite26.Location = New System.Drawing.Point(418, 168)
        Me.bite26.Name = "bite26"
        Me.bite26.Size = New System.Drawing.Size(64, 20)
        Me.bite26.TabIndex = 71
        Me.bite26.Text = "0"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(356, 171)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(57, 13)
        Me.Label31.TabIndex = 70
        Me.Label31.Text = "Byte26 (H)"
        '
        'bite25
        '
        Me.bite25.Location = New System.Drawing.Point(571, 142)
        Me.bite25.Name = "bite25"
        Me.bite25.Size = New System.Drawing.Size(64, 20)
        Me.bite25.TabIndex = 69
        Me.bite25.Text = "0"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(507, 145)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(55, 13)
        Me.Label32.TabIndex = 68
        Me.Label32.Text = "Byte25 (L)"
        '
        'bite24
        '
        Me.bite24.Location = New System.Drawing.Point(418, 142)
        Me.bite24.Name = "bite24"
        Me.bite24.Size = New System.Drawing.Size(64, 20)
        Me.bite24.TabIndex = 67
        Me.bite24.Text = "0"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(356, 145)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(57, 13)
        Me.Label33.TabIndex = 66
        Me.Label33.Text = "Byte24 (H)"
        '
        'bite23
        '
        Me.bite23.Location = New System.Drawing.Point(571, 116)
        Me.bite23.Name = "bite23"
        Me.bite23.Size = New System.Drawing.Size(64, 20)
        Me.bite23.TabIndex = 65
        Me.bite23.Text = "0"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(507, 119)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(55, 13)
        Me.Label34.TabIndex = 64
        Me.Label34.Text = "Byte23 (L)"
        '
        'bite22
        '
        Me.bite22.Location = New System.Drawing.Point(418, 116)
        Me.bite22.Name = "bite22"
        Me.bite22.Size = New System.Drawing.Size(64, 20)
        Me.bite22.TabIndex = 63
        Me.bite22.Text = "0"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(356, 119)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(57, 13)
        Me.Label35.TabIndex = 62
        Me.Label35.Text = "Byte22 (H)"
        '
        'bite21
        '
        Me.bite21.Location = New System.Drawing.Point(571, 90)
        Me.bite21.Name = "bite21"
        Me.bite21.Size = New System.Drawing.Size(64, 20)
        Me.bite21.TabIndex = 61
        Me.bite21.Text = "0"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(507, 93)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(55, 13)
        Me.Label36.TabIndex = 60
        Me.Label36.Text = "Byte21 (L)"
        '
        'bite20
        '
        Me.bite20.Location = New System.Drawing.Point(418, 90)
        Me.bite20.Name = "bite20"
        Me.bite20.Size = New System.Drawing.Size(64, 20)
        Me.bite20.TabIndex = 59
        Me.bite20.Text = "0"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(356, 93)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(57, 13)
        Me.Label37.TabIndex = 58
        Me.Label37.Text = "Byte20 (H)"
        '
        'bite19
        '
        Me.bite19.Location = New System.Drawing.Point(571, 64)
        Me.bite19.Name = "bite19"
        Me.bite19.Size = New System.Drawing.Size(64, 20)
        Me.bite19.TabIndex = 57
        Me.bite19.Text = "0"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(507, 67)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(55, 13)
        Me.Label38.TabIndex = 56
        Me.Label38.Text = "Byte19 (L)"
        '
        'bite18
        '
        Me.bite18.Location = New System.Drawing.Point(418, 64)
        Me.bite18.Name = "bite18"
        Me.bite18.Size = New System.Drawing.Size(64, 20)
        Me.bite18.TabIndex = 55
        Me.bite18.Text = "0"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(356, 67)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(57, 13)
        Me.Label39.TabIndex = 54
        Me.Label39.Text = "Byte18 (H)"
        '
        'bite17
        '
        Me.bite17.Location = New System.Drawing.Point(571, 38)
        Me.bite17.Name = "bite17"
        Me.bite17.Size = New System.Drawing.Size(64, 20)
        Me.bite17.TabIndex = 53
        Me.bite17.Text = "0"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(507, 41)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(55, 13)
        Me.Label40.TabIndex = 52
        Me.Label40.Text = "Byte17 (L)"
        '
        'bite16
        '
        Me.bite16.Location = New System.Drawing.Point(419, 38)
        Me.bite16.Name = "bite16"
        Me.bite16.Size = New System.Drawing.Size(64, 20)
        Me.bite16.TabIndex = 51
        Me.bite16.Text = "0"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(356, 41)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(57, 13)
        Me.Label41.TabIndex = 50
        Me.Label41.Text = "Byte16 (H)"
        '
        'bite15
        '
        Me.bite15.Location = New System.Drawing.Point(245, 220)
        Me.bite15.Name = "bite15"
        Me.bite15.Size = New System.Drawing.Size(64, 20)
        Me.bite15.TabIndex = 49
        Me.bite15.Text = "0"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(183, 223)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(55, 13)
        Me.Label18.TabIndex = 48
        Me.Label18.Text = "Byte15 (L)"
        '
        'bite14
        '
        Me.bite14.Location = New System.Drawing.Point(97, 220)
        Me.bite14.Name = "bite14"
        Me.bite14.Size = New System.Drawing.Size(64, 20)
        Me.bite14.TabIndex = 47
        Me.bite14.Text = "0"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(25, 223)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(57, 13)
        Me.Label19.TabIndex = 46
        Me.Label19.Text = "Byte14 (H)"
        '
        'bite13
        '
        Me.bite13.Location = New System.Drawing.Point(245, 194)
        Me.bite13.Name = "bite13"
        Me.bite13.Size = New System.Drawing.Size(64, 20)
        Me.bite13.TabIndex = 45
        Me.bite13.Text = "0"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(183, 197)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(55, 13)
        Me.Label20.TabIndex = 44
        Me.Label20.Text = "Byte13 (L)"
        '
        'bite12
        '
        Me.bite12.Location = New System.Drawing.Point(97, 194)
        Me.bite12.Name = "bite12"
        Me.bite12.Size = New System.Drawing.Size(64, 20)
        Me.bite12.TabIndex = 43
        Me.bite12.Text = "0"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(25, 197)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(57, 13)
        Me.Label21.TabIndex = 42
        Me.Label21.Text = "Byte12 (H)"
        '
        'bite11
        '
        Me.bite11.Location = New System.Drawing.Point(245, 168)
        Me.bite11.Name = "bite11"
        Me.bite11.Size = New System.Drawing.Size(64, 20)
        Me.bite11.TabIndex = 41
        Me.bite11.Text = "0"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(183, 171)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(55, 13)
        Me.Label22.TabIndex = 40
        Me.Label22.Text = "Byte11 (L)"
        '
        'bite10
        '
        Me.bite10.Location = New System.Drawing.Point(97, 168)
        Me.bite10.Name = "bite10"
        Me.bite10.Size = New System.Drawing.Size(64, 20)
        Me.bite10.TabIndex = 39
        Me.bite10.Text = "0"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(25, 171)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(57, 13)
        Me.Label23.TabIndex = 38
        Me.Label23.Text = "Byte10 (H)"
        '
        'bite9
        '
        Me.bite9.Location = New System.Drawing.Point(245, 142)
        Me.bite9.Name = "bite9"
        Me.bite9.Size = New System.Drawing.Size(64, 20)
        Me.bite9.TabIndex = 37
        Me.bite9.Text = "0"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(186, 145)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(49, 13)
        Me.Label24.TabIndex = 36
        Me.Label24.Text = "Byte9 (L)"
        '
        'bite8
        '
        Me.bite8.Location = New System.Drawing.Point(97, 142)
        Me.bite8.Name = "bite8"
        Me.bite8.Size = New System.Drawing.Size(64, 20)
        Me.bite8.TabIndex = 35
        Me.bite8.Text = "0"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(26, 145)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(54, 13)
        Me.Label25.TabIndex = 34
        Me.Label25.Text = "Byte8  (H)"
        '
        'bite7
        '
        Me.bite7.Location = New System.Drawing.Point(245, 116)
        Me.bite7.Name = "bite7"
        Me.bite7.Size = New System.Drawing.Size(64, 20)
        Me.bite7.TabIndex = 33
        Me.bite7.Text = "0"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(186, 119)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(49, 13)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "Byte7 (L)"
        '
        'bite6
        '
        Me.bite6.Location = New System.Drawing.Point(97, 116)
        Me.bite6.Name = "bite6"
        Me.bite6.Size = New System.Drawing.Size(64, 20)
        Me.bite6.TabIndex = 31
        Me.bite6.Text = "0"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(28, 119)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(51, 13)
        Me.Label17.TabIndex = 30
        Me.Label17.Text = "Byte6 (H)"
        '
        'bite5
        '
        Me.bite5.Location = New System.Drawing.Point(245, 90)
        Me.bite5.Name = "bite5"
        Me.bite5.Size = New System.Drawing.Size(64, 20)
        Me.bite5.TabIndex = 29
        Me.bite5.Text = "0"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(186, 93)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(49, 13)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Byte5 (L)"
        '
        'bite4
        '
        Me.bite4.Location = New System.Drawing.Point(97, 90)
        Me.bite4.Name = "bite4"
        Me.bite4.Size = New System.Drawing.Size(64, 20)
        Me.bite4.TabIndex = 27
        Me.bite4.Text = "0"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(28, 93)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(51, 13)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "Byte4 (H)"
        '
        'bite3
        '
        Me.bite3.Location = New System.Drawing.Point(246, 64)
        Me.bite3.Name = "bite3"
        Me.bite3.Size = New System.Drawing.Size(64, 20)
        Me.bite3.TabIndex = 25
        Me.bite3.Text = "0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(186, 67)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(49, 13)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Byte3 (L)"
        '
        'bite2
        '
        Me.bite2.Location = New System.Drawing.Point(97, 64)
        Me.bite2.Name = "bite2"
        Me.bite2.Size = New System.Drawing.Size(64, 20)
        Me.bite2.TabIndex = 23
        Me.bite2.Text = "0"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(28, 67)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(51, 13)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "Byte2 (H)"
        '
        'bite1
        '
        Me.bite1.Location = New System.Drawing.Point(245, 38)
        Me.bite1.Name = "bite1"
        Me.bite1.Size = New System.Drawing.Size(64, 20)
        Me.bite1.TabIndex = 21
        Me.bite1.Text = "0"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(186, 41)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(49, 13)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Byte1 (L)"
        '
        'bite0
        '
        Me.bite0.Location = New System.Drawing.Point(97, 38)
        Me.bite0.Name = "bite0"
        Me.bite0.Size = New System.Drawing.Size(64, 20)
        Me.bite0.TabIndex = 19
        Me.bite0.Text = "0"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(28, 41)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Byte0 (H)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Counter"
        '
        'cnt
        '
        Me.cnt.Location = New System.Drawing.Point(97, 8)
        Me.cnt.Name = "cnt"
        Me.cnt.Size = New System.Drawing.Size(64, 20)
        Me.cnt.TabIndex = 16
        Me.cnt.Text = "0"
        '
        'start_comm
        '
        Me.start_comm.Location = New System.Drawing.Point(670, 54)
        Me.start_comm.Name = "start_comm"
        Me.start_comm.Size = New System.Drawing.Size(114, 23)
        Me.start_comm.TabIndex = 22
        Me.start_comm.Text = "Start"
        Me.start_comm.UseVisualStyleBackColor = True
        '
        'lrc_value
        '
        Me.lrc_value.Enabled = False
        Me.lrc_value.Location = New System.Drawing.Point(566, 79)
        Me.lrc_value.Name = "lrc_value"
        Me.lrc_value.Size = New System.Drawing.Size(55, 20)
        Me.lrc_value.TabIndex = 24
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(521, 82)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(28, 13)
        Me.Label42.TabIndex = 23
        Me.Label42.Text = "LRC"
        '
        'Sel_funz_combo
        '
        Me.Sel_funz_combo.FormattingEnabled = True
        Me.Sel_funz_combo.Location = New System.Drawing.Point(150, 48)
        Me.Sel_funz_combo.Name = "Sel_funz_combo"
        Me.Sel_funz_combo.Size = New System.Drawing.Size(176, 21)
        Me.Sel_funz_combo.TabIndex = 25
        '
        'start_r
        '
        Me.start_r.Location = New System.Drawing.Point(158, 115)
        Me.start_r.Name = "start_r"
        Me.start_r.Size = New System.Drawing.Size(65, 20)
        Me.start_r.TabIndex = 26
        Me.start_r.Text = "0"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(76, 118)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(68, 13)
        Me.Label43.TabIndex = 27
        Me.Label43.Text = "Start reg/coil"
        '
        'numero_r
        '
        Me.numero_r.Location = New System.Drawing.Point(306, 115)
        Me.numero_r.Name = "numero_r"
        Me.numero_r.Size = New System.Drawing.Size(65, 20)
        Me.numero_r.TabIndex = 28
        Me.numero_r.Text = "0"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(147, 86)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(26, 13)
        Me.Label45.TabIndex = 30
        Me.Label45.Text = "Add"
        Me.Label45.Visible = False
        '
        'chk_tercom_stop_err
        '
        Me.chk_tercom_stop_err.AutoSize = True
        Me.chk_tercom_stop_err.Location = New System.Drawing.Point(799, 59)
        Me.chk_tercom_stop_err.Name = "chk_tercom_stop_err"
        Me.chk_tercom_stop_err.Size = New System.Drawing.Size(88, 17)
        Me.chk_tercom_stop_err.TabIndex = 54
        Me.chk_tercom_stop_err.Text = "Stop on Error"
        Me.chk_tercom_stop_err.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.0566!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.9434!))
        Me.TableLayoutPanel1.Controls.Add(Me.B_coil_off, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.B_coil_on, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(150, 184)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(90, 29)
        Me.TableLayoutPanel1.TabIndex = 55
        '
        'B_coil_off
        '
        Me.B_coil_off.Location = New System.Drawing.Point(47, 4)
        Me.B_coil_off.Name = "B_coil_off"
        Me.B_coil_off.Size = New System.Drawing.Size(39, 21)
        Me.B_coil_off.TabIndex = 1
        Me.B_coil_off.Text = "OFF"
        Me.B_coil_off.UseVisualStyleBackColor = True
        '
        'B_coil_on
        '
        Me.B_coil_on.Location = New System.Drawing.Point(4, 4)
        Me.B_coil_on.Name = "B_coil_on"
        Me.B_coil_on.Size = New System.Drawing.Size(36, 21)
        Me.B_coil_on.TabIndex = 0
        Me.B_coil_on.Text = "ON"
        Me.B_coil_on.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(87, 190)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(55, 13)
        Me.Label47.TabIndex = 56
        Me.Label47.Text = "Coil Cond."
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel2.ColumnCount = 16
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label64, 15, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label63, 14, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label62, 13, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label61, 12, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label60, 11, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label59, 10, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label58, 9, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label57, 8, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label56, 7, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label55, 6, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label54, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label53, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label52, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label51, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label50, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBox16, 15, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBox15, 14, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBox14, 13, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBox13, 12, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBox12, 11, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBox11, 10, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBox10, 9, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBox9, 8, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBox8, 7, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBox7, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBox6, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBox5, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBox4, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBox3, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBox2, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBox1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label49, 0, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(150, 258)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(498, 44)
        Me.TableLayoutPanel2.TabIndex = 57
        '
        'Label64
        '
        Me.Label64.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(474, 26)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(17, 12)
        Me.Label64.TabIndex = 31
        Me.Label64.Text = "15"
        '
        'Label63
        '
        Me.Label63.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(441, 26)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(17, 12)
        Me.Label63.TabIndex = 30
        Me.Label63.Text = "14"
        '
        'Label62
        '
        Me.Label62.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(410, 26)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(17, 12)
        Me.Label62.TabIndex = 29
        Me.Label62.Text = "13"
        '
        'Label61
        '
        Me.Label61.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(379, 26)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(17, 12)
        Me.Label61.TabIndex = 28
        Me.Label61.Text = "12"
        '
        'Label60
        '
        Me.Label60.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(348, 26)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(17, 12)
        Me.Label60.TabIndex = 27
        Me.Label60.Text = "11"
        '
        'Label59
        '
        Me.Label59.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(317, 26)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(17, 12)
        Me.Label59.TabIndex = 26
        Me.Label59.Text = "10"
        '
        'Label58
        '
        Me.Label58.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(289, 26)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(11, 12)
        Me.Label58.TabIndex = 25
        Me.Label58.Text = "9"
        '
        'Label57
        '
        Me.Label57.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(258, 26)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(11, 12)
        Me.Label57.TabIndex = 24
        Me.Label57.Text = "8"
        '
        'Label56
        '
        Me.Label56.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(227, 26)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(11, 12)
        Me.Label56.TabIndex = 23
        Me.Label56.Text = "7"
        '
        'Label55
        '
        Me.Label55.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(196, 26)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(11, 12)
        Me.Label55.TabIndex = 22
        Me.Label55.Text = "6"
        '
        'Label54
        '
        Me.Label54.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(165, 26)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(11, 12)
        Me.Label54.TabIndex = 21
        Me.Label54.Text = "5"
        '
        'Label53
        '
        Me.Label53.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(134, 26)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(11, 12)
        Me.Label53.TabIndex = 20
        Me.Label53.Text = "4"
        '
        'Label52
        '
        Me.Label52.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(103, 26)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(11, 12)
        Me.Label52.TabIndex = 19
        Me.Label52.Text = "3"
        '
        'Label51
        '
        Me.Label51.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(72, 26)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(11, 12)
        Me.Label51.TabIndex = 18
        Me.Label51.Text = "2"
        '
        'Label50
        '
        Me.Label50.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(41, 26)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(11, 12)
        Me.Label50.TabIndex = 17
        Me.Label50.Text = "1"
        '
        'CheckBox16
        '
        Me.CheckBox16.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.Location = New System.Drawing.Point(475, 4)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox16.TabIndex = 15
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'CheckBox15
        '
        Me.CheckBox15.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.Location = New System.Drawing.Point(442, 4)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox15.TabIndex = 14
        Me.CheckBox15.UseVisualStyleBackColor = True
        '
        'CheckBox14
        '
        Me.CheckBox14.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Location = New System.Drawing.Point(411, 4)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox14.TabIndex = 13
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'CheckBox13
        '
        Me.CheckBox13.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Location = New System.Drawing.Point(380, 4)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox13.TabIndex = 12
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        Me.CheckBox12.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Location = New System.Drawing.Point(349, 4)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox12.TabIndex = 11
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        Me.CheckBox11.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Location = New System.Drawing.Point(318, 4)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox11.TabIndex = 10
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Location = New System.Drawing.Point(287, 4)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox10.TabIndex = 9
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Location = New System.Drawing.Point(256, 4)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox9.TabIndex = 8
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(225, 4)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox8.TabIndex = 7
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(194, 4)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox7.TabIndex = 6
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(163, 4)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox6.TabIndex = 5
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(132, 4)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox5.TabIndex = 4
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(101, 4)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox4.TabIndex = 3
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(70, 4)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox3.TabIndex = 2
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(39, 4)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox2.TabIndex = 1
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(8, 4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(10, 26)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(11, 12)
        Me.Label49.TabIndex = 16
        Me.Label49.Text = "0"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(58, 258)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(55, 13)
        Me.Label48.TabIndex = 58
        Me.Label48.Text = "Coil Cond."
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(87, 226)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(36, 13)
        Me.Label65.TabIndex = 60
        Me.Label65.Text = "N°Coil"
        '
        'numero_c
        '
        Me.numero_c.Location = New System.Drawing.Point(150, 223)
        Me.numero_c.Name = "numero_c"
        Me.numero_c.Size = New System.Drawing.Size(65, 20)
        Me.numero_c.TabIndex = 59
        Me.numero_c.Text = "0"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(232, 118)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(36, 13)
        Me.Label44.TabIndex = 61
        Me.Label44.Text = "N°Coil"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(232, 145)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(39, 13)
        Me.Label66.TabIndex = 65
        Me.Label66.Text = "N°Reg"
        '
        'numero_r_w23
        '
        Me.numero_r_w23.Location = New System.Drawing.Point(306, 142)
        Me.numero_r_w23.Name = "numero_r_w23"
        Me.numero_r_w23.Size = New System.Drawing.Size(65, 20)
        Me.numero_r_w23.TabIndex = 64
        Me.numero_r_w23.Text = "0"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(76, 145)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(68, 13)
        Me.Label67.TabIndex = 63
        Me.Label67.Text = "Start reg/coil"
        '
        'start_r_w23
        '
        Me.start_r_w23.Location = New System.Drawing.Point(158, 142)
        Me.start_r_w23.Name = "start_r_w23"
        Me.start_r_w23.Size = New System.Drawing.Size(65, 20)
        Me.start_r_w23.TabIndex = 62
        Me.start_r_w23.Text = "0"
        '
        'terminale_comunicazione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.ClientSize = New System.Drawing.Size(912, 585)
        Me.Controls.Add(Me.Label66)
        Me.Controls.Add(Me.numero_r_w23)
        Me.Controls.Add(Me.Label67)
        Me.Controls.Add(Me.start_r_w23)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.Label65)
        Me.Controls.Add(Me.numero_c)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.chk_tercom_stop_err)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.numero_r)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.start_r)
        Me.Controls.Add(Me.Sel_funz_combo)
        Me.Controls.Add(Me.lrc_value)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.start_comm)
        Me.Controls.Add(Me.Panel_multi)
        Me.Controls.Add(Me.send_term)
        Me.Controls.Add(Me.crc2_value)
        Me.Controls.Add(Me.crc1_value)
        Me.Controls.Add(Me.n_reg_h)
        Me.Controls.Add(Me.nreg_l)
        Me.Controls.Add(Me.st_h)
        Me.Controls.Add(Me.st_l)
        Me.Controls.Add(Me.addr)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "terminale_comunicazione"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modbus Terminal"
        Me.Panel_multi.ResumeLayout(False)
        Me.Panel_multi.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents addr As System.Windows.Forms.TextBox
    Friend WithEvents st_l As System.Windows.Forms.TextBox
    Friend WithEvents st_h As System.Windows.Forms.TextBox
    Friend WithEvents nreg_l As System.Windows.Forms.TextBox
    Friend WithEvents n_reg_h As System.Windows.Forms.TextBox
    Friend WithEvents crc1_value As System.Windows.Forms.TextBox
    Friend WithEvents crc2_value As System.Windows.Forms.TextBox
    Friend WithEvents send_term As System.Windows.Forms.Button
    Friend WithEvents Panel_multi As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cnt As System.Windows.Forms.TextBox
    Friend WithEvents bite1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents bite0 As System.Windows.Forms.TextBox
    Friend WithEvents bite15 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents bite14 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents bite13 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents bite12 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents bite11 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents bite10 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents bite9 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents bite8 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents bite7 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents bite6 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents bite5 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents bite4 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents bite3 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents bite2 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents bite31 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents bite30 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents bite29 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents bite28 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents bite27 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents bite26 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents bite25 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents bite24 As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents bite23 As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents bite22 As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents bite21 As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents bite20 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents bite19 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents bite18 As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents bite17 As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents bite16 As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents start_comm As System.Windows.Forms.Button
    Friend WithEvents lrc_value As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Sel_funz_combo As System.Windows.Forms.ComboBox
    Friend WithEvents start_r As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents numero_r As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents chk_tercom_stop_err As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents B_coil_off As System.Windows.Forms.Button
    Friend WithEvents B_coil_on As System.Windows.Forms.Button
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents numero_c As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents numero_r_w23 As System.Windows.Forms.TextBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents start_r_w23 As System.Windows.Forms.TextBox
End Class
End Namespace
