Namespace Modbus
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Taratura
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared without an initializer, so it stays Nothing until something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a new control to the
    ''' field moves those handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents ch_hi0 As System.Windows.Forms.RadioButton
    Friend WithEvents ch_int0 As System.Windows.Forms.RadioButton
    Friend WithEvents ch_lo0 As System.Windows.Forms.RadioButton
    Friend WithEvents b_riprendi As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    ''' <summary>
    ''' A CheckBox enforces no exclusivity, so both of these can be checked at once unless handler
    ''' code prevents it.
    ''' </summary>
    Friend WithEvents scelta_calys1200 As System.Windows.Forms.CheckBox
    Friend WithEvents scelta_mcal200 As System.Windows.Forms.CheckBox
    Friend WithEvents Label_umis As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    ''' <summary>
    ''' The control accepts any text, including empty or non-numeric input, so code that uses these
    ''' values as numbers must parse them itself.
    ''' </summary>
    Friend WithEvents Txt_lim_err As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Txt_tempo As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Txt_perc_consumo As System.Windows.Forms.TextBox
    Friend WithEvents Copia_valori_taratura As System.Windows.Forms.Button
    Friend WithEvents chk_prog_fin As System.Windows.Forms.CheckBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents pres_cal_rhi1000 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents pres_cal_rhi2000 As System.Windows.Forms.TextBox
    Friend WithEvents pres_cal_rlow100 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents pres_cal_rlow500 As System.Windows.Forms.TextBox
    Friend WithEvents chk_misure As System.Windows.Forms.CheckBox
    Friend WithEvents Test_out_init As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_copia_taratura As System.Windows.Forms.CheckBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents selezione_cliente As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents set_stringa_prog As System.Windows.Forms.Button
    Friend WithEvents set_nome_pezzo_3000 As System.Windows.Forms.Button
    Friend WithEvents Chk_tar_vers_sing_ch As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_tar_vers_prog As System.Windows.Forms.CheckBox
    Friend WithEvents set_rampa As System.Windows.Forms.Button
    Friend WithEvents Txt_val_aux3 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_val_aux2 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_val_aux1 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_val_aux0 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal held between Minimum and Maximum, and setting it outside
    ''' that range throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents offset_UpDownhi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents offset_UpDownlow As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' SelectedItem is Nothing until an entry is chosen, so reads must allow for no selection.
    ''' </summary>
    Friend WithEvents cmb_com_mcal As System.Windows.Forms.ComboBox
    Friend WithEvents cmb_com_calys As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' These are plain public fields rather than properties, so any code holding the form can
    ''' change them without raising events. They start at False, 0 or Nothing.
    ''' </summary>
    Public tara_man As Boolean
    Public tara_auto As Boolean
    Public stato_alim As Boolean
    ''' <summary>
    ''' A Single keeps only about seven significant digits, so copying the Double below into it can
    ''' lose precision.
    ''' </summary>
    Public misura_multimetro As Single
    Public avvia_mult As Boolean
    ''' <summary>
    ''' A UShort holds 0 to 65535. With default overflow checking, assigning 65536 throws
    ''' OverflowException instead of wrapping.
    ''' </summary>
    Public crc_cal As UShort
    Public valore_tamb As Single
    ''' <summary>
    ''' In a declaration with one shared As clause, every name gets that type, so all four of these
    ''' are Byte, limited to 0 to 255.
    ''' </summary>
    Public data1, data2, data3, data4 As Byte
    ''' <summary>
    ''' All four are Integer for the same reason.
    ''' </summary>
    Public controllo1, controllo2, controllo3, controllo4 As Integer
    Public id_name As Byte
    Public comando_cal As Byte
    Public valore_multimetro As Double
    Public valore_lettura_alim As Integer
    Public tipo_in_cal As Byte
    Public valore_in_cal As Double
    Public esito_giunto As Boolean
    Public riprendi As Boolean
    Public taratura_corretta As Boolean
    Public fine_taratura As Boolean
    Public uso_microcal200 As Boolean
    ''' <summary>
    ''' Unlike the numeric fields, this String starts as Nothing, not as an empty string.
    ''' </summary>
    Public misura_calys As String
    Public differenza_mis As Integer
    Public init_3000 As Boolean
    Public copia_valori As Boolean
    ''' <summary>
    ''' These three flags are separate fields, so any combination of them can be True at the same
    ''' time.
    ''' </summary>
    Public valori_taratura_copiati_low As Boolean
    Public valori_taratura_copiati_int As Boolean
    Public valori_taratura_copiati_hi As Boolean
End Class
End Namespace
