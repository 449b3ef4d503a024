Namespace Modbus
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_rampa_calys1200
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Combo_sens = New System.Windows.Forms.ComboBox()
        Me.Txt_inizio = New System.Windows.Forms.TextBox()
        Me.txt_fine = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Txt_durata = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Seriale_calibratore1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Chk_positiva = New System.Windows.Forms.CheckBox()
        Me.Chk_negativa = New System.Windows.Forms.CheckBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Btcontrollo_misura = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Cb_canale = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Txt_misura = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.numero_cicli = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_toll = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Chk_random = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Txt_ripetizione = New System.Windows.Forms.TextBox()
        Me.txt_ciclifatti = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ritardo_misura = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Txt_val_generato = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txt_n_misure = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Combo_sens
        '
        Me.Combo_sens.FormattingEnabled = True
        Me.Combo_sens.Location = New System.Drawing.Point(12, 25)
        Me.Combo_sens.Name = "Combo_sens"
        Me.Combo_sens.Size = New System.Drawing.Size(95, 21)
        Me.Combo_sens.TabIndex = 0
        '
        'Txt_inizio
        '
        Me.Txt_inizio.Location = New System.Drawing.Point(736, 25)
        Me.Txt_inizio.Name = "Txt_inizio"
        Me.Txt_inizio.Size = New System.Drawing.Size(72, 20)
        Me.Txt_inizio.TabIndex = 1
        Me.Txt_inizio.Text = "0"
        '
        'txt_fine
        '
        Me.txt_fine.Location = New System.Drawing.Point(736, 64)
        Me.txt_fine.Name = "txt_fine"
        Me.txt_fine.Size = New System.Drawing.Size(72, 20)
        Me.txt_fine.TabIndex = 2
        Me.txt_fine.Text = "10,00"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(666, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Valore Inizio"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(666, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Valore Fine"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(678, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Durata(s)"
        '
        'Txt_durata
        '
        Me.Txt_durata.Location = New System.Drawing.Point(736, 103)
        Me.Txt_durata.Name = "Txt_durata"
        Me.Txt_durata.Size = New System.Drawing.Size(72, 20)
        Me.Txt_durata.TabIndex = 7
        Me.Txt_durata.Text = "1000"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 213)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(136, 23)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Genera rampa singola"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(9, 271)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "Interrompi"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Seriale_calibratore1
        '
        '
        'Chk_positiva
        '
        Me.Chk_positiva.AutoSize = True
        Me.Chk_positiva.Checked = True
        Me.Chk_positiva.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk_positiva.Location = New System.Drawing.Point(553, 27)
        Me.Chk_positiva.Name = "Chk_positiva"
        Me.Chk_positiva.Size = New System.Drawing.Size(99, 17)
        Me.Chk_positiva.TabIndex = 11
        Me.Chk_positiva.Text = "Rampa positiva"
        Me.Chk_positiva.UseVisualStyleBackColor = True
        '
        'Chk_negativa
        '
        Me.Chk_negativa.AutoSize = True
        Me.Chk_negativa.Location = New System.Drawing.Point(553, 50)
        Me.Chk_negativa.Name = "Chk_negativa"
        Me.Chk_negativa.Size = New System.Drawing.Size(104, 17)
        Me.Chk_negativa.TabIndex = 12
        Me.Chk_negativa.Text = "Rampa negativa"
        Me.Chk_negativa.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(90, 271)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 13
        Me.Button3.Text = "Continua"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Btcontrollo_misura
        '
        Me.Btcontrollo_misura.Location = New System.Drawing.Point(12, 153)
        Me.Btcontrollo_misura.Name = "Btcontrollo_misura"
        Me.Btcontrollo_misura.Size = New System.Drawing.Size(182, 23)
        Me.Btcontrollo_misura.TabIndex = 14
        Me.Btcontrollo_misura.Text = "Controllo misura rampa singola"
        Me.Btcontrollo_misura.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(234, 172)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Canale"
        '
        'Cb_canale
        '
        Me.Cb_canale.FormattingEnabled = True
        Me.Cb_canale.Location = New System.Drawing.Point(276, 168)
        Me.Cb_canale.Name = "Cb_canale"
        Me.Cb_canale.Size = New System.Drawing.Size(37, 21)
        Me.Cb_canale.TabIndex = 18
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(514, 174)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Misura disp."
        '
        'Txt_misura
        '
        Me.Txt_misura.Location = New System.Drawing.Point(583, 174)
        Me.Txt_misura.Multiline = True
        Me.Txt_misura.Name = "Txt_misura"
        Me.Txt_misura.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Txt_misura.Size = New System.Drawing.Size(91, 387)
        Me.Txt_misura.TabIndex = 20
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(12, 184)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(182, 23)
        Me.Button4.TabIndex = 21
        Me.Button4.Text = "Controllo misura rampa ciclica"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(12, 242)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(136, 23)
        Me.Button5.TabIndex = 22
        Me.Button5.Text = "Genera rampa ciclica"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(680, 143)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Cicli"
        '
        'numero_cicli
        '
        Me.numero_cicli.Location = New System.Drawing.Point(736, 140)
        Me.numero_cicli.Name = "numero_cicli"
        Me.numero_cicli.Size = New System.Drawing.Size(32, 20)
        Me.numero_cicli.TabIndex = 24
        Me.numero_cicli.Text = "1"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(687, 176)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 13)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Toll"
        '
        'txt_toll
        '
        Me.txt_toll.Location = New System.Drawing.Point(717, 174)
        Me.txt_toll.Name = "txt_toll"
        Me.txt_toll.Size = New System.Drawing.Size(51, 20)
        Me.txt_toll.TabIndex = 26
        Me.txt_toll.Text = "0,2"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(12, 100)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(182, 23)
        Me.Button6.TabIndex = 27
        Me.Button6.Text = "Generatore valore Calys"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Chk_random
        '
        Me.Chk_random.AutoSize = True
        Me.Chk_random.Location = New System.Drawing.Point(213, 105)
        Me.Chk_random.Name = "Chk_random"
        Me.Chk_random.Size = New System.Drawing.Size(66, 17)
        Me.Chk_random.TabIndex = 28
        Me.Chk_random.Text = "Random"
        Me.Chk_random.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(285, 106)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 13)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "Ripetizione"
        '
        'Txt_ripetizione
        '
        Me.Txt_ripetizione.Location = New System.Drawing.Point(346, 103)
        Me.Txt_ripetizione.Name = "Txt_ripetizione"
        Me.Txt_ripetizione.Size = New System.Drawing.Size(47, 20)
        Me.Txt_ripetizione.TabIndex = 30
        Me.Txt_ripetizione.Text = "1"
        '
        'txt_ciclifatti
        '
        Me.txt_ciclifatti.Location = New System.Drawing.Point(346, 137)
        Me.txt_ciclifatti.Name = "txt_ciclifatti"
        Me.txt_ciclifatti.Size = New System.Drawing.Size(47, 20)
        Me.txt_ciclifatti.TabIndex = 32
        Me.txt_ciclifatti.Text = "0"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(285, 140)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 13)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "Cicli fatti"
        '
        'ritardo_misura
        '
        Me.ritardo_misura.Location = New System.Drawing.Point(468, 103)
        Me.ritardo_misura.Name = "ritardo_misura"
        Me.ritardo_misura.Size = New System.Drawing.Size(47, 20)
        Me.ritardo_misura.TabIndex = 34
        Me.ritardo_misura.Text = "1000"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(397, 106)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 13)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "Delay Misura"
        '
        'Txt_val_generato
        '
        Me.Txt_val_generato.Location = New System.Drawing.Point(417, 173)
        Me.Txt_val_generato.Multiline = True
        Me.Txt_val_generato.Name = "Txt_val_generato"
        Me.Txt_val_generato.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Txt_val_generato.Size = New System.Drawing.Size(91, 388)
        Me.Txt_val_generato.TabIndex = 36
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(336, 173)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(82, 13)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "Valore generato"
        '
        'txt_n_misure
        '
        Me.txt_n_misure.Location = New System.Drawing.Point(577, 103)
        Me.txt_n_misure.Name = "txt_n_misure"
        Me.txt_n_misure.Size = New System.Drawing.Size(47, 20)
        Me.txt_n_misure.TabIndex = 38
        Me.txt_n_misure.Text = "10"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(521, 106)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 13)
        Me.Label12.TabIndex = 37
        Me.Label12.Text = "N°Misure"
        '
        'Form_rampa_calys1200
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1015, 573)
        Me.Controls.Add(Me.txt_n_misure)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Txt_val_generato)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.ritardo_misura)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txt_ciclifatti)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Txt_ripetizione)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Chk_random)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.txt_toll)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.numero_cicli)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Txt_misura)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Cb_canale)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Btcontrollo_misura)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Chk_negativa)
        Me.Controls.Add(Me.Chk_positiva)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Txt_durata)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_fine)
        Me.Controls.Add(Me.Txt_inizio)
        Me.Controls.Add(Me.Combo_sens)
        Me.Name = "Form_rampa_calys1200"
        Me.Text = "Generatore Rampa Calys 1200"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Combo_sens As System.Windows.Forms.ComboBox
    Friend WithEvents Txt_inizio As System.Windows.Forms.TextBox
    Friend WithEvents txt_fine As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Txt_durata As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Seriale_calibratore1 As System.IO.Ports.SerialPort
    Friend WithEvents Chk_positiva As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_negativa As System.Windows.Forms.CheckBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Btcontrollo_misura As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Cb_canale As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Txt_misura As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents numero_cicli As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_toll As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Chk_random As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Txt_ripetizione As System.Windows.Forms.TextBox
    Friend WithEvents txt_ciclifatti As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ritardo_misura As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Txt_val_generato As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txt_n_misure As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
End Namespace
