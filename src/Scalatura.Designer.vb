Namespace Modbus
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Scalatura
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Scalatura))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.fisico_span7 = New System.Windows.Forms.TextBox()
        Me.fisico_span6 = New System.Windows.Forms.TextBox()
        Me.fisico_span5 = New System.Windows.Forms.TextBox()
        Me.fisico_span4 = New System.Windows.Forms.TextBox()
        Me.fisico_zero7 = New System.Windows.Forms.TextBox()
        Me.fisico_zero6 = New System.Windows.Forms.TextBox()
        Me.fisico_zero5 = New System.Windows.Forms.TextBox()
        Me.fisico_zero4 = New System.Windows.Forms.TextBox()
        Me.span7 = New System.Windows.Forms.TextBox()
        Me.span6 = New System.Windows.Forms.TextBox()
        Me.span5 = New System.Windows.Forms.TextBox()
        Me.span4 = New System.Windows.Forms.TextBox()
        Me.Zero7 = New System.Windows.Forms.TextBox()
        Me.Zero6 = New System.Windows.Forms.TextBox()
        Me.Zero5 = New System.Windows.Forms.TextBox()
        Me.Zero4 = New System.Windows.Forms.TextBox()
        Me.Offset7 = New System.Windows.Forms.TextBox()
        Me.Offset6 = New System.Windows.Forms.TextBox()
        Me.Offset5 = New System.Windows.Forms.TextBox()
        Me.Offset4 = New System.Windows.Forms.TextBox()
        Me.Offset0 = New System.Windows.Forms.TextBox()
        Me.Offset1 = New System.Windows.Forms.TextBox()
        Me.Offset2 = New System.Windows.Forms.TextBox()
        Me.Offset3 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Zero3 = New System.Windows.Forms.TextBox()
        Me.Zero2 = New System.Windows.Forms.TextBox()
        Me.Zero1 = New System.Windows.Forms.TextBox()
        Me.Zero0 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.span3 = New System.Windows.Forms.TextBox()
        Me.span2 = New System.Windows.Forms.TextBox()
        Me.span1 = New System.Windows.Forms.TextBox()
        Me.span0 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.fisico_span3 = New System.Windows.Forms.TextBox()
        Me.fisico_span2 = New System.Windows.Forms.TextBox()
        Me.fisico_span1 = New System.Windows.Forms.TextBox()
        Me.fisico_span0 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.fisico_zero3 = New System.Windows.Forms.TextBox()
        Me.fisico_zero2 = New System.Windows.Forms.TextBox()
        Me.fisico_zero1 = New System.Windows.Forms.TextBox()
        Me.fisico_zero0 = New System.Windows.Forms.TextBox()
        Me.read_par = New System.Windows.Forms.Button()
        Me.same_offset = New System.Windows.Forms.Button()
        Me.same_zer = New System.Windows.Forms.Button()
        Me.same_span = New System.Windows.Forms.Button()
        Me.samezerof = New System.Windows.Forms.Button()
        Me.same_zero_span = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolTip3 = New System.Windows.Forms.ToolTip(Me.components)
        Me.wrt_scale = New System.Windows.Forms.Button()
        Me.wrt_off = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.fisico_span7)
        Me.Panel1.Controls.Add(Me.fisico_span6)
        Me.Panel1.Controls.Add(Me.fisico_span5)
        Me.Panel1.Controls.Add(Me.fisico_span4)
        Me.Panel1.Controls.Add(Me.fisico_zero7)
        Me.Panel1.Controls.Add(Me.fisico_zero6)
        Me.Panel1.Controls.Add(Me.fisico_zero5)
        Me.Panel1.Controls.Add(Me.fisico_zero4)
        Me.Panel1.Controls.Add(Me.span7)
        Me.Panel1.Controls.Add(Me.span6)
        Me.Panel1.Controls.Add(Me.span5)
        Me.Panel1.Controls.Add(Me.span4)
        Me.Panel1.Controls.Add(Me.Zero7)
        Me.Panel1.Controls.Add(Me.Zero6)
        Me.Panel1.Controls.Add(Me.Zero5)
        Me.Panel1.Controls.Add(Me.Zero4)
        Me.Panel1.Controls.Add(Me.Offset7)
        Me.Panel1.Controls.Add(Me.Offset6)
        Me.Panel1.Controls.Add(Me.Offset5)
        Me.Panel1.Controls.Add(Me.Offset4)
        Me.Panel1.Location = New System.Drawing.Point(0, 247)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(911, 155)
        Me.Panel1.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(12, 128)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(28, 13)
        Me.Label10.TabIndex = 44
        Me.Label10.Text = "CH7"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(12, 91)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(28, 13)
        Me.Label11.TabIndex = 43
        Me.Label11.Text = "CH6"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(12, 54)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(28, 13)
        Me.Label12.TabIndex = 42
        Me.Label12.Text = "CH5"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(12, 17)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(28, 13)
        Me.Label13.TabIndex = 41
        Me.Label13.Text = "CH4"
        '
        'fisico_span7
        '
        Me.fisico_span7.Location = New System.Drawing.Point(706, 125)
        Me.fisico_span7.Name = "fisico_span7"
        Me.fisico_span7.Size = New System.Drawing.Size(78, 20)
        Me.fisico_span7.TabIndex = 28
        '
        'fisico_span6
        '
        Me.fisico_span6.Location = New System.Drawing.Point(706, 88)
        Me.fisico_span6.Name = "fisico_span6"
        Me.fisico_span6.Size = New System.Drawing.Size(78, 20)
        Me.fisico_span6.TabIndex = 27
        '
        'fisico_span5
        '
        Me.fisico_span5.Location = New System.Drawing.Point(706, 51)
        Me.fisico_span5.Name = "fisico_span5"
        Me.fisico_span5.Size = New System.Drawing.Size(78, 20)
        Me.fisico_span5.TabIndex = 26
        '
        'fisico_span4
        '
        Me.fisico_span4.Location = New System.Drawing.Point(706, 14)
        Me.fisico_span4.Name = "fisico_span4"
        Me.fisico_span4.Size = New System.Drawing.Size(78, 20)
        Me.fisico_span4.TabIndex = 25
        '
        'fisico_zero7
        '
        Me.fisico_zero7.Location = New System.Drawing.Point(541, 125)
        Me.fisico_zero7.Name = "fisico_zero7"
        Me.fisico_zero7.Size = New System.Drawing.Size(78, 20)
        Me.fisico_zero7.TabIndex = 24
        '
        'fisico_zero6
        '
        Me.fisico_zero6.Location = New System.Drawing.Point(541, 88)
        Me.fisico_zero6.Name = "fisico_zero6"
        Me.fisico_zero6.Size = New System.Drawing.Size(78, 20)
        Me.fisico_zero6.TabIndex = 23
        '
        'fisico_zero5
        '
        Me.fisico_zero5.Location = New System.Drawing.Point(541, 51)
        Me.fisico_zero5.Name = "fisico_zero5"
        Me.fisico_zero5.Size = New System.Drawing.Size(78, 20)
        Me.fisico_zero5.TabIndex = 22
        '
        'fisico_zero4
        '
        Me.fisico_zero4.Location = New System.Drawing.Point(541, 14)
        Me.fisico_zero4.Name = "fisico_zero4"
        Me.fisico_zero4.Size = New System.Drawing.Size(78, 20)
        Me.fisico_zero4.TabIndex = 21
        '
        'span7
        '
        Me.span7.Location = New System.Drawing.Point(380, 125)
        Me.span7.Name = "span7"
        Me.span7.Size = New System.Drawing.Size(78, 20)
        Me.span7.TabIndex = 20
        '
        'span6
        '
        Me.span6.Location = New System.Drawing.Point(380, 88)
        Me.span6.Name = "span6"
        Me.span6.Size = New System.Drawing.Size(78, 20)
        Me.span6.TabIndex = 19
        '
        'span5
        '
        Me.span5.Location = New System.Drawing.Point(380, 51)
        Me.span5.Name = "span5"
        Me.span5.Size = New System.Drawing.Size(78, 20)
        Me.span5.TabIndex = 18
        '
        'span4
        '
        Me.span4.Location = New System.Drawing.Point(380, 14)
        Me.span4.Name = "span4"
        Me.span4.Size = New System.Drawing.Size(78, 20)
        Me.span4.TabIndex = 17
        '
        'Zero7
        '
        Me.Zero7.Location = New System.Drawing.Point(212, 125)
        Me.Zero7.Name = "Zero7"
        Me.Zero7.Size = New System.Drawing.Size(78, 20)
        Me.Zero7.TabIndex = 16
        '
        'Zero6
        '
        Me.Zero6.Location = New System.Drawing.Point(212, 88)
        Me.Zero6.Name = "Zero6"
        Me.Zero6.Size = New System.Drawing.Size(78, 20)
        Me.Zero6.TabIndex = 15
        '
        'Zero5
        '
        Me.Zero5.Location = New System.Drawing.Point(212, 51)
        Me.Zero5.Name = "Zero5"
        Me.Zero5.Size = New System.Drawing.Size(78, 20)
        Me.Zero5.TabIndex = 14
        '
        'Zero4
        '
        Me.Zero4.Location = New System.Drawing.Point(212, 14)
        Me.Zero4.Name = "Zero4"
        Me.Zero4.Size = New System.Drawing.Size(78, 20)
        Me.Zero4.TabIndex = 13
        '
        'Offset7
        '
        Me.Offset7.Location = New System.Drawing.Point(60, 125)
        Me.Offset7.Name = "Offset7"
        Me.Offset7.Size = New System.Drawing.Size(78, 20)
        Me.Offset7.TabIndex = 12
        '
        'Offset6
        '
        Me.Offset6.Location = New System.Drawing.Point(60, 88)
        Me.Offset6.Name = "Offset6"
        Me.Offset6.Size = New System.Drawing.Size(78, 20)
        Me.Offset6.TabIndex = 11
        '
        'Offset5
        '
        Me.Offset5.Location = New System.Drawing.Point(60, 51)
        Me.Offset5.Name = "Offset5"
        Me.Offset5.Size = New System.Drawing.Size(78, 20)
        Me.Offset5.TabIndex = 10
        '
        'Offset4
        '
        Me.Offset4.Location = New System.Drawing.Point(60, 14)
        Me.Offset4.Name = "Offset4"
        Me.Offset4.Size = New System.Drawing.Size(78, 20)
        Me.Offset4.TabIndex = 9
        '
        'Offset0
        '
        Me.Offset0.Location = New System.Drawing.Point(60, 110)
        Me.Offset0.Name = "Offset0"
        Me.Offset0.Size = New System.Drawing.Size(78, 20)
        Me.Offset0.TabIndex = 1
        '
        'Offset1
        '
        Me.Offset1.Location = New System.Drawing.Point(60, 147)
        Me.Offset1.Name = "Offset1"
        Me.Offset1.Size = New System.Drawing.Size(78, 20)
        Me.Offset1.TabIndex = 2
        '
        'Offset2
        '
        Me.Offset2.Location = New System.Drawing.Point(60, 184)
        Me.Offset2.Name = "Offset2"
        Me.Offset2.Size = New System.Drawing.Size(78, 20)
        Me.Offset2.TabIndex = 3
        '
        'Offset3
        '
        Me.Offset3.Location = New System.Drawing.Point(60, 221)
        Me.Offset3.Name = "Offset3"
        Me.Offset3.Size = New System.Drawing.Size(78, 20)
        Me.Offset3.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(57, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Offset"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(209, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Real Zero of Input "
        '
        'Zero3
        '
        Me.Zero3.Location = New System.Drawing.Point(212, 221)
        Me.Zero3.Name = "Zero3"
        Me.Zero3.Size = New System.Drawing.Size(78, 20)
        Me.Zero3.TabIndex = 10
        '
        'Zero2
        '
        Me.Zero2.Location = New System.Drawing.Point(212, 184)
        Me.Zero2.Name = "Zero2"
        Me.Zero2.Size = New System.Drawing.Size(78, 20)
        Me.Zero2.TabIndex = 9
        '
        'Zero1
        '
        Me.Zero1.Location = New System.Drawing.Point(212, 147)
        Me.Zero1.Name = "Zero1"
        Me.Zero1.Size = New System.Drawing.Size(78, 20)
        Me.Zero1.TabIndex = 8
        '
        'Zero0
        '
        Me.Zero0.Location = New System.Drawing.Point(212, 110)
        Me.Zero0.Name = "Zero0"
        Me.Zero0.Size = New System.Drawing.Size(78, 20)
        Me.Zero0.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(377, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Real Span of Input "
        '
        'span3
        '
        Me.span3.Location = New System.Drawing.Point(380, 221)
        Me.span3.Name = "span3"
        Me.span3.Size = New System.Drawing.Size(78, 20)
        Me.span3.TabIndex = 16
        '
        'span2
        '
        Me.span2.Location = New System.Drawing.Point(380, 184)
        Me.span2.Name = "span2"
        Me.span2.Size = New System.Drawing.Size(78, 20)
        Me.span2.TabIndex = 15
        '
        'span1
        '
        Me.span1.Location = New System.Drawing.Point(380, 147)
        Me.span1.Name = "span1"
        Me.span1.Size = New System.Drawing.Size(78, 20)
        Me.span1.TabIndex = 14
        '
        'span0
        '
        Me.span0.Location = New System.Drawing.Point(380, 110)
        Me.span0.Name = "span0"
        Me.span0.Size = New System.Drawing.Size(78, 20)
        Me.span0.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(703, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 13)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Scaled Physical Span"
        '
        'fisico_span3
        '
        Me.fisico_span3.Location = New System.Drawing.Point(706, 221)
        Me.fisico_span3.Name = "fisico_span3"
        Me.fisico_span3.Size = New System.Drawing.Size(78, 20)
        Me.fisico_span3.TabIndex = 26
        '
        'fisico_span2
        '
        Me.fisico_span2.Location = New System.Drawing.Point(706, 184)
        Me.fisico_span2.Name = "fisico_span2"
        Me.fisico_span2.Size = New System.Drawing.Size(78, 20)
        Me.fisico_span2.TabIndex = 25
        '
        'fisico_span1
        '
        Me.fisico_span1.Location = New System.Drawing.Point(706, 147)
        Me.fisico_span1.Name = "fisico_span1"
        Me.fisico_span1.Size = New System.Drawing.Size(78, 20)
        Me.fisico_span1.TabIndex = 24
        '
        'fisico_span0
        '
        Me.fisico_span0.Location = New System.Drawing.Point(706, 110)
        Me.fisico_span0.Name = "fisico_span0"
        Me.fisico_span0.Size = New System.Drawing.Size(78, 20)
        Me.fisico_span0.TabIndex = 23
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(538, 77)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 13)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Scaled Physical Zero "
        '
        'fisico_zero3
        '
        Me.fisico_zero3.Location = New System.Drawing.Point(541, 221)
        Me.fisico_zero3.Name = "fisico_zero3"
        Me.fisico_zero3.Size = New System.Drawing.Size(78, 20)
        Me.fisico_zero3.TabIndex = 21
        '
        'fisico_zero2
        '
        Me.fisico_zero2.Location = New System.Drawing.Point(541, 184)
        Me.fisico_zero2.Name = "fisico_zero2"
        Me.fisico_zero2.Size = New System.Drawing.Size(78, 20)
        Me.fisico_zero2.TabIndex = 20
        '
        'fisico_zero1
        '
        Me.fisico_zero1.Location = New System.Drawing.Point(541, 147)
        Me.fisico_zero1.Name = "fisico_zero1"
        Me.fisico_zero1.Size = New System.Drawing.Size(78, 20)
        Me.fisico_zero1.TabIndex = 19
        '
        'fisico_zero0
        '
        Me.fisico_zero0.Location = New System.Drawing.Point(541, 110)
        Me.fisico_zero0.Name = "fisico_zero0"
        Me.fisico_zero0.Size = New System.Drawing.Size(78, 20)
        Me.fisico_zero0.TabIndex = 18
        '
        'read_par
        '
        Me.read_par.Location = New System.Drawing.Point(392, 27)
        Me.read_par.Name = "read_par"
        Me.read_par.Size = New System.Drawing.Size(139, 23)
        Me.read_par.TabIndex = 28
        Me.read_par.Text = "Read parameters"
        Me.read_par.UseVisualStyleBackColor = True
        '
        'same_offset
        '
        Me.same_offset.Location = New System.Drawing.Point(120, 73)
        Me.same_offset.Name = "same_offset"
        Me.same_offset.Size = New System.Drawing.Size(27, 23)
        Me.same_offset.TabIndex = 29
        Me.same_offset.Text = "="
        Me.same_offset.UseVisualStyleBackColor = True
        '
        'same_zer
        '
        Me.same_zer.Location = New System.Drawing.Point(321, 73)
        Me.same_zer.Name = "same_zer"
        Me.same_zer.Size = New System.Drawing.Size(27, 23)
        Me.same_zer.TabIndex = 30
        Me.same_zer.Text = "="
        Me.same_zer.UseVisualStyleBackColor = True
        '
        'same_span
        '
        Me.same_span.Location = New System.Drawing.Point(491, 73)
        Me.same_span.Name = "same_span"
        Me.same_span.Size = New System.Drawing.Size(27, 23)
        Me.same_span.TabIndex = 31
        Me.same_span.Text = "="
        Me.same_span.UseVisualStyleBackColor = True
        '
        'samezerof
        '
        Me.samezerof.Location = New System.Drawing.Point(657, 73)
        Me.samezerof.Name = "samezerof"
        Me.samezerof.Size = New System.Drawing.Size(27, 23)
        Me.samezerof.TabIndex = 32
        Me.samezerof.Text = "="
        Me.samezerof.UseVisualStyleBackColor = True
        '
        'same_zero_span
        '
        Me.same_zero_span.Location = New System.Drawing.Point(827, 73)
        Me.same_zero_span.Name = "same_zero_span"
        Me.same_zero_span.Size = New System.Drawing.Size(27, 23)
        Me.same_zero_span.TabIndex = 33
        Me.same_zero_span.Text = "="
        Me.same_zero_span.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(806, 405)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(105, 23)
        Me.Button1.TabIndex = 34
        Me.Button1.Text = "<- Back"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ToolTip3
        '
        Me.ToolTip3.AutoPopDelay = 10000
        Me.ToolTip3.InitialDelay = 500
        Me.ToolTip3.ReshowDelay = 100
        Me.ToolTip3.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'wrt_scale
        '
        Me.wrt_scale.Location = New System.Drawing.Point(410, 414)
        Me.wrt_scale.Name = "wrt_scale"
        Me.wrt_scale.Size = New System.Drawing.Size(130, 23)
        Me.wrt_scale.TabIndex = 36
        Me.wrt_scale.Text = "Write Scale"
        Me.wrt_scale.UseVisualStyleBackColor = True
        '
        'wrt_off
        '
        Me.wrt_off.AutoSize = True
        Me.wrt_off.Location = New System.Drawing.Point(60, 414)
        Me.wrt_off.Name = "wrt_off"
        Me.wrt_off.Size = New System.Drawing.Size(73, 23)
        Me.wrt_off.TabIndex = 35
        Me.wrt_off.Text = "Write Offset"
        Me.wrt_off.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 113)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(28, 13)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "CH0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 150)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(28, 13)
        Me.Label7.TabIndex = 38
        Me.Label7.Text = "CH1"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 187)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(28, 13)
        Me.Label8.TabIndex = 39
        Me.Label8.Text = "CH2"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(12, 224)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(28, 13)
        Me.Label9.TabIndex = 40
        Me.Label9.Text = "CH3"
        '
        'Scalatura
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(983, 449)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.wrt_scale)
        Me.Controls.Add(Me.wrt_off)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.same_zero_span)
        Me.Controls.Add(Me.samezerof)
        Me.Controls.Add(Me.same_span)
        Me.Controls.Add(Me.same_zer)
        Me.Controls.Add(Me.same_offset)
        Me.Controls.Add(Me.read_par)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.fisico_span3)
        Me.Controls.Add(Me.fisico_span2)
        Me.Controls.Add(Me.fisico_span1)
        Me.Controls.Add(Me.fisico_span0)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.fisico_zero3)
        Me.Controls.Add(Me.fisico_zero2)
        Me.Controls.Add(Me.fisico_zero1)
        Me.Controls.Add(Me.fisico_zero0)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.span3)
        Me.Controls.Add(Me.span2)
        Me.Controls.Add(Me.span1)
        Me.Controls.Add(Me.span0)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Zero3)
        Me.Controls.Add(Me.Zero2)
        Me.Controls.Add(Me.Zero1)
        Me.Controls.Add(Me.Zero0)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Offset3)
        Me.Controls.Add(Me.Offset2)
        Me.Controls.Add(Me.Offset1)
        Me.Controls.Add(Me.Offset0)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Scalatura"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Scaling"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Offset7 As System.Windows.Forms.TextBox
    Friend WithEvents Offset6 As System.Windows.Forms.TextBox
    Friend WithEvents Offset5 As System.Windows.Forms.TextBox
    Friend WithEvents Offset4 As System.Windows.Forms.TextBox
    Friend WithEvents Offset0 As System.Windows.Forms.TextBox
    Friend WithEvents Offset1 As System.Windows.Forms.TextBox
    Friend WithEvents Offset2 As System.Windows.Forms.TextBox
    Friend WithEvents Offset3 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Zero7 As System.Windows.Forms.TextBox
    Friend WithEvents Zero6 As System.Windows.Forms.TextBox
    Friend WithEvents Zero5 As System.Windows.Forms.TextBox
    Friend WithEvents Zero4 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Zero3 As System.Windows.Forms.TextBox
    Friend WithEvents Zero2 As System.Windows.Forms.TextBox
    Friend WithEvents Zero1 As System.Windows.Forms.TextBox
    Friend WithEvents Zero0 As System.Windows.Forms.TextBox
    Friend WithEvents span7 As System.Windows.Forms.TextBox
    Friend WithEvents span6 As System.Windows.Forms.TextBox
    Friend WithEvents span5 As System.Windows.Forms.TextBox
    Friend WithEvents span4 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents span3 As System.Windows.Forms.TextBox
    Friend WithEvents span2 As System.Windows.Forms.TextBox
    Friend WithEvents span1 As System.Windows.Forms.TextBox
    Friend WithEvents span0 As System.Windows.Forms.TextBox
    Friend WithEvents fisico_span7 As System.Windows.Forms.TextBox
    Friend WithEvents fisico_span6 As System.Windows.Forms.TextBox
    Friend WithEvents fisico_span5 As System.Windows.Forms.TextBox
    Friend WithEvents fisico_span4 As System.Windows.Forms.TextBox
    Friend WithEvents fisico_zero7 As System.Windows.Forms.TextBox
    Friend WithEvents fisico_zero6 As System.Windows.Forms.TextBox
    Friend WithEvents fisico_zero5 As System.Windows.Forms.TextBox
    Friend WithEvents fisico_zero4 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents fisico_span3 As System.Windows.Forms.TextBox
    Friend WithEvents fisico_span2 As System.Windows.Forms.TextBox
    Friend WithEvents fisico_span1 As System.Windows.Forms.TextBox
    Friend WithEvents fisico_span0 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents fisico_zero3 As System.Windows.Forms.TextBox
    Friend WithEvents fisico_zero2 As System.Windows.Forms.TextBox
    Friend WithEvents fisico_zero1 As System.Windows.Forms.TextBox
    Friend WithEvents fisico_zero0 As System.Windows.Forms.TextBox
    Friend WithEvents read_par As System.Windows.Forms.Button
    Friend WithEvents same_offset As System.Windows.Forms.Button
    Friend WithEvents same_zer As System.Windows.Forms.Button
    Friend WithEvents same_span As System.Windows.Forms.Button
    Friend WithEvents samezerof As System.Windows.Forms.Button
    Friend WithEvents same_zero_span As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolTip3 As System.Windows.Forms.ToolTip
    Friend WithEvents wrt_scale As System.Windows.Forms.Button
    Friend WithEvents wrt_off As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
End Namespace
