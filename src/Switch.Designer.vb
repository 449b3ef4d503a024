Namespace Modbus
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class switch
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
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(switch))
        Me.switch1 = New System.Windows.Forms.TableLayoutPanel()
        Me.B8L = New System.Windows.Forms.Button()
        Me.B7L = New System.Windows.Forms.Button()
        Me.B6L = New System.Windows.Forms.Button()
        Me.B5L = New System.Windows.Forms.Button()
        Me.B4L = New System.Windows.Forms.Button()
        Me.B3L = New System.Windows.Forms.Button()
        Me.B2L = New System.Windows.Forms.Button()
        Me.B1L = New System.Windows.Forms.Button()
        Me.B8H = New System.Windows.Forms.Button()
        Me.B7H = New System.Windows.Forms.Button()
        Me.B6H = New System.Windows.Forms.Button()
        Me.B5H = New System.Windows.Forms.Button()
        Me.B4H = New System.Windows.Forms.Button()
        Me.B3H = New System.Windows.Forms.Button()
        Me.B2H = New System.Windows.Forms.Button()
        Me.B1H = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.B1_8L = New System.Windows.Forms.Button()
        Me.B1_7L = New System.Windows.Forms.Button()
        Me.B1_6L = New System.Windows.Forms.Button()
        Me.B1_5L = New System.Windows.Forms.Button()
        Me.B1_4L = New System.Windows.Forms.Button()
        Me.B1_3L = New System.Windows.Forms.Button()
        Me.B1_2L = New System.Windows.Forms.Button()
        Me.B1_1L = New System.Windows.Forms.Button()
        Me.B1_8H = New System.Windows.Forms.Button()
        Me.B1_7H = New System.Windows.Forms.Button()
        Me.B1_6H = New System.Windows.Forms.Button()
        Me.B1_5H = New System.Windows.Forms.Button()
        Me.B1_4H = New System.Windows.Forms.Button()
        Me.B1_2H = New System.Windows.Forms.Button()
        Me.B1_1H = New System.Windows.Forms.Button()
        Me.B1_3H = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ind_switch = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Set_dip = New System.Windows.Forms.Button()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.switch_baud = New System.Windows.Forms.ComboBox()
        Me.switch_par = New System.Windows.Forms.ComboBox()
        Me.switch_mode = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.switch1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'switch1
        '
        Me.switch1.BackColor = System.Drawing.Color.Black
        Me.switch1.ColumnCount = 8
        Me.switch1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.switch1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.switch1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.switch1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.switch1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.switch1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.switch1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.switch1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.switch1.Controls.Add(Me.B8L, 7, 1)
        Me.switch1.Controls.Add(Me.B7L, 6, 1)
        Me.switch1.Controls.Add(Me.B6L, 5, 1)
        Me.switch1.Controls.Add(Me.B5L, 4, 1)
        Me.switch1.Controls.Add(Me.B4L, 3, 1)
        Me.switch1.Controls.Add(Me.B3L, 2, 1)
        Me.switch1.Controls.Add(Me.B2L, 1, 1)
        Me.switch1.Controls.Add(Me.B1L, 0, 1)
        Me.switch1.Controls.Add(Me.B8H, 7, 0)
        Me.switch1.Controls.Add(Me.B7H, 6, 0)
        Me.switch1.Controls.Add(Me.B6H, 5, 0)
        Me.switch1.Controls.Add(Me.B5H, 4, 0)
        Me.switch1.Controls.Add(Me.B4H, 3, 0)
        Me.switch1.Controls.Add(Me.B3H, 2, 0)
        Me.switch1.Controls.Add(Me.B2H, 1, 0)
        Me.switch1.Controls.Add(Me.B1H, 0, 0)
        Me.switch1.Location = New System.Drawing.Point(486, 43)
        Me.switch1.Name = "switch1"
        Me.switch1.RowCount = 2
        Me.switch1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.switch1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.switch1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.switch1.Size = New System.Drawing.Size(197, 50)
        Me.switch1.TabIndex = 0
        '
        'B8L
        '
        Me.B8L.BackColor = System.Drawing.Color.White
        Me.B8L.Location = New System.Drawing.Point(171, 28)
        Me.B8L.Name = "B8L"
        Me.B8L.Size = New System.Drawing.Size(16, 17)
        Me.B8L.TabIndex = 24
        Me.B8L.TabStop = False
        Me.B8L.UseVisualStyleBackColor = False
        '
        'B7L
        '
        Me.B7L.BackColor = System.Drawing.Color.White
        Me.B7L.Location = New System.Drawing.Point(147, 28)
        Me.B7L.Name = "B7L"
        Me.B7L.Size = New System.Drawing.Size(16, 17)
        Me.B7L.TabIndex = 23
        Me.B7L.TabStop = False
        Me.B7L.UseVisualStyleBackColor = False
        '
        'B6L
        '
        Me.B6L.BackColor = System.Drawing.Color.White
        Me.B6L.Location = New System.Drawing.Point(123, 28)
        Me.B6L.Name = "B6L"
        Me.B6L.Size = New System.Drawing.Size(16, 17)
        Me.B6L.TabIndex = 22
        Me.B6L.TabStop = False
        Me.B6L.UseVisualStyleBackColor = False
        '
        'B5L
        '
        Me.B5L.BackColor = System.Drawing.Color.White
        Me.B5L.Location = New System.Drawing.Point(99, 28)
        Me.B5L.Name = "B5L"
        Me.B5L.Size = New System.Drawing.Size(16, 17)
        Me.B5L.TabIndex = 21
        Me.B5L.TabStop = False
        Me.B5L.UseVisualStyleBackColor = False
        '
        'B4L
        '
        Me.B4L.BackColor = System.Drawing.Color.White
        Me.B4L.Location = New System.Drawing.Point(75, 28)
        Me.B4L.Name = "B4L"
        Me.B4L.Size = New System.Drawing.Size(16, 17)
        Me.B4L.TabIndex = 20
        Me.B4L.TabStop = False
        Me.B4L.UseVisualStyleBackColor = False
        '
        'B3L
        '
        Me.B3L.BackColor = System.Drawing.Color.White
        Me.B3L.Location = New System.Drawing.Point(51, 28)
        Me.B3L.Name = "B3L"
        Me.B3L.Size = New System.Drawing.Size(16, 17)
        Me.B3L.TabIndex = 19
        Me.B3L.TabStop = False
        Me.B3L.UseVisualStyleBackColor = False
        '
        'B2L
        '
        Me.B2L.BackColor = System.Drawing.Color.White
        Me.B2L.Location = New System.Drawing.Point(27, 28)
        Me.B2L.Name = "B2L"
        Me.B2L.Size = New System.Drawing.Size(16, 17)
        Me.B2L.TabIndex = 18
        Me.B2L.TabStop = False
        Me.B2L.UseVisualStyleBackColor = False
        '
        'B1L
        '
        Me.B1L.BackColor = System.Drawing.Color.White
        Me.B1L.CausesValidation = False
        Me.B1L.Location = New System.Drawing.Point(3, 28)
        Me.B1L.Name = "B1L"
        Me.B1L.Size = New System.Drawing.Size(16, 17)
        Me.B1L.TabIndex = 17
        Me.B1L.TabStop = False
        Me.B1L.UseVisualStyleBackColor = False
        '
        'B8H
        '
        Me.B8H.BackColor = System.Drawing.Color.White
        Me.B8H.Location = New System.Drawing.Point(171, 3)
        Me.B8H.Name = "B8H"
        Me.B8H.Size = New System.Drawing.Size(16, 17)
        Me.B8H.TabIndex = 16
        Me.B8H.TabStop = False
        Me.B8H.UseVisualStyleBackColor = False
        '
        'B7H
        '
        Me.B7H.BackColor = System.Drawing.Color.White
        Me.B7H.Location = New System.Drawing.Point(147, 3)
        Me.B7H.Name = "B7H"
        Me.B7H.Size = New System.Drawing.Size(16, 17)
        Me.B7H.TabIndex = 15
        Me.B7H.TabStop = False
        Me.B7H.UseVisualStyleBackColor = False
        '
        'B6H
        '
        Me.B6H.BackColor = System.Drawing.Color.White
        Me.B6H.Location = New System.Drawing.Point(123, 3)
        Me.B6H.Name = "B6H"
        Me.B6H.Size = New System.Drawing.Size(16, 17)
        Me.B6H.TabIndex = 14
        Me.B6H.TabStop = False
        Me.B6H.UseVisualStyleBackColor = False
        '
        'B5H
        '
        Me.B5H.BackColor = System.Drawing.Color.White
        Me.B5H.Location = New System.Drawing.Point(99, 3)
        Me.B5H.Name = "B5H"
        Me.B5H.Size = New System.Drawing.Size(16, 17)
        Me.B5H.TabIndex = 13
        Me.B5H.TabStop = False
        Me.B5H.UseVisualStyleBackColor = False
        '
        'B4H
        '
        Me.B4H.BackColor = System.Drawing.Color.White
        Me.B4H.Location = New System.Drawing.Point(75, 3)
        Me.B4H.Name = "B4H"
        Me.B4H.Size = New System.Drawing.Size(16, 17)
        Me.B4H.TabIndex = 12
        Me.B4H.TabStop = False
        Me.B4H.UseMnemonic = False
        Me.B4H.UseVisualStyleBackColor = False
        '
        'B3H
        '
        Me.B3H.BackColor = System.Drawing.Color.White
        Me.B3H.Location = New System.Drawing.Point(51, 3)
        Me.B3H.Name = "B3H"
        Me.B3H.Size = New System.Drawing.Size(16, 17)
        Me.B3H.TabIndex = 11
        Me.B3H.TabStop = False
        Me.B3H.UseMnemonic = False
        Me.B3H.UseVisualStyleBackColor = False
        '
        'B2H
        '
        Me.B2H.BackColor = System.Drawing.Color.White
        Me.B2H.Location = New System.Drawing.Point(27, 3)
        Me.B2H.Name = "B2H"
        Me.B2H.Size = New System.Drawing.Size(16, 17)
        Me.B2H.TabIndex = 10
        Me.B2H.TabStop = False
        Me.B2H.UseMnemonic = False
        Me.B2H.UseVisualStyleBackColor = False
        '
        'B1H
        '
        Me.B1H.BackColor = System.Drawing.Color.White
        Me.B1H.CausesValidation = False
        Me.B1H.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.B1H.Location = New System.Drawing.Point(3, 3)
        Me.B1H.Name = "B1H"
        Me.B1H.Size = New System.Drawing.Size(16, 17)
        Me.B1H.TabIndex = 9
        Me.B1H.TabStop = False
        Me.B1H.UseMnemonic = False
        Me.B1H.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(492, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(516, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(540, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "3"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(564, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "4"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(588, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(13, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "5"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(612, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "6"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(636, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "7"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(660, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(13, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "8"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(446, 61)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 15)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "SW1"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(689, 43)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(27, 15)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "ON"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Black
        Me.TableLayoutPanel1.ColumnCount = 8
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel1.Controls.Add(Me.B1_8L, 7, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.B1_7L, 6, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.B1_6L, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.B1_5L, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.B1_4L, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.B1_3L, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.B1_2L, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.B1_1L, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.B1_8H, 7, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.B1_7H, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.B1_6H, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.B1_5H, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.B1_4H, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.B1_2H, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.B1_1H, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.B1_3H, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(486, 150)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(197, 50)
        Me.TableLayoutPanel1.TabIndex = 11
        '
        'B1_8L
        '
        Me.B1_8L.BackColor = System.Drawing.Color.White
        Me.B1_8L.Location = New System.Drawing.Point(171, 28)
        Me.B1_8L.Name = "B1_8L"
        Me.B1_8L.Size = New System.Drawing.Size(16, 17)
        Me.B1_8L.TabIndex = 24
        Me.B1_8L.TabStop = False
        Me.B1_8L.UseVisualStyleBackColor = False
        '
        'B1_7L
        '
        Me.B1_7L.BackColor = System.Drawing.Color.White
        Me.B1_7L.Location = New System.Drawing.Point(147, 28)
        Me.B1_7L.Name = "B1_7L"
        Me.B1_7L.Size = New System.Drawing.Size(16, 17)
        Me.B1_7L.TabIndex = 23
        Me.B1_7L.TabStop = False
        Me.B1_7L.UseVisualStyleBackColor = False
        '
        'B1_6L
        '
        Me.B1_6L.BackColor = System.Drawing.Color.White
        Me.B1_6L.Location = New System.Drawing.Point(123, 28)
        Me.B1_6L.Name = "B1_6L"
        Me.B1_6L.Size = New System.Drawing.Size(16, 17)
        Me.B1_6L.TabIndex = 22
        Me.B1_6L.TabStop = False
        Me.B1_6L.UseVisualStyleBackColor = False
        '
        'B1_5L
        '
        Me.B1_5L.BackColor = System.Drawing.Color.White
        Me.B1_5L.Location = New System.Drawing.Point(99, 28)
        Me.B1_5L.Name = "B1_5L"
        Me.B1_5L.Size = New System.Drawing.Size(16, 17)
        Me.B1_5L.TabIndex = 21
        Me.B1_5L.TabStop = False
        Me.B1_5L.UseVisualStyleBackColor = False
        '
        'B1_4L
        '
        Me.B1_4L.BackColor = System.Drawing.Color.White
        Me.B1_4L.Location = New System.Drawing.Point(75, 28)
        Me.B1_4L.Name = "B1_4L"
        Me.B1_4L.Size = New System.Drawing.Size(16, 17)
        Me.B1_4L.TabIndex = 20
        Me.B1_4L.TabStop = False
        Me.B1_4L.UseVisualStyleBackColor = False
        '
        'B1_3L
        '
        Me.B1_3L.BackColor = System.Drawing.Color.White
        Me.B1_3L.Location = New System.Drawing.Point(51, 28)
        Me.B1_3L.Name = "B1_3L"
        Me.B1_3L.Size = New System.Drawing.Size(16, 17)
        Me.B1_3L.TabIndex = 19
        Me.B1_3L.TabStop = False
        Me.B1_3L.UseVisualStyleBackColor = False
        '
        'B1_2L
        '
        Me.B1_2L.BackColor = System.Drawing.Color.White
        Me.B1_2L.Location = New System.Drawing.Point(27, 28)
        Me.B1_2L.Name = "B1_2L"
        Me.B1_2L.Size = New System.Drawing.Size(16, 17)
        Me.B1_2L.TabIndex = 18
        Me.B1_2L.TabStop = False
        Me.B1_2L.UseVisualStyleBackColor = False
        '
        'B1_1L
        '
        Me.B1_1L.BackColor = System.Drawing.Color.White
        Me.B1_1L.Location = New System.Drawing.Point(3, 28)
        Me.B1_1L.Name = "B1_1L"
        Me.B1_1L.Size = New System.Drawing.Size(16, 17)
        Me.B1_1L.TabIndex = 17
        Me.B1_1L.TabStop = False
        Me.B1_1L.UseVisualStyleBackColor = False
        '
        'B1_8H
        '
        Me.B1_8H.BackColor = System.Drawing.Color.White
        Me.B1_8H.Location = New System.Drawing.Point(171, 3)
        Me.B1_8H.Name = "B1_8H"
        Me.B1_8H.Size = New System.Drawing.Size(16, 17)
        Me.B1_8H.TabIndex = 16
        Me.B1_8H.TabStop = False
        Me.B1_8H.UseVisualStyleBackColor = False
        '
        'B1_7H
        '
        Me.B1_7H.BackColor = System.Drawing.Color.White
        Me.B1_7H.Location = New System.Drawing.Point(147, 3)
        Me.B1_7H.Name = "B1_7H"
        Me.B1_7H.Size = New System.Drawing.Size(16, 17)
        Me.B1_7H.TabIndex = 15
        Me.B1_7H.TabStop = False
        Me.B1_7H.UseVisualStyleBackColor = False
        '
        'B1_6H
        '
        Me.B1_6H.BackColor = System.Drawing.Color.White
        Me.B1_6H.Location = New System.Drawing.Point(123, 3)
        Me.B1_6H.Name = "B1_6H"
        Me.B1_6H.Size = New System.Drawing.Size(16, 17)
        Me.B1_6H.TabIndex = 14
        Me.B1_6H.TabStop = False
        Me.B1_6H.UseVisualStyleBackColor = False
        '
        'B1_5H
        '
        Me.B1_5H.BackColor = System.Drawing.Color.White
        Me.B1_5H.Location = New System.Drawing.Point(99, 3)
        Me.B1_5H.Name = "B1_5H"
        Me.B1_5H.Size = New System.Drawing.Size(16, 17)
        Me.B1_5H.TabIndex = 13
        Me.B1_5H.TabStop = False
        Me.B1_5H.UseVisualStyleBackColor = False
        '
        'B1_4H
        '
        Me.B1_4H.BackColor = System.Drawing.Color.White
        Me.B1_4H.Location = New System.Drawing.Point(75, 3)
        Me.B1_4H.Name = "B1_4H"
        Me.B1_4H.Size = New System.Drawing.Size(16, 17)
        Me.B1_4H.TabIndex = 12
        Me.B1_4H.TabStop = False
        Me.B1_4H.UseVisualStyleBackColor = False
        '
        'B1_2H
        '
        Me.B1_2H.BackColor = System.Drawing.Color.White
        Me.B1_2H.Location = New System.Drawing.Point(27, 3)
        Me.B1_2H.Name = "B1_2H"
        Me.B1_2H.Size = New System.Drawing.Size(16, 17)
        Me.B1_2H.TabIndex = 10
        Me.B1_2H.TabStop = False
        Me.B1_2H.UseVisualStyleBackColor = False
        '
        'B1_1H
        '
        Me.B1_1H.BackColor = System.Drawing.Color.White
        Me.B1_1H.Location = New System.Drawing.Point(3, 3)
        Me.B1_1H.Name = "B1_1H"
        Me.B1_1H.Size = New System.Drawing.Size(16, 17)
        Me.B1_1H.TabIndex = 9
        Me.B1_1H.TabStop = False
        Me.B1_1H.UseVisualStyleBackColor = False
        '
        'B1_3H
        '
        Me.B1_3H.BackColor = System.Drawing.Color.White
        Me.B1_3H.Location = New System.Drawing.Point(51, 3)
        Me.B1_3H.Name = "B1_3H"
        Me.B1_3H.Size = New System.Drawing.Size(16, 17)
        Me.B1_3H.TabIndex = 11
        Me.B1_3H.TabStop = False
        Me.B1_3H.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(689, 150)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(27, 15)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "ON"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(446, 168)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(36, 15)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "SW2"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(660, 203)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(13, 13)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "8"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(636, 203)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(13, 13)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "7"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(612, 203)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(13, 13)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "6"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(588, 203)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(13, 13)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "5"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(564, 203)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(13, 13)
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "4"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(540, 203)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(13, 13)
        Me.Label18.TabIndex = 14
        Me.Label18.Text = "3"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(516, 203)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(13, 13)
        Me.Label19.TabIndex = 13
        Me.Label19.Text = "2"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(492, 203)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(13, 13)
        Me.Label20.TabIndex = 12
        Me.Label20.Text = "1"
        '
        'ind_switch
        '
        Me.ind_switch.Location = New System.Drawing.Point(74, 39)
        Me.ind_switch.Name = "ind_switch"
        Me.ind_switch.Size = New System.Drawing.Size(48, 20)
        Me.ind_switch.TabIndex = 22
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(12, 43)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(45, 13)
        Me.Label21.TabIndex = 23
        Me.Label21.Text = "Address"
        '
        'Set_dip
        '
        Me.Set_dip.Location = New System.Drawing.Point(271, 37)
        Me.Set_dip.Name = "Set_dip"
        Me.Set_dip.Size = New System.Drawing.Size(134, 23)
        Me.Set_dip.TabIndex = 24
        Me.Set_dip.Text = "Show settings"
        Me.Set_dip.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(12, 150)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(33, 13)
        Me.Label22.TabIndex = 26
        Me.Label22.Text = "Parity"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(12, 80)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(53, 13)
        Me.Label23.TabIndex = 27
        Me.Label23.Text = "Baud-rate"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(11, 115)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(46, 13)
        Me.Label24.TabIndex = 28
        Me.Label24.Text = "Modality"
        '
        'switch_baud
        '
        Me.switch_baud.FormattingEnabled = True
        Me.switch_baud.Location = New System.Drawing.Point(74, 77)
        Me.switch_baud.Name = "switch_baud"
        Me.switch_baud.Size = New System.Drawing.Size(127, 21)
        Me.switch_baud.TabIndex = 29
        '
        'switch_par
        '
        Me.switch_par.FormattingEnabled = True
        Me.switch_par.Location = New System.Drawing.Point(74, 147)
        Me.switch_par.Name = "switch_par"
        Me.switch_par.Size = New System.Drawing.Size(127, 21)
        Me.switch_par.TabIndex = 30
        '
        'switch_mode
        '
        Me.switch_mode.FormattingEnabled = True
        Me.switch_mode.Location = New System.Drawing.Point(74, 112)
        Me.switch_mode.Name = "switch_mode"
        Me.switch_mode.Size = New System.Drawing.Size(127, 21)
        Me.switch_mode.TabIndex = 31
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(13, 9)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(163, 15)
        Me.Label25.TabIndex = 32
        Me.Label25.Text = "Select parameters to set"
        '
        'switch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(756, 261)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.switch_mode)
        Me.Controls.Add(Me.switch_par)
        Me.Controls.Add(Me.switch_baud)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Set_dip)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.ind_switch)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.switch1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "switch"
        Me.Text = "Switch"
        Me.switch1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents switch1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents B8L As System.Windows.Forms.Button
    Friend WithEvents B7L As System.Windows.Forms.Button
    Friend WithEvents B6L As System.Windows.Forms.Button
    Friend WithEvents B5L As System.Windows.Forms.Button
    Friend WithEvents B4L As System.Windows.Forms.Button
    Friend WithEvents B3L As System.Windows.Forms.Button
    Friend WithEvents B2L As System.Windows.Forms.Button
    Friend WithEvents B1L As System.Windows.Forms.Button
    Friend WithEvents B8H As System.Windows.Forms.Button
    Friend WithEvents B7H As System.Windows.Forms.Button
    Friend WithEvents B6H As System.Windows.Forms.Button
    Friend WithEvents B5H As System.Windows.Forms.Button
    Friend WithEvents B4H As System.Windows.Forms.Button
    Friend WithEvents B3H As System.Windows.Forms.Button
    Friend WithEvents B2H As System.Windows.Forms.Button
    Friend WithEvents B1H As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents B1_8L As System.Windows.Forms.Button
    Friend WithEvents B1_7L As System.Windows.Forms.Button
    Friend WithEvents B1_6L As System.Windows.Forms.Button
    Friend WithEvents B1_5L As System.Windows.Forms.Button
    Friend WithEvents B1_4L As System.Windows.Forms.Button
    Friend WithEvents B1_3L As System.Windows.Forms.Button
    Friend WithEvents B1_2L As System.Windows.Forms.Button
    Friend WithEvents B1_1L As System.Windows.Forms.Button
    Friend WithEvents B1_8H As System.Windows.Forms.Button
    Friend WithEvents B1_7H As System.Windows.Forms.Button
    Friend WithEvents B1_6H As System.Windows.Forms.Button
    Friend WithEvents B1_5H As System.Windows.Forms.Button
    Friend WithEvents B1_4H As System.Windows.Forms.Button
    Friend WithEvents B1_2H As System.Windows.Forms.Button
    Friend WithEvents B1_1H As System.Windows.Forms.Button
    Friend WithEvents B1_3H As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ind_switch As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Set_dip As System.Windows.Forms.Button
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents switch_baud As System.Windows.Forms.ComboBox
    Friend WithEvents switch_par As System.Windows.Forms.ComboBox
    Friend WithEvents switch_mode As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
End Class
End Namespace
