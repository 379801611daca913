Partial Class FormSONDAGEM
    Inherits System.Windows.Forms.Form
#Region "Código gerado pelo Windows Form Designer "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.ComboBox0 = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TXTDTMA = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TXTCLIE = New System.Windows.Forms.TextBox
        Me.TXTREFE = New System.Windows.Forms.TextBox
        Me.TXTENDR = New System.Windows.Forms.TextBox
        Me.TXTNFUR = New System.Windows.Forms.TextBox
        Me.TXTDIMA = New System.Windows.Forms.TextBox
        Me.TXTCOT1 = New System.Windows.Forms.TextBox
        Me.TXTENGE = New System.Windows.Forms.TextBox
        Me.TXTDENU = New System.Windows.Forms.TextBox
        Me.TXTDEST = New System.Windows.Forms.TextBox
        Me.TXTBCES = New System.Windows.Forms.TextBox
        Me.TXTNAIN = New System.Windows.Forms.TextBox
        Me.TXTNAFI = New System.Windows.Forms.TextBox
        Me.TXTNAINDH = New System.Windows.Forms.TextBox
        Me.TXTNAFIDH = New System.Windows.Forms.TextBox
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.TXTELC1 = New System.Windows.Forms.TextBox
        Me.TXTELC2 = New System.Windows.Forms.TextBox
        Me.TXTELC3 = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Frame7 = New System.Windows.Forms.GroupBox
        Me.TXTHOFS1 = New System.Windows.Forms.TextBox
        Me.TXTHOFS2 = New System.Windows.Forms.TextBox
        Me.TXTNAFS2 = New System.Windows.Forms.TextBox
        Me.TXTNAFS1 = New System.Windows.Forms.TextBox
        Me.TXTNAFS3 = New System.Windows.Forms.TextBox
        Me.TXTHOFS3 = New System.Windows.Forms.TextBox
        Me.TXTNAFS4 = New System.Windows.Forms.TextBox
        Me.TXTHOFS4 = New System.Windows.Forms.TextBox
        Me.TXTDATAFS = New System.Windows.Forms.TextBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.FRMSONDAGEM = New System.Windows.Forms.GroupBox
        Me.CMDFR1 = New System.Windows.Forms.Button
        Me.CMDFR2 = New System.Windows.Forms.Button
        Me.CMDFR3 = New System.Windows.Forms.Button
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.TXTPROF1S = New System.Windows.Forms.TextBox
        Me.TXTPROF2S = New System.Windows.Forms.TextBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.TXTTEXTO1 = New System.Windows.Forms.TextBox
        Me.LBMATERIAL = New System.Windows.Forms.ListBox
        Me.CMDDELM = New System.Windows.Forms.Button
        Me.CMDOKM = New System.Windows.Forms.Button
        Me.TXTTEXTO2 = New System.Windows.Forms.TextBox
        Me.TXTTEXTO3 = New System.Windows.Forms.TextBox
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.TXTTEXTO = New System.Windows.Forms.TextBox
        Me.TXTCOMEN = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.TXTPROFS = New System.Windows.Forms.TextBox
        Me.TXTCA1S = New System.Windows.Forms.TextBox
        Me.TXTGO1S = New System.Windows.Forms.TextBox
        Me.TXTCA2S = New System.Windows.Forms.TextBox
        Me.TXTGO2S = New System.Windows.Forms.TextBox
        Me.TXTCA3S = New System.Windows.Forms.TextBox
        Me.TXTGO3S = New System.Windows.Forms.TextBox
        Me.LBGOLPES = New System.Windows.Forms.ListBox
        Me.CMDOK = New System.Windows.Forms.Button
        Me.CMDDEL = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.CMDVIDEO = New System.Windows.Forms.Button
        Me.CMDSAIR = New System.Windows.Forms.Button
        Me.CMDDESENHAR = New System.Windows.Forms.Button
        Me.CMDSALVARDADOS = New System.Windows.Forms.Button
        Me.CMDABRIRDADOS = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Frame1.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.FRMSONDAGEM.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.ComboBox0)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me.TXTDTMA)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.TXTCLIE)
        Me.Frame1.Controls.Add(Me.TXTREFE)
        Me.Frame1.Controls.Add(Me.TXTENDR)
        Me.Frame1.Controls.Add(Me.TXTNFUR)
        Me.Frame1.Controls.Add(Me.TXTDIMA)
        Me.Frame1.Controls.Add(Me.TXTCOT1)
        Me.Frame1.Controls.Add(Me.TXTENGE)
        Me.Frame1.Controls.Add(Me.TXTDENU)
        Me.Frame1.Controls.Add(Me.TXTDEST)
        Me.Frame1.Controls.Add(Me.TXTBCES)
        Me.Frame1.Controls.Add(Me.TXTNAIN)
        Me.Frame1.Controls.Add(Me.TXTNAFI)
        Me.Frame1.Controls.Add(Me.TXTNAINDH)
        Me.Frame1.Controls.Add(Me.TXTNAFIDH)
        Me.Frame1.Controls.Add(Me.Frame6)
        Me.Frame1.Controls.Add(Me.Frame7)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me.Label24)
        Me.Frame1.Controls.Add(Me.Label44)
        Me.Frame1.Controls.Add(Me.Label45)
        Me.Frame1.Controls.Add(Me.Label46)
        Me.Frame1.Controls.Add(Me.Label47)
        Me.Frame1.Controls.Add(Me.Label48)
        Me.Frame1.Controls.Add(Me.Label49)
        Me.Frame1.Controls.Add(Me.Label50)
        Me.Frame1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(16, 80)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(534, 334)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "DADOS GERAIS"
        Me.Frame1.Visible = False
        '
        'ComboBox0
        '
        Me.ComboBox0.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox0.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox0.Location = New System.Drawing.Point(417, 39)
        Me.ComboBox0.Name = "ComboBox0"
        Me.ComboBox0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox0.Size = New System.Drawing.Size(102, 27)
        Me.ComboBox0.TabIndex = 78
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(417, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(103, 16)
        Me.Label8.TabIndex = 77
        Me.Label8.Text = "Modelo Relatorio"
        '
        'TXTDTMA
        '
        Me.TXTDTMA.AcceptsReturn = True
        Me.TXTDTMA.BackColor = System.Drawing.SystemColors.Window
        Me.TXTDTMA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTDTMA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTDTMA.Location = New System.Drawing.Point(316, 38)
        Me.TXTDTMA.MaxLength = 10
        Me.TXTDTMA.Name = "TXTDTMA"
        Me.TXTDTMA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTDTMA.Size = New System.Drawing.Size(91, 27)
        Me.TXTDTMA.TabIndex = 31
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(316, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(116, 16)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "DATA TERMINO"
        '
        'TXTCLIE
        '
        Me.TXTCLIE.AcceptsReturn = True
        Me.TXTCLIE.BackColor = System.Drawing.SystemColors.Window
        Me.TXTCLIE.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTCLIE.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTCLIE.Location = New System.Drawing.Point(9, 80)
        Me.TXTCLIE.MaxLength = 72
        Me.TXTCLIE.Name = "TXTCLIE"
        Me.TXTCLIE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTCLIE.Size = New System.Drawing.Size(504, 27)
        Me.TXTCLIE.TabIndex = 3
        '
        'TXTREFE
        '
        Me.TXTREFE.AcceptsReturn = True
        Me.TXTREFE.BackColor = System.Drawing.SystemColors.Window
        Me.TXTREFE.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTREFE.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTREFE.Location = New System.Drawing.Point(9, 38)
        Me.TXTREFE.MaxLength = 4
        Me.TXTREFE.Name = "TXTREFE"
        Me.TXTREFE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTREFE.Size = New System.Drawing.Size(98, 27)
        Me.TXTREFE.TabIndex = 30
        '
        'TXTENDR
        '
        Me.TXTENDR.AcceptsReturn = True
        Me.TXTENDR.BackColor = System.Drawing.SystemColors.Window
        Me.TXTENDR.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTENDR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTENDR.Location = New System.Drawing.Point(9, 122)
        Me.TXTENDR.MaxLength = 72
        Me.TXTENDR.Name = "TXTENDR"
        Me.TXTENDR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTENDR.Size = New System.Drawing.Size(304, 27)
        Me.TXTENDR.TabIndex = 4
        '
        'TXTNFUR
        '
        Me.TXTNFUR.AcceptsReturn = True
        Me.TXTNFUR.BackColor = System.Drawing.SystemColors.Window
        Me.TXTNFUR.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTNFUR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTNFUR.Location = New System.Drawing.Point(114, 38)
        Me.TXTNFUR.MaxLength = 20
        Me.TXTNFUR.Name = "TXTNFUR"
        Me.TXTNFUR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTNFUR.Size = New System.Drawing.Size(86, 27)
        Me.TXTNFUR.TabIndex = 1
        '
        'TXTDIMA
        '
        Me.TXTDIMA.AcceptsReturn = True
        Me.TXTDIMA.BackColor = System.Drawing.SystemColors.Window
        Me.TXTDIMA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTDIMA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTDIMA.Location = New System.Drawing.Point(219, 38)
        Me.TXTDIMA.MaxLength = 10
        Me.TXTDIMA.Name = "TXTDIMA"
        Me.TXTDIMA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTDIMA.Size = New System.Drawing.Size(91, 27)
        Me.TXTDIMA.TabIndex = 2
        '
        'TXTCOT1
        '
        Me.TXTCOT1.AcceptsReturn = True
        Me.TXTCOT1.BackColor = System.Drawing.SystemColors.Window
        Me.TXTCOT1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTCOT1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTCOT1.Location = New System.Drawing.Point(9, 164)
        Me.TXTCOT1.MaxLength = 10
        Me.TXTCOT1.Name = "TXTCOT1"
        Me.TXTCOT1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTCOT1.Size = New System.Drawing.Size(100, 27)
        Me.TXTCOT1.TabIndex = 7
        '
        'TXTENGE
        '
        Me.TXTENGE.AcceptsReturn = True
        Me.TXTENGE.BackColor = System.Drawing.SystemColors.Window
        Me.TXTENGE.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTENGE.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTENGE.Location = New System.Drawing.Point(113, 164)
        Me.TXTENGE.MaxLength = 10
        Me.TXTENGE.Name = "TXTENGE"
        Me.TXTENGE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTENGE.Size = New System.Drawing.Size(100, 27)
        Me.TXTENGE.TabIndex = 8
        '
        'TXTDENU
        '
        Me.TXTDENU.AcceptsReturn = True
        Me.TXTDENU.BackColor = System.Drawing.SystemColors.Window
        Me.TXTDENU.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTDENU.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTDENU.Location = New System.Drawing.Point(10, 296)
        Me.TXTDENU.MaxLength = 30
        Me.TXTDENU.Name = "TXTDENU"
        Me.TXTDENU.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTDENU.Size = New System.Drawing.Size(100, 27)
        Me.TXTDENU.TabIndex = 13
        '
        'TXTDEST
        '
        Me.TXTDEST.AcceptsReturn = True
        Me.TXTDEST.BackColor = System.Drawing.SystemColors.Window
        Me.TXTDEST.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTDEST.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTDEST.Location = New System.Drawing.Point(114, 296)
        Me.TXTDEST.MaxLength = 30
        Me.TXTDEST.Name = "TXTDEST"
        Me.TXTDEST.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTDEST.Size = New System.Drawing.Size(100, 27)
        Me.TXTDEST.TabIndex = 14
        '
        'TXTBCES
        '
        Me.TXTBCES.AcceptsReturn = True
        Me.TXTBCES.BackColor = System.Drawing.SystemColors.Window
        Me.TXTBCES.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTBCES.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTBCES.Location = New System.Drawing.Point(321, 122)
        Me.TXTBCES.MaxLength = 72
        Me.TXTBCES.Name = "TXTBCES"
        Me.TXTBCES.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTBCES.Size = New System.Drawing.Size(192, 27)
        Me.TXTBCES.TabIndex = 5
        '
        'TXTNAIN
        '
        Me.TXTNAIN.AcceptsReturn = True
        Me.TXTNAIN.BackColor = System.Drawing.SystemColors.Window
        Me.TXTNAIN.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTNAIN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTNAIN.Location = New System.Drawing.Point(10, 208)
        Me.TXTNAIN.MaxLength = 10
        Me.TXTNAIN.Name = "TXTNAIN"
        Me.TXTNAIN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTNAIN.Size = New System.Drawing.Size(100, 27)
        Me.TXTNAIN.TabIndex = 9
        '
        'TXTNAFI
        '
        Me.TXTNAFI.AcceptsReturn = True
        Me.TXTNAFI.BackColor = System.Drawing.SystemColors.Window
        Me.TXTNAFI.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTNAFI.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTNAFI.Location = New System.Drawing.Point(10, 248)
        Me.TXTNAFI.MaxLength = 10
        Me.TXTNAFI.Name = "TXTNAFI"
        Me.TXTNAFI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTNAFI.Size = New System.Drawing.Size(100, 27)
        Me.TXTNAFI.TabIndex = 11
        '
        'TXTNAINDH
        '
        Me.TXTNAINDH.AcceptsReturn = True
        Me.TXTNAINDH.BackColor = System.Drawing.SystemColors.Window
        Me.TXTNAINDH.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTNAINDH.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTNAINDH.Location = New System.Drawing.Point(114, 208)
        Me.TXTNAINDH.MaxLength = 20
        Me.TXTNAINDH.Name = "TXTNAINDH"
        Me.TXTNAINDH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTNAINDH.Size = New System.Drawing.Size(100, 27)
        Me.TXTNAINDH.TabIndex = 10
        '
        'TXTNAFIDH
        '
        Me.TXTNAFIDH.AcceptsReturn = True
        Me.TXTNAFIDH.BackColor = System.Drawing.SystemColors.Window
        Me.TXTNAFIDH.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTNAFIDH.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTNAFIDH.Location = New System.Drawing.Point(114, 249)
        Me.TXTNAFIDH.MaxLength = 20
        Me.TXTNAFIDH.Name = "TXTNAFIDH"
        Me.TXTNAFIDH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTNAFIDH.Size = New System.Drawing.Size(100, 27)
        Me.TXTNAFIDH.TabIndex = 12
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.TXTELC1)
        Me.Frame6.Controls.Add(Me.TXTELC2)
        Me.Frame6.Controls.Add(Me.TXTELC3)
        Me.Frame6.Controls.Add(Me.Label33)
        Me.Frame6.Controls.Add(Me.Label54)
        Me.Frame6.Controls.Add(Me.Label62)
        Me.Frame6.Controls.Add(Me.Label63)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(233, 148)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(282, 64)
        Me.Frame6.TabIndex = 28
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Ensaio de Lavagem"
        '
        'TXTELC1
        '
        Me.TXTELC1.AcceptsReturn = True
        Me.TXTELC1.BackColor = System.Drawing.SystemColors.Window
        Me.TXTELC1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTELC1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTELC1.Location = New System.Drawing.Point(74, 32)
        Me.TXTELC1.MaxLength = 2
        Me.TXTELC1.Name = "TXTELC1"
        Me.TXTELC1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTELC1.Size = New System.Drawing.Size(36, 27)
        Me.TXTELC1.TabIndex = 31
        '
        'TXTELC2
        '
        Me.TXTELC2.AcceptsReturn = True
        Me.TXTELC2.BackColor = System.Drawing.SystemColors.Window
        Me.TXTELC2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTELC2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTELC2.Location = New System.Drawing.Point(146, 32)
        Me.TXTELC2.MaxLength = 2
        Me.TXTELC2.Name = "TXTELC2"
        Me.TXTELC2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTELC2.Size = New System.Drawing.Size(36, 27)
        Me.TXTELC2.TabIndex = 34
        '
        'TXTELC3
        '
        Me.TXTELC3.AcceptsReturn = True
        Me.TXTELC3.BackColor = System.Drawing.SystemColors.Window
        Me.TXTELC3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTELC3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTELC3.Location = New System.Drawing.Point(218, 32)
        Me.TXTELC3.MaxLength = 2
        Me.TXTELC3.Name = "TXTELC3"
        Me.TXTELC3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTELC3.Size = New System.Drawing.Size(36, 27)
        Me.TXTELC3.TabIndex = 35
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(74, 16)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(57, 16)
        Me.Label33.TabIndex = 32
        Me.Label33.Text = "10 Min."
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.SystemColors.Control
        Me.Label54.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label54.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Location = New System.Drawing.Point(-2, 32)
        Me.Label54.Name = "Label54"
        Me.Label54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label54.Size = New System.Drawing.Size(70, 16)
        Me.Label54.TabIndex = 33
        Me.Label54.Text = "   Cm ---->"
        '
        'Label62
        '
        Me.Label62.BackColor = System.Drawing.SystemColors.Control
        Me.Label62.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label62.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label62.Location = New System.Drawing.Point(146, 16)
        Me.Label62.Name = "Label62"
        Me.Label62.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label62.Size = New System.Drawing.Size(65, 16)
        Me.Label62.TabIndex = 36
        Me.Label62.Text = "20 Min."
        '
        'Label63
        '
        Me.Label63.BackColor = System.Drawing.SystemColors.Control
        Me.Label63.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label63.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label63.Location = New System.Drawing.Point(218, 16)
        Me.Label63.Name = "Label63"
        Me.Label63.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label63.Size = New System.Drawing.Size(58, 16)
        Me.Label63.TabIndex = 37
        Me.Label63.Text = "30 Min."
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.TXTHOFS1)
        Me.Frame7.Controls.Add(Me.TXTHOFS2)
        Me.Frame7.Controls.Add(Me.TXTNAFS2)
        Me.Frame7.Controls.Add(Me.TXTNAFS1)
        Me.Frame7.Controls.Add(Me.TXTNAFS3)
        Me.Frame7.Controls.Add(Me.TXTHOFS3)
        Me.Frame7.Controls.Add(Me.TXTNAFS4)
        Me.Frame7.Controls.Add(Me.TXTHOFS4)
        Me.Frame7.Controls.Add(Me.TXTDATAFS)
        Me.Frame7.Controls.Add(Me.Label55)
        Me.Frame7.Controls.Add(Me.Label56)
        Me.Frame7.Controls.Add(Me.Label57)
        Me.Frame7.Controls.Add(Me.Label58)
        Me.Frame7.Controls.Add(Me.Label59)
        Me.Frame7.Controls.Add(Me.Label60)
        Me.Frame7.Controls.Add(Me.Label61)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(233, 211)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(282, 112)
        Me.Frame7.TabIndex = 29
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "NA ao Fim da Sondagem"
        '
        'TXTHOFS1
        '
        Me.TXTHOFS1.AcceptsReturn = True
        Me.TXTHOFS1.BackColor = System.Drawing.SystemColors.Window
        Me.TXTHOFS1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTHOFS1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTHOFS1.Location = New System.Drawing.Point(69, 32)
        Me.TXTHOFS1.MaxLength = 5
        Me.TXTHOFS1.Name = "TXTHOFS1"
        Me.TXTHOFS1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTHOFS1.Size = New System.Drawing.Size(47, 27)
        Me.TXTHOFS1.TabIndex = 39
        Me.TXTHOFS1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXTHOFS2
        '
        Me.TXTHOFS2.AcceptsReturn = True
        Me.TXTHOFS2.BackColor = System.Drawing.SystemColors.Window
        Me.TXTHOFS2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTHOFS2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTHOFS2.Location = New System.Drawing.Point(122, 32)
        Me.TXTHOFS2.MaxLength = 5
        Me.TXTHOFS2.Name = "TXTHOFS2"
        Me.TXTHOFS2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTHOFS2.Size = New System.Drawing.Size(47, 27)
        Me.TXTHOFS2.TabIndex = 40
        '
        'TXTNAFS2
        '
        Me.TXTNAFS2.AcceptsReturn = True
        Me.TXTNAFS2.BackColor = System.Drawing.SystemColors.Window
        Me.TXTNAFS2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTNAFS2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTNAFS2.Location = New System.Drawing.Point(122, 57)
        Me.TXTNAFS2.MaxLength = 5
        Me.TXTNAFS2.Name = "TXTNAFS2"
        Me.TXTNAFS2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTNAFS2.Size = New System.Drawing.Size(47, 27)
        Me.TXTNAFS2.TabIndex = 42
        '
        'TXTNAFS1
        '
        Me.TXTNAFS1.AcceptsReturn = True
        Me.TXTNAFS1.BackColor = System.Drawing.SystemColors.Window
        Me.TXTNAFS1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTNAFS1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTNAFS1.Location = New System.Drawing.Point(69, 57)
        Me.TXTNAFS1.MaxLength = 5
        Me.TXTNAFS1.Name = "TXTNAFS1"
        Me.TXTNAFS1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTNAFS1.Size = New System.Drawing.Size(47, 27)
        Me.TXTNAFS1.TabIndex = 43
        Me.TXTNAFS1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXTNAFS3
        '
        Me.TXTNAFS3.AcceptsReturn = True
        Me.TXTNAFS3.BackColor = System.Drawing.SystemColors.Window
        Me.TXTNAFS3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTNAFS3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTNAFS3.Location = New System.Drawing.Point(176, 57)
        Me.TXTNAFS3.MaxLength = 5
        Me.TXTNAFS3.Name = "TXTNAFS3"
        Me.TXTNAFS3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTNAFS3.Size = New System.Drawing.Size(47, 27)
        Me.TXTNAFS3.TabIndex = 44
        '
        'TXTHOFS3
        '
        Me.TXTHOFS3.AcceptsReturn = True
        Me.TXTHOFS3.BackColor = System.Drawing.SystemColors.Window
        Me.TXTHOFS3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTHOFS3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTHOFS3.Location = New System.Drawing.Point(176, 32)
        Me.TXTHOFS3.MaxLength = 5
        Me.TXTHOFS3.Name = "TXTHOFS3"
        Me.TXTHOFS3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTHOFS3.Size = New System.Drawing.Size(47, 27)
        Me.TXTHOFS3.TabIndex = 45
        '
        'TXTNAFS4
        '
        Me.TXTNAFS4.AcceptsReturn = True
        Me.TXTNAFS4.BackColor = System.Drawing.SystemColors.Window
        Me.TXTNAFS4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTNAFS4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTNAFS4.Location = New System.Drawing.Point(229, 57)
        Me.TXTNAFS4.MaxLength = 5
        Me.TXTNAFS4.Name = "TXTNAFS4"
        Me.TXTNAFS4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTNAFS4.Size = New System.Drawing.Size(47, 27)
        Me.TXTNAFS4.TabIndex = 47
        '
        'TXTHOFS4
        '
        Me.TXTHOFS4.AcceptsReturn = True
        Me.TXTHOFS4.BackColor = System.Drawing.SystemColors.Window
        Me.TXTHOFS4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTHOFS4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTHOFS4.Location = New System.Drawing.Point(229, 32)
        Me.TXTHOFS4.MaxLength = 5
        Me.TXTHOFS4.Name = "TXTHOFS4"
        Me.TXTHOFS4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTHOFS4.Size = New System.Drawing.Size(47, 27)
        Me.TXTHOFS4.TabIndex = 48
        '
        'TXTDATAFS
        '
        Me.TXTDATAFS.AcceptsReturn = True
        Me.TXTDATAFS.BackColor = System.Drawing.SystemColors.Window
        Me.TXTDATAFS.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTDATAFS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTDATAFS.Location = New System.Drawing.Point(69, 88)
        Me.TXTDATAFS.MaxLength = 10
        Me.TXTDATAFS.Name = "TXTDATAFS"
        Me.TXTDATAFS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTDATAFS.Size = New System.Drawing.Size(96, 27)
        Me.TXTDATAFS.TabIndex = 51
        Me.TXTDATAFS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.SystemColors.Control
        Me.Label55.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label55.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label55.Location = New System.Drawing.Point(76, 16)
        Me.Label55.Name = "Label55"
        Me.Label55.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label55.Size = New System.Drawing.Size(45, 16)
        Me.Label55.TabIndex = 38
        Me.Label55.Text = "0 Min."
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.SystemColors.Control
        Me.Label56.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label56.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Location = New System.Drawing.Point(129, 16)
        Me.Label56.Name = "Label56"
        Me.Label56.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label56.Size = New System.Drawing.Size(47, 16)
        Me.Label56.TabIndex = 41
        Me.Label56.Text = "10 Min."
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.SystemColors.Control
        Me.Label57.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(182, 16)
        Me.Label57.Name = "Label57"
        Me.Label57.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label57.Size = New System.Drawing.Size(48, 16)
        Me.Label57.TabIndex = 46
        Me.Label57.Text = "20 Min."
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.SystemColors.Control
        Me.Label58.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(236, 16)
        Me.Label58.Name = "Label58"
        Me.Label58.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label58.Size = New System.Drawing.Size(51, 16)
        Me.Label58.TabIndex = 49
        Me.Label58.Text = "30 Min."
        '
        'Label59
        '
        Me.Label59.BackColor = System.Drawing.SystemColors.Control
        Me.Label59.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label59.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label59.Location = New System.Drawing.Point(9, 88)
        Me.Label59.Name = "Label59"
        Me.Label59.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label59.Size = New System.Drawing.Size(68, 16)
        Me.Label59.TabIndex = 50
        Me.Label59.Text = "DATA --->"
        '
        'Label60
        '
        Me.Label60.BackColor = System.Drawing.SystemColors.Control
        Me.Label60.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label60.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label60.Location = New System.Drawing.Point(9, 32)
        Me.Label60.Name = "Label60"
        Me.Label60.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label60.Size = New System.Drawing.Size(68, 16)
        Me.Label60.TabIndex = 52
        Me.Label60.Text = "HORA --->"
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.SystemColors.Control
        Me.Label61.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label61.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label61.Location = New System.Drawing.Point(9, 56)
        Me.Label61.Name = "Label61"
        Me.Label61.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label61.Size = New System.Drawing.Size(68, 16)
        Me.Label61.TabIndex = 53
        Me.Label61.Text = "NA--- ---->"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(152, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "CLIENTE"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(9, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(98, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "RELATORIO Nº        "
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(9, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(152, 16)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "ENDEREÇO DA OBRA"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(114, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(72, 16)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "FURO Nº"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(219, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(116, 16)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "DATA INICIO"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(9, 148)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(98, 16)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "COTA DO FURO"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(113, 148)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(100, 16)
        Me.Label24.TabIndex = 20
        Me.Label24.Text = "REVESTIMENTO"
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.SystemColors.Control
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(10, 232)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(72, 16)
        Me.Label44.TabIndex = 21
        Me.Label44.Text = "NIVEL FINAL"
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.SystemColors.Control
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(10, 280)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(72, 16)
        Me.Label45.TabIndex = 22
        Me.Label45.Text = "DESENHO Nº"
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.SystemColors.Control
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(114, 280)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(72, 16)
        Me.Label46.TabIndex = 23
        Me.Label46.Text = "DESENHISTA"
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.SystemColors.Control
        Me.Label47.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(321, 106)
        Me.Label47.Name = "Label47"
        Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label47.Size = New System.Drawing.Size(144, 16)
        Me.Label47.TabIndex = 24
        Me.Label47.Text = "BAIRRO / CIDADE / ESTADO"
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.SystemColors.Control
        Me.Label48.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label48.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(10, 192)
        Me.Label48.Name = "Label48"
        Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label48.Size = New System.Drawing.Size(72, 16)
        Me.Label48.TabIndex = 25
        Me.Label48.Text = "NIVEL INICIAL"
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.SystemColors.Control
        Me.Label49.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label49.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(114, 192)
        Me.Label49.Name = "Label49"
        Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label49.Size = New System.Drawing.Size(104, 16)
        Me.Label49.TabIndex = 26
        Me.Label49.Text = "DATA - HORA"
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.SystemColors.Control
        Me.Label50.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label50.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(114, 232)
        Me.Label50.Name = "Label50"
        Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label50.Size = New System.Drawing.Size(104, 16)
        Me.Label50.TabIndex = 27
        Me.Label50.Text = "DATA - HORA"
        '
        'FRMSONDAGEM
        '
        Me.FRMSONDAGEM.BackColor = System.Drawing.SystemColors.Control
        Me.FRMSONDAGEM.Controls.Add(Me.CMDFR1)
        Me.FRMSONDAGEM.Controls.Add(Me.CMDFR2)
        Me.FRMSONDAGEM.Controls.Add(Me.CMDFR3)
        Me.FRMSONDAGEM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FRMSONDAGEM.Location = New System.Drawing.Point(14, 8)
        Me.FRMSONDAGEM.Name = "FRMSONDAGEM"
        Me.FRMSONDAGEM.Padding = New System.Windows.Forms.Padding(0)
        Me.FRMSONDAGEM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FRMSONDAGEM.Size = New System.Drawing.Size(534, 72)
        Me.FRMSONDAGEM.TabIndex = 54
        Me.FRMSONDAGEM.TabStop = False
        '
        'CMDFR1
        '
        Me.CMDFR1.BackColor = System.Drawing.SystemColors.Control
        Me.CMDFR1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMDFR1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDFR1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CMDFR1.Location = New System.Drawing.Point(26, 24)
        Me.CMDFR1.Name = "CMDFR1"
        Me.CMDFR1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMDFR1.Size = New System.Drawing.Size(136, 32)
        Me.CMDFR1.TabIndex = 55
        Me.CMDFR1.Text = "DADOS GERAIS"
        Me.CMDFR1.UseVisualStyleBackColor = False
        '
        'CMDFR2
        '
        Me.CMDFR2.BackColor = System.Drawing.SystemColors.Control
        Me.CMDFR2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMDFR2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDFR2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CMDFR2.Location = New System.Drawing.Point(194, 24)
        Me.CMDFR2.Name = "CMDFR2"
        Me.CMDFR2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMDFR2.Size = New System.Drawing.Size(144, 32)
        Me.CMDFR2.TabIndex = 56
        Me.CMDFR2.Text = "PENETRAÇÃO"
        Me.CMDFR2.UseVisualStyleBackColor = False
        '
        'CMDFR3
        '
        Me.CMDFR3.BackColor = System.Drawing.SystemColors.Control
        Me.CMDFR3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMDFR3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDFR3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CMDFR3.Location = New System.Drawing.Point(378, 24)
        Me.CMDFR3.Name = "CMDFR3"
        Me.CMDFR3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMDFR3.Size = New System.Drawing.Size(120, 32)
        Me.CMDFR3.TabIndex = 57
        Me.CMDFR3.Text = "CLASSIFICAÇÃO"
        Me.CMDFR3.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.TXTPROF1S)
        Me.Frame3.Controls.Add(Me.TXTPROF2S)
        Me.Frame3.Controls.Add(Me.ComboBox1)
        Me.Frame3.Controls.Add(Me.ComboBox2)
        Me.Frame3.Controls.Add(Me.ComboBox3)
        Me.Frame3.Controls.Add(Me.TXTTEXTO1)
        Me.Frame3.Controls.Add(Me.LBMATERIAL)
        Me.Frame3.Controls.Add(Me.CMDDELM)
        Me.Frame3.Controls.Add(Me.CMDOKM)
        Me.Frame3.Controls.Add(Me.TXTTEXTO2)
        Me.Frame3.Controls.Add(Me.TXTTEXTO3)
        Me.Frame3.Controls.Add(Me.ComboBox4)
        Me.Frame3.Controls.Add(Me.TXTTEXTO)
        Me.Frame3.Controls.Add(Me.TXTCOMEN)
        Me.Frame3.Controls.Add(Me.Label34)
        Me.Frame3.Controls.Add(Me.Label35)
        Me.Frame3.Controls.Add(Me.Label36)
        Me.Frame3.Controls.Add(Me.Label37)
        Me.Frame3.Controls.Add(Me.Label43)
        Me.Frame3.Controls.Add(Me.Label51)
        Me.Frame3.Controls.Add(Me.Label64)
        Me.Frame3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(30, 80)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(534, 334)
        Me.Frame3.TabIndex = 58
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "CLASSIFICAÇÃO"
        '
        'TXTPROF1S
        '
        Me.TXTPROF1S.AcceptsReturn = True
        Me.TXTPROF1S.BackColor = System.Drawing.SystemColors.Window
        Me.TXTPROF1S.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTPROF1S.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTPROF1S.Location = New System.Drawing.Point(10, 32)
        Me.TXTPROF1S.MaxLength = 5
        Me.TXTPROF1S.Name = "TXTPROF1S"
        Me.TXTPROF1S.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTPROF1S.Size = New System.Drawing.Size(48, 27)
        Me.TXTPROF1S.TabIndex = 59
        '
        'TXTPROF2S
        '
        Me.TXTPROF2S.AcceptsReturn = True
        Me.TXTPROF2S.BackColor = System.Drawing.SystemColors.Window
        Me.TXTPROF2S.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTPROF2S.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTPROF2S.Location = New System.Drawing.Point(66, 32)
        Me.TXTPROF2S.MaxLength = 5
        Me.TXTPROF2S.Name = "TXTPROF2S"
        Me.TXTPROF2S.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTPROF2S.Size = New System.Drawing.Size(48, 27)
        Me.TXTPROF2S.TabIndex = 62
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox1.Location = New System.Drawing.Point(122, 33)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox1.Size = New System.Drawing.Size(80, 27)
        Me.ComboBox1.TabIndex = 64
        '
        'ComboBox2
        '
        Me.ComboBox2.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox2.Location = New System.Drawing.Point(202, 33)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox2.Size = New System.Drawing.Size(80, 27)
        Me.ComboBox2.TabIndex = 66
        '
        'ComboBox3
        '
        Me.ComboBox3.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox3.Location = New System.Drawing.Point(290, 33)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox3.Size = New System.Drawing.Size(80, 27)
        Me.ComboBox3.TabIndex = 68
        '
        'TXTTEXTO1
        '
        Me.TXTTEXTO1.AcceptsReturn = True
        Me.TXTTEXTO1.BackColor = System.Drawing.SystemColors.Window
        Me.TXTTEXTO1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTTEXTO1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTTEXTO1.Location = New System.Drawing.Point(10, 59)
        Me.TXTTEXTO1.MaxLength = 52
        Me.TXTTEXTO1.Name = "TXTTEXTO1"
        Me.TXTTEXTO1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTTEXTO1.Size = New System.Drawing.Size(360, 27)
        Me.TXTTEXTO1.TabIndex = 69
        Me.TXTTEXTO1.Visible = False
        '
        'LBMATERIAL
        '
        Me.LBMATERIAL.BackColor = System.Drawing.SystemColors.Window
        Me.LBMATERIAL.Cursor = System.Windows.Forms.Cursors.Default
        Me.LBMATERIAL.Font = New System.Drawing.Font("Monospac821 BT", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBMATERIAL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LBMATERIAL.ItemHeight = 16
        Me.LBMATERIAL.Location = New System.Drawing.Point(10, 131)
        Me.LBMATERIAL.Name = "LBMATERIAL"
        Me.LBMATERIAL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBMATERIAL.Size = New System.Drawing.Size(508, 132)
        Me.LBMATERIAL.TabIndex = 70
        '
        'CMDDELM
        '
        Me.CMDDELM.BackColor = System.Drawing.SystemColors.Control
        Me.CMDDELM.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMDDELM.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDDELM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CMDDELM.Location = New System.Drawing.Point(378, 96)
        Me.CMDDELM.Name = "CMDDELM"
        Me.CMDDELM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMDDELM.Size = New System.Drawing.Size(104, 24)
        Me.CMDDELM.TabIndex = 71
        Me.CMDDELM.TabStop = False
        Me.CMDDELM.Text = "DEL"
        Me.CMDDELM.UseVisualStyleBackColor = False
        '
        'CMDOKM
        '
        Me.CMDOKM.BackColor = System.Drawing.SystemColors.Control
        Me.CMDOKM.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMDOKM.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDOKM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CMDOKM.Location = New System.Drawing.Point(378, 56)
        Me.CMDOKM.Name = "CMDOKM"
        Me.CMDOKM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMDOKM.Size = New System.Drawing.Size(104, 32)
        Me.CMDOKM.TabIndex = 72
        Me.CMDOKM.Text = "OK"
        Me.CMDOKM.UseVisualStyleBackColor = False
        '
        'TXTTEXTO2
        '
        Me.TXTTEXTO2.AcceptsReturn = True
        Me.TXTTEXTO2.BackColor = System.Drawing.SystemColors.Window
        Me.TXTTEXTO2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTTEXTO2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTTEXTO2.Location = New System.Drawing.Point(10, 79)
        Me.TXTTEXTO2.MaxLength = 52
        Me.TXTTEXTO2.Name = "TXTTEXTO2"
        Me.TXTTEXTO2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTTEXTO2.Size = New System.Drawing.Size(360, 27)
        Me.TXTTEXTO2.TabIndex = 73
        Me.TXTTEXTO2.Visible = False
        '
        'TXTTEXTO3
        '
        Me.TXTTEXTO3.AcceptsReturn = True
        Me.TXTTEXTO3.BackColor = System.Drawing.SystemColors.Window
        Me.TXTTEXTO3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTTEXTO3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTTEXTO3.Location = New System.Drawing.Point(10, 99)
        Me.TXTTEXTO3.MaxLength = 52
        Me.TXTTEXTO3.Name = "TXTTEXTO3"
        Me.TXTTEXTO3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTTEXTO3.Size = New System.Drawing.Size(360, 27)
        Me.TXTTEXTO3.TabIndex = 74
        Me.TXTTEXTO3.Visible = False
        '
        'ComboBox4
        '
        Me.ComboBox4.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox4.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox4.Location = New System.Drawing.Point(378, 33)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox4.Size = New System.Drawing.Size(104, 27)
        Me.ComboBox4.TabIndex = 76
        '
        'TXTTEXTO
        '
        Me.TXTTEXTO.AcceptsReturn = True
        Me.TXTTEXTO.BackColor = System.Drawing.SystemColors.Window
        Me.TXTTEXTO.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTTEXTO.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTTEXTO.Location = New System.Drawing.Point(10, 56)
        Me.TXTTEXTO.MaxLength = 255
        Me.TXTTEXTO.Multiline = True
        Me.TXTTEXTO.Name = "TXTTEXTO"
        Me.TXTTEXTO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTTEXTO.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TXTTEXTO.Size = New System.Drawing.Size(360, 64)
        Me.TXTTEXTO.TabIndex = 77
        Me.TXTTEXTO.WordWrap = False
        '
        'TXTCOMEN
        '
        Me.TXTCOMEN.AcceptsReturn = True
        Me.TXTCOMEN.BackColor = System.Drawing.SystemColors.Window
        Me.TXTCOMEN.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTCOMEN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTCOMEN.Location = New System.Drawing.Point(10, 286)
        Me.TXTCOMEN.MaxLength = 255
        Me.TXTCOMEN.Multiline = True
        Me.TXTCOMEN.Name = "TXTCOMEN"
        Me.TXTCOMEN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTCOMEN.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TXTCOMEN.Size = New System.Drawing.Size(360, 47)
        Me.TXTCOMEN.TabIndex = 78
        Me.TXTCOMEN.TabStop = False
        Me.TXTCOMEN.WordWrap = False
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(10, 16)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(55, 16)
        Me.Label34.TabIndex = 60
        Me.Label34.Text = "PROF. I."
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.SystemColors.Control
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(66, 16)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(55, 16)
        Me.Label35.TabIndex = 61
        Me.Label35.Text = "PROF. F."
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.SystemColors.Control
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(122, 16)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(70, 16)
        Me.Label36.TabIndex = 63
        Me.Label36.Text = "MATERIAL-1"
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.SystemColors.Control
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(202, 16)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(70, 16)
        Me.Label37.TabIndex = 65
        Me.Label37.Text = "MATERIAL-2"
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.SystemColors.Control
        Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(290, 16)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(70, 16)
        Me.Label43.TabIndex = 67
        Me.Label43.Text = "MATERIAL-3"
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.SystemColors.Control
        Me.Label51.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label51.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(378, 16)
        Me.Label51.Name = "Label51"
        Me.Label51.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label51.Size = New System.Drawing.Size(70, 16)
        Me.Label51.TabIndex = 75
        Me.Label51.Text = "MATERIAL-4"
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.SystemColors.Control
        Me.Label64.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label64.Location = New System.Drawing.Point(378, 304)
        Me.Label64.Name = "Label64"
        Me.Label64.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label64.Size = New System.Drawing.Size(128, 16)
        Me.Label64.TabIndex = 79
        Me.Label64.Text = "<----- COMENTARIOS"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.TXTPROFS)
        Me.Frame2.Controls.Add(Me.TXTCA1S)
        Me.Frame2.Controls.Add(Me.TXTGO1S)
        Me.Frame2.Controls.Add(Me.TXTCA2S)
        Me.Frame2.Controls.Add(Me.TXTGO2S)
        Me.Frame2.Controls.Add(Me.TXTCA3S)
        Me.Frame2.Controls.Add(Me.TXTGO3S)
        Me.Frame2.Controls.Add(Me.LBGOLPES)
        Me.Frame2.Controls.Add(Me.CMDOK)
        Me.Frame2.Controls.Add(Me.CMDDEL)
        Me.Frame2.Controls.Add(Me.Label14)
        Me.Frame2.Controls.Add(Me.Label12)
        Me.Frame2.Controls.Add(Me.Label28)
        Me.Frame2.Controls.Add(Me.Label29)
        Me.Frame2.Controls.Add(Me.Label30)
        Me.Frame2.Controls.Add(Me.Label31)
        Me.Frame2.Controls.Add(Me.Label32)
        Me.Frame2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(43, 80)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(534, 334)
        Me.Frame2.TabIndex = 80
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "PENETRAÇÃO"
        '
        'TXTPROFS
        '
        Me.TXTPROFS.AcceptsReturn = True
        Me.TXTPROFS.BackColor = System.Drawing.SystemColors.Window
        Me.TXTPROFS.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTPROFS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTPROFS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTPROFS.Location = New System.Drawing.Point(10, 48)
        Me.TXTPROFS.MaxLength = 5
        Me.TXTPROFS.Name = "TXTPROFS"
        Me.TXTPROFS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTPROFS.Size = New System.Drawing.Size(47, 24)
        Me.TXTPROFS.TabIndex = 201
        Me.TXTPROFS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXTCA1S
        '
        Me.TXTCA1S.AcceptsReturn = True
        Me.TXTCA1S.BackColor = System.Drawing.SystemColors.Window
        Me.TXTCA1S.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTCA1S.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTCA1S.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTCA1S.Location = New System.Drawing.Point(114, 48)
        Me.TXTCA1S.MaxLength = 2
        Me.TXTCA1S.Name = "TXTCA1S"
        Me.TXTCA1S.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTCA1S.Size = New System.Drawing.Size(34, 24)
        Me.TXTCA1S.TabIndex = 203
        '
        'TXTGO1S
        '
        Me.TXTGO1S.AcceptsReturn = True
        Me.TXTGO1S.BackColor = System.Drawing.SystemColors.Window
        Me.TXTGO1S.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTGO1S.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTGO1S.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTGO1S.Location = New System.Drawing.Point(66, 48)
        Me.TXTGO1S.MaxLength = 2
        Me.TXTGO1S.Name = "TXTGO1S"
        Me.TXTGO1S.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTGO1S.Size = New System.Drawing.Size(34, 24)
        Me.TXTGO1S.TabIndex = 202
        '
        'TXTCA2S
        '
        Me.TXTCA2S.AcceptsReturn = True
        Me.TXTCA2S.BackColor = System.Drawing.SystemColors.Window
        Me.TXTCA2S.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTCA2S.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTCA2S.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTCA2S.Location = New System.Drawing.Point(226, 48)
        Me.TXTCA2S.MaxLength = 2
        Me.TXTCA2S.Name = "TXTCA2S"
        Me.TXTCA2S.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTCA2S.Size = New System.Drawing.Size(34, 24)
        Me.TXTCA2S.TabIndex = 205
        '
        'TXTGO2S
        '
        Me.TXTGO2S.AcceptsReturn = True
        Me.TXTGO2S.BackColor = System.Drawing.SystemColors.Window
        Me.TXTGO2S.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTGO2S.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTGO2S.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTGO2S.Location = New System.Drawing.Point(178, 48)
        Me.TXTGO2S.MaxLength = 2
        Me.TXTGO2S.Name = "TXTGO2S"
        Me.TXTGO2S.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTGO2S.Size = New System.Drawing.Size(34, 24)
        Me.TXTGO2S.TabIndex = 204
        '
        'TXTCA3S
        '
        Me.TXTCA3S.AcceptsReturn = True
        Me.TXTCA3S.BackColor = System.Drawing.SystemColors.Window
        Me.TXTCA3S.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTCA3S.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTCA3S.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTCA3S.Location = New System.Drawing.Point(330, 48)
        Me.TXTCA3S.MaxLength = 2
        Me.TXTCA3S.Name = "TXTCA3S"
        Me.TXTCA3S.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTCA3S.Size = New System.Drawing.Size(34, 24)
        Me.TXTCA3S.TabIndex = 207
        '
        'TXTGO3S
        '
        Me.TXTGO3S.AcceptsReturn = True
        Me.TXTGO3S.BackColor = System.Drawing.SystemColors.Window
        Me.TXTGO3S.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTGO3S.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTGO3S.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTGO3S.Location = New System.Drawing.Point(282, 48)
        Me.TXTGO3S.MaxLength = 2
        Me.TXTGO3S.Name = "TXTGO3S"
        Me.TXTGO3S.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTGO3S.Size = New System.Drawing.Size(34, 24)
        Me.TXTGO3S.TabIndex = 206
        '
        'LBGOLPES
        '
        Me.LBGOLPES.BackColor = System.Drawing.SystemColors.Window
        Me.LBGOLPES.Cursor = System.Windows.Forms.Cursors.Default
        Me.LBGOLPES.Font = New System.Drawing.Font("Monospac821 BT", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBGOLPES.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LBGOLPES.ItemHeight = 16
        Me.LBGOLPES.Location = New System.Drawing.Point(10, 80)
        Me.LBGOLPES.Name = "LBGOLPES"
        Me.LBGOLPES.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBGOLPES.Size = New System.Drawing.Size(407, 228)
        Me.LBGOLPES.TabIndex = 95
        '
        'CMDOK
        '
        Me.CMDOK.BackColor = System.Drawing.SystemColors.Control
        Me.CMDOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMDOK.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CMDOK.Location = New System.Drawing.Point(370, 48)
        Me.CMDOK.Name = "CMDOK"
        Me.CMDOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMDOK.Size = New System.Drawing.Size(48, 24)
        Me.CMDOK.TabIndex = 208
        Me.CMDOK.Text = "OK"
        Me.CMDOK.UseVisualStyleBackColor = False
        '
        'CMDDEL
        '
        Me.CMDDEL.BackColor = System.Drawing.SystemColors.Control
        Me.CMDDEL.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMDDEL.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDDEL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CMDDEL.Location = New System.Drawing.Point(426, 48)
        Me.CMDDEL.Name = "CMDDEL"
        Me.CMDDEL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMDDEL.Size = New System.Drawing.Size(48, 24)
        Me.CMDDEL.TabIndex = 210
        Me.CMDDEL.Text = "DEL"
        Me.CMDDEL.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(66, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(80, 16)
        Me.Label14.TabIndex = 84
        Me.Label14.Text = "GOLPES /    CM"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(10, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(40, 16)
        Me.Label12.TabIndex = 85
        Me.Label12.Text = "PROF."
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(106, 48)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(12, 16)
        Me.Label28.TabIndex = 86
        Me.Label28.Text = "/"
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(178, 24)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(80, 16)
        Me.Label29.TabIndex = 89
        Me.Label29.Text = "GOLPES /   CM"
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(218, 48)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(12, 16)
        Me.Label30.TabIndex = 90
        Me.Label30.Text = "/"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(282, 24)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(80, 16)
        Me.Label31.TabIndex = 91
        Me.Label31.Text = "GOLPES /    CM"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(322, 48)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(12, 16)
        Me.Label32.TabIndex = 94
        Me.Label32.Text = "/"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.CMDVIDEO)
        Me.Frame4.Controls.Add(Me.CMDSAIR)
        Me.Frame4.Controls.Add(Me.CMDDESENHAR)
        Me.Frame4.Controls.Add(Me.CMDSALVARDADOS)
        Me.Frame4.Controls.Add(Me.CMDABRIRDADOS)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(14, 434)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(534, 64)
        Me.Frame4.TabIndex = 98
        Me.Frame4.TabStop = False
        '
        'CMDVIDEO
        '
        Me.CMDVIDEO.BackColor = System.Drawing.SystemColors.Control
        Me.CMDVIDEO.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMDVIDEO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CMDVIDEO.Location = New System.Drawing.Point(354, 16)
        Me.CMDVIDEO.Name = "CMDVIDEO"
        Me.CMDVIDEO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMDVIDEO.Size = New System.Drawing.Size(76, 40)
        Me.CMDVIDEO.TabIndex = 103
        Me.CMDVIDEO.Text = "VIDEO"
        Me.CMDVIDEO.UseVisualStyleBackColor = False
        '
        'CMDSAIR
        '
        Me.CMDSAIR.BackColor = System.Drawing.SystemColors.Control
        Me.CMDSAIR.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMDSAIR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CMDSAIR.Location = New System.Drawing.Point(442, 16)
        Me.CMDSAIR.Name = "CMDSAIR"
        Me.CMDSAIR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMDSAIR.Size = New System.Drawing.Size(76, 40)
        Me.CMDSAIR.TabIndex = 99
        Me.CMDSAIR.Text = "SAIR"
        Me.CMDSAIR.UseVisualStyleBackColor = False
        '
        'CMDDESENHAR
        '
        Me.CMDDESENHAR.BackColor = System.Drawing.SystemColors.Control
        Me.CMDDESENHAR.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMDDESENHAR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CMDDESENHAR.Location = New System.Drawing.Point(221, 16)
        Me.CMDDESENHAR.Name = "CMDDESENHAR"
        Me.CMDDESENHAR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMDDESENHAR.Size = New System.Drawing.Size(76, 40)
        Me.CMDDESENHAR.TabIndex = 100
        Me.CMDDESENHAR.Text = "DESENHAR"
        Me.CMDDESENHAR.UseVisualStyleBackColor = False
        '
        'CMDSALVARDADOS
        '
        Me.CMDSALVARDADOS.BackColor = System.Drawing.SystemColors.Control
        Me.CMDSALVARDADOS.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMDSALVARDADOS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CMDSALVARDADOS.Location = New System.Drawing.Point(115, 16)
        Me.CMDSALVARDADOS.Name = "CMDSALVARDADOS"
        Me.CMDSALVARDADOS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMDSALVARDADOS.Size = New System.Drawing.Size(76, 40)
        Me.CMDSALVARDADOS.TabIndex = 101
        Me.CMDSALVARDADOS.Text = "SALVAR"
        Me.CMDSALVARDADOS.UseVisualStyleBackColor = False
        '
        'CMDABRIRDADOS
        '
        Me.CMDABRIRDADOS.BackColor = System.Drawing.SystemColors.Control
        Me.CMDABRIRDADOS.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMDABRIRDADOS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CMDABRIRDADOS.Location = New System.Drawing.Point(10, 16)
        Me.CMDABRIRDADOS.Name = "CMDABRIRDADOS"
        Me.CMDABRIRDADOS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMDABRIRDADOS.Size = New System.Drawing.Size(76, 40)
        Me.CMDABRIRDADOS.TabIndex = 102
        Me.CMDABRIRDADOS.Text = "ABRIR"
        Me.CMDABRIRDADOS.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'FormSONDAGEM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(558, 510)
        Me.Controls.Add(Me.FRMSONDAGEM)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSONDAGEM"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.FRMSONDAGEM.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
