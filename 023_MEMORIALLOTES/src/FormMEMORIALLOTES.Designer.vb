<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMEMORIALLOTES
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents FRMLOTEAMENTO As System.Windows.Forms.GroupBox
	Public WithEvents TXTDESCRICAO As System.Windows.Forms.TextBox
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents TXTLOCAL As System.Windows.Forms.TextBox
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents TXTUF As System.Windows.Forms.TextBox
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents TXTMUNICIPIO As System.Windows.Forms.TextBox
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents TXTPROPRIETARIO As System.Windows.Forms.TextBox
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents TXTCREATECNICO As System.Windows.Forms.TextBox
	Public WithEvents Label20 As System.Windows.Forms.Label
	Public WithEvents TXTTITUTECNICO As System.Windows.Forms.TextBox
	Public WithEvents Label21 As System.Windows.Forms.Label
	Public WithEvents TXTRESPTECNICO As System.Windows.Forms.TextBox
	Public WithEvents Label22 As System.Windows.Forms.Label
	Public WithEvents TXTCOMARCA As System.Windows.Forms.TextBox
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents TXTMATRICULA As System.Windows.Forms.TextBox
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents TXTLTAREAM2 As System.Windows.Forms.TextBox
	Public WithEvents Label23 As System.Windows.Forms.Label
	Public WithEvents TXTLTAREAHA As System.Windows.Forms.TextBox
	Public WithEvents Label24 As System.Windows.Forms.Label
	Public WithEvents TXTLTDATA As System.Windows.Forms.TextBox
	Public WithEvents Label25 As System.Windows.Forms.Label
	Public WithEvents FRMLOTEAR As System.Windows.Forms.GroupBox
	Public WithEvents CMDMEMORIAL As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents ComboBox2 As System.Windows.Forms.ComboBox
	Public WithEvents CMDATUESCALA As System.Windows.Forms.Button
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents ComboBox1 As System.Windows.Forms.ComboBox
	Public WithEvents CMDCONFRONTANTES As System.Windows.Forms.Button
	Public WithEvents CMDEDITALOTES As System.Windows.Forms.Button
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents ComboBox3 As System.Windows.Forms.ComboBox
	Public WithEvents TXTUSO As System.Windows.Forms.TextBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents TXTCPFCNPJ As System.Windows.Forms.TextBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents TXTDESENHISTA As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents CMDSAIR As System.Windows.Forms.Button
	Public WithEvents CMDVIDEO As System.Windows.Forms.Button
	Public WithEvents CMDCADASTRO As System.Windows.Forms.Button
	Public WithEvents CMDLOCALIZALOTE As System.Windows.Forms.Button
	Public WithEvents CMDLOTES2 As System.Windows.Forms.Button
	Public WithEvents CMDIDLOTES1 As System.Windows.Forms.Button
	Friend WithEvents CHKOBSERVA As CheckBox
	Public WithEvents Label6 As Label
	Public WithEvents ComboBox4 As ComboBox
	Public WithEvents Label8 As Label
	Public WithEvents Label7 As Label
	Public WithEvents ComboBox6 As ComboBox
	Public WithEvents ComboBox5 As ComboBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.FRMLOTEAMENTO = New System.Windows.Forms.GroupBox()
        Me.CMDSAIR = New System.Windows.Forms.Button()
        Me.CMDVIDEO = New System.Windows.Forms.Button()
        Me.CMDCADASTRO = New System.Windows.Forms.Button()
        Me.CMDLOCALIZALOTE = New System.Windows.Forms.Button()
        Me.TXTUSO = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TXTCPFCNPJ = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TXTDESENHISTA = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TXTLTDATA = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TXTLTAREAHA = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TXTLTAREAM2 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TXTCREATECNICO = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TXTTITUTECNICO = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TXTRESPTECNICO = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TXTCOMARCA = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TXTMATRICULA = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TXTUF = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TXTMUNICIPIO = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TXTPROPRIETARIO = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TXTLOCAL = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TXTDESCRICAO = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.FRMLOTEAR = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.CHKOBSERVA = New System.Windows.Forms.CheckBox()
        Me.CMDLOTES2 = New System.Windows.Forms.Button()
        Me.CMDIDLOTES1 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.CMDEDITALOTES = New System.Windows.Forms.Button()
        Me.CMDCONFRONTANTES = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.CMDATUESCALA = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.CMDMEMORIAL = New System.Windows.Forms.Button()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.FRMLOTEAMENTO.SuspendLayout()
        Me.FRMLOTEAR.SuspendLayout()
        Me.SuspendLayout()
        '
        'FRMLOTEAMENTO
        '
        Me.FRMLOTEAMENTO.BackColor = System.Drawing.SystemColors.Control
        Me.FRMLOTEAMENTO.Controls.Add(Me.CMDSAIR)
        Me.FRMLOTEAMENTO.Controls.Add(Me.CMDVIDEO)
        Me.FRMLOTEAMENTO.Controls.Add(Me.CMDCADASTRO)
        Me.FRMLOTEAMENTO.Controls.Add(Me.CMDLOCALIZALOTE)
        Me.FRMLOTEAMENTO.Controls.Add(Me.TXTUSO)
        Me.FRMLOTEAMENTO.Controls.Add(Me.Label5)
        Me.FRMLOTEAMENTO.Controls.Add(Me.TXTCPFCNPJ)
        Me.FRMLOTEAMENTO.Controls.Add(Me.Label4)
        Me.FRMLOTEAMENTO.Controls.Add(Me.TXTDESENHISTA)
        Me.FRMLOTEAMENTO.Controls.Add(Me.Label2)
        Me.FRMLOTEAMENTO.Controls.Add(Me.TXTLTDATA)
        Me.FRMLOTEAMENTO.Controls.Add(Me.Label25)
        Me.FRMLOTEAMENTO.Controls.Add(Me.TXTLTAREAHA)
        Me.FRMLOTEAMENTO.Controls.Add(Me.Label24)
        Me.FRMLOTEAMENTO.Controls.Add(Me.TXTLTAREAM2)
        Me.FRMLOTEAMENTO.Controls.Add(Me.Label23)
        Me.FRMLOTEAMENTO.Controls.Add(Me.TXTCREATECNICO)
        Me.FRMLOTEAMENTO.Controls.Add(Me.Label20)
        Me.FRMLOTEAMENTO.Controls.Add(Me.TXTTITUTECNICO)
        Me.FRMLOTEAMENTO.Controls.Add(Me.Label21)
        Me.FRMLOTEAMENTO.Controls.Add(Me.TXTRESPTECNICO)
        Me.FRMLOTEAMENTO.Controls.Add(Me.Label22)
        Me.FRMLOTEAMENTO.Controls.Add(Me.TXTCOMARCA)
        Me.FRMLOTEAMENTO.Controls.Add(Me.Label17)
        Me.FRMLOTEAMENTO.Controls.Add(Me.TXTMATRICULA)
        Me.FRMLOTEAMENTO.Controls.Add(Me.Label18)
        Me.FRMLOTEAMENTO.Controls.Add(Me.TXTUF)
        Me.FRMLOTEAMENTO.Controls.Add(Me.Label16)
        Me.FRMLOTEAMENTO.Controls.Add(Me.TXTMUNICIPIO)
        Me.FRMLOTEAMENTO.Controls.Add(Me.Label14)
        Me.FRMLOTEAMENTO.Controls.Add(Me.TXTPROPRIETARIO)
        Me.FRMLOTEAMENTO.Controls.Add(Me.Label13)
        Me.FRMLOTEAMENTO.Controls.Add(Me.TXTLOCAL)
        Me.FRMLOTEAMENTO.Controls.Add(Me.Label12)
        Me.FRMLOTEAMENTO.Controls.Add(Me.TXTDESCRICAO)
        Me.FRMLOTEAMENTO.Controls.Add(Me.Label11)
        Me.FRMLOTEAMENTO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FRMLOTEAMENTO.Location = New System.Drawing.Point(230, 9)
        Me.FRMLOTEAMENTO.Name = "FRMLOTEAMENTO"
        Me.FRMLOTEAMENTO.Padding = New System.Windows.Forms.Padding(0)
        Me.FRMLOTEAMENTO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FRMLOTEAMENTO.Size = New System.Drawing.Size(435, 466)
        Me.FRMLOTEAMENTO.TabIndex = 6
        Me.FRMLOTEAMENTO.TabStop = False
        '
        'CMDSAIR
        '
        Me.CMDSAIR.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.CMDSAIR.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMDSAIR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CMDSAIR.Location = New System.Drawing.Point(345, 417)
        Me.CMDSAIR.Name = "CMDSAIR"
        Me.CMDSAIR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMDSAIR.Size = New System.Drawing.Size(85, 35)
        Me.CMDSAIR.TabIndex = 37
        Me.CMDSAIR.Text = "SAIR"
        Me.CMDSAIR.UseVisualStyleBackColor = False
        '
        'CMDVIDEO
        '
        Me.CMDVIDEO.BackColor = System.Drawing.SystemColors.Control
        Me.CMDVIDEO.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMDVIDEO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CMDVIDEO.Location = New System.Drawing.Point(261, 417)
        Me.CMDVIDEO.Name = "CMDVIDEO"
        Me.CMDVIDEO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMDVIDEO.Size = New System.Drawing.Size(75, 35)
        Me.CMDVIDEO.TabIndex = 36
        Me.CMDVIDEO.Text = "VIDEO"
        Me.CMDVIDEO.UseVisualStyleBackColor = False
        '
        'CMDCADASTRO
        '
        Me.CMDCADASTRO.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.CMDCADASTRO.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMDCADASTRO.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDCADASTRO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CMDCADASTRO.Location = New System.Drawing.Point(141, 417)
        Me.CMDCADASTRO.Name = "CMDCADASTRO"
        Me.CMDCADASTRO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMDCADASTRO.Size = New System.Drawing.Size(110, 35)
        Me.CMDCADASTRO.TabIndex = 35
        Me.CMDCADASTRO.Text = "CADASTRO"
        Me.CMDCADASTRO.UseVisualStyleBackColor = False
        '
        'CMDLOCALIZALOTE
        '
        Me.CMDLOCALIZALOTE.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.CMDLOCALIZALOTE.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMDLOCALIZALOTE.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDLOCALIZALOTE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CMDLOCALIZALOTE.Location = New System.Drawing.Point(8, 417)
        Me.CMDLOCALIZALOTE.Name = "CMDLOCALIZALOTE"
        Me.CMDLOCALIZALOTE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMDLOCALIZALOTE.Size = New System.Drawing.Size(120, 35)
        Me.CMDLOCALIZALOTE.TabIndex = 34
        Me.CMDLOCALIZALOTE.Text = "LOCALIZAR LOTE"
        Me.CMDLOCALIZALOTE.UseVisualStyleBackColor = False
        '
        'TXTUSO
        '
        Me.TXTUSO.AcceptsReturn = True
        Me.TXTUSO.BackColor = System.Drawing.SystemColors.Window
        Me.TXTUSO.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTUSO.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTUSO.Location = New System.Drawing.Point(8, 160)
        Me.TXTUSO.MaxLength = 0
        Me.TXTUSO.Name = "TXTUSO"
        Me.TXTUSO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTUSO.Size = New System.Drawing.Size(424, 21)
        Me.TXTUSO.TabIndex = 32
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(5, 143)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(150, 16)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Uso:"
        '
        'TXTCPFCNPJ
        '
        Me.TXTCPFCNPJ.AcceptsReturn = True
        Me.TXTCPFCNPJ.BackColor = System.Drawing.SystemColors.Window
        Me.TXTCPFCNPJ.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTCPFCNPJ.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTCPFCNPJ.Location = New System.Drawing.Point(300, 70)
        Me.TXTCPFCNPJ.MaxLength = 0
        Me.TXTCPFCNPJ.Name = "TXTCPFCNPJ"
        Me.TXTCPFCNPJ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTCPFCNPJ.Size = New System.Drawing.Size(132, 21)
        Me.TXTCPFCNPJ.TabIndex = 30
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(302, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(84, 16)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "CPF/CNPJ:"
        '
        'TXTDESENHISTA
        '
        Me.TXTDESENHISTA.AcceptsReturn = True
        Me.TXTDESENHISTA.BackColor = System.Drawing.SystemColors.Window
        Me.TXTDESENHISTA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTDESENHISTA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTDESENHISTA.Location = New System.Drawing.Point(8, 306)
        Me.TXTDESENHISTA.MaxLength = 0
        Me.TXTDESENHISTA.Name = "TXTDESENHISTA"
        Me.TXTDESENHISTA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTDESENHISTA.Size = New System.Drawing.Size(131, 21)
        Me.TXTDESENHISTA.TabIndex = 28
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(5, 289)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(132, 16)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Desenhista:"
        '
        'TXTLTDATA
        '
        Me.TXTLTDATA.AcceptsReturn = True
        Me.TXTLTDATA.BackColor = System.Drawing.SystemColors.Window
        Me.TXTLTDATA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTLTDATA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTLTDATA.Location = New System.Drawing.Point(141, 306)
        Me.TXTLTDATA.MaxLength = 0
        Me.TXTLTDATA.Name = "TXTLTDATA"
        Me.TXTLTDATA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTLTDATA.Size = New System.Drawing.Size(99, 21)
        Me.TXTLTDATA.TabIndex = 12
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(141, 292)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(97, 16)
        Me.Label25.TabIndex = 27
        Me.Label25.Text = "Data:"
        '
        'TXTLTAREAHA
        '
        Me.TXTLTAREAHA.AcceptsReturn = True
        Me.TXTLTAREAHA.BackColor = System.Drawing.SystemColors.Window
        Me.TXTLTAREAHA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTLTAREAHA.Enabled = False
        Me.TXTLTAREAHA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTLTAREAHA.Location = New System.Drawing.Point(341, 306)
        Me.TXTLTAREAHA.MaxLength = 0
        Me.TXTLTAREAHA.Name = "TXTLTAREAHA"
        Me.TXTLTAREAHA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTLTAREAHA.Size = New System.Drawing.Size(89, 21)
        Me.TXTLTAREAHA.TabIndex = 11
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(343, 292)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(87, 16)
        Me.Label24.TabIndex = 25
        Me.Label24.Text = "Area (ha):"
        '
        'TXTLTAREAM2
        '
        Me.TXTLTAREAM2.AcceptsReturn = True
        Me.TXTLTAREAM2.BackColor = System.Drawing.SystemColors.Window
        Me.TXTLTAREAM2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTLTAREAM2.Enabled = False
        Me.TXTLTAREAM2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTLTAREAM2.Location = New System.Drawing.Point(244, 306)
        Me.TXTLTAREAM2.MaxLength = 0
        Me.TXTLTAREAM2.Name = "TXTLTAREAM2"
        Me.TXTLTAREAM2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTLTAREAM2.Size = New System.Drawing.Size(88, 21)
        Me.TXTLTAREAM2.TabIndex = 10
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(243, 292)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(75, 16)
        Me.Label23.TabIndex = 23
        Me.Label23.Text = "Area (m²):"
        '
        'TXTCREATECNICO
        '
        Me.TXTCREATECNICO.AcceptsReturn = True
        Me.TXTCREATECNICO.BackColor = System.Drawing.SystemColors.Window
        Me.TXTCREATECNICO.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTCREATECNICO.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTCREATECNICO.Location = New System.Drawing.Point(301, 260)
        Me.TXTCREATECNICO.MaxLength = 0
        Me.TXTCREATECNICO.Name = "TXTCREATECNICO"
        Me.TXTCREATECNICO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTCREATECNICO.Size = New System.Drawing.Size(129, 21)
        Me.TXTCREATECNICO.TabIndex = 9
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(298, 243)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(107, 16)
        Me.Label20.TabIndex = 19
        Me.Label20.Text = "CREA:"
        '
        'TXTTITUTECNICO
        '
        Me.TXTTITUTECNICO.AcceptsReturn = True
        Me.TXTTITUTECNICO.BackColor = System.Drawing.SystemColors.Window
        Me.TXTTITUTECNICO.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTTITUTECNICO.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTTITUTECNICO.Location = New System.Drawing.Point(142, 260)
        Me.TXTTITUTECNICO.MaxLength = 0
        Me.TXTTITUTECNICO.Name = "TXTTITUTECNICO"
        Me.TXTTITUTECNICO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTTITUTECNICO.Size = New System.Drawing.Size(148, 21)
        Me.TXTTITUTECNICO.TabIndex = 8
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(144, 243)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(126, 16)
        Me.Label21.TabIndex = 17
        Me.Label21.Text = "Titulo do Responsável:"
        '
        'TXTRESPTECNICO
        '
        Me.TXTRESPTECNICO.AcceptsReturn = True
        Me.TXTRESPTECNICO.BackColor = System.Drawing.SystemColors.Window
        Me.TXTRESPTECNICO.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTRESPTECNICO.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTRESPTECNICO.Location = New System.Drawing.Point(8, 260)
        Me.TXTRESPTECNICO.MaxLength = 0
        Me.TXTRESPTECNICO.Name = "TXTRESPTECNICO"
        Me.TXTRESPTECNICO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTRESPTECNICO.Size = New System.Drawing.Size(131, 21)
        Me.TXTRESPTECNICO.TabIndex = 7
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(5, 243)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(134, 16)
        Me.Label22.TabIndex = 15
        Me.Label22.Text = "Responsável Técnico:"
        '
        'TXTCOMARCA
        '
        Me.TXTCOMARCA.AcceptsReturn = True
        Me.TXTCOMARCA.BackColor = System.Drawing.SystemColors.Window
        Me.TXTCOMARCA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTCOMARCA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTCOMARCA.Location = New System.Drawing.Point(300, 210)
        Me.TXTCOMARCA.MaxLength = 0
        Me.TXTCOMARCA.Name = "TXTCOMARCA"
        Me.TXTCOMARCA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTCOMARCA.Size = New System.Drawing.Size(132, 21)
        Me.TXTCOMARCA.TabIndex = 6
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(297, 192)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(84, 16)
        Me.Label17.TabIndex = 13
        Me.Label17.Text = "Comarca:"
        '
        'TXTMATRICULA
        '
        Me.TXTMATRICULA.AcceptsReturn = True
        Me.TXTMATRICULA.BackColor = System.Drawing.SystemColors.Window
        Me.TXTMATRICULA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTMATRICULA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTMATRICULA.Location = New System.Drawing.Point(185, 210)
        Me.TXTMATRICULA.MaxLength = 0
        Me.TXTMATRICULA.Name = "TXTMATRICULA"
        Me.TXTMATRICULA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTMATRICULA.Size = New System.Drawing.Size(105, 21)
        Me.TXTMATRICULA.TabIndex = 5
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(187, 192)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(103, 16)
        Me.Label18.TabIndex = 11
        Me.Label18.Text = "Matricula:"
        '
        'TXTUF
        '
        Me.TXTUF.AcceptsReturn = True
        Me.TXTUF.BackColor = System.Drawing.SystemColors.Window
        Me.TXTUF.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTUF.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTUF.Location = New System.Drawing.Point(141, 210)
        Me.TXTUF.MaxLength = 2
        Me.TXTUF.Name = "TXTUF"
        Me.TXTUF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTUF.Size = New System.Drawing.Size(40, 21)
        Me.TXTUF.TabIndex = 4
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(141, 192)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(44, 16)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "U.F.:"
        '
        'TXTMUNICIPIO
        '
        Me.TXTMUNICIPIO.AcceptsReturn = True
        Me.TXTMUNICIPIO.BackColor = System.Drawing.SystemColors.Window
        Me.TXTMUNICIPIO.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTMUNICIPIO.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTMUNICIPIO.Location = New System.Drawing.Point(8, 210)
        Me.TXTMUNICIPIO.MaxLength = 0
        Me.TXTMUNICIPIO.Name = "TXTMUNICIPIO"
        Me.TXTMUNICIPIO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTMUNICIPIO.Size = New System.Drawing.Size(131, 21)
        Me.TXTMUNICIPIO.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(5, 192)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(134, 16)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "Municipio:"
        '
        'TXTPROPRIETARIO
        '
        Me.TXTPROPRIETARIO.AcceptsReturn = True
        Me.TXTPROPRIETARIO.BackColor = System.Drawing.SystemColors.Window
        Me.TXTPROPRIETARIO.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTPROPRIETARIO.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTPROPRIETARIO.Location = New System.Drawing.Point(8, 70)
        Me.TXTPROPRIETARIO.MaxLength = 0
        Me.TXTPROPRIETARIO.Name = "TXTPROPRIETARIO"
        Me.TXTPROPRIETARIO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTPROPRIETARIO.Size = New System.Drawing.Size(282, 21)
        Me.TXTPROPRIETARIO.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(5, 55)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(150, 16)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Proprietário:"
        '
        'TXTLOCAL
        '
        Me.TXTLOCAL.AcceptsReturn = True
        Me.TXTLOCAL.BackColor = System.Drawing.SystemColors.Window
        Me.TXTLOCAL.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTLOCAL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTLOCAL.Location = New System.Drawing.Point(8, 115)
        Me.TXTLOCAL.MaxLength = 0
        Me.TXTLOCAL.Name = "TXTLOCAL"
        Me.TXTLOCAL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTLOCAL.Size = New System.Drawing.Size(424, 21)
        Me.TXTLOCAL.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(5, 98)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(150, 16)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Local:"
        '
        'TXTDESCRICAO
        '
        Me.TXTDESCRICAO.AcceptsReturn = True
        Me.TXTDESCRICAO.BackColor = System.Drawing.SystemColors.Window
        Me.TXTDESCRICAO.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTDESCRICAO.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTDESCRICAO.Location = New System.Drawing.Point(6, 27)
        Me.TXTDESCRICAO.MaxLength = 0
        Me.TXTDESCRICAO.Name = "TXTDESCRICAO"
        Me.TXTDESCRICAO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTDESCRICAO.Size = New System.Drawing.Size(424, 21)
        Me.TXTDESCRICAO.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 11)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(150, 16)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Descrição:"
        '
        'FRMLOTEAR
        '
        Me.FRMLOTEAR.BackColor = System.Drawing.SystemColors.ControlLight
        Me.FRMLOTEAR.Controls.Add(Me.Label8)
        Me.FRMLOTEAR.Controls.Add(Me.Label7)
        Me.FRMLOTEAR.Controls.Add(Me.ComboBox6)
        Me.FRMLOTEAR.Controls.Add(Me.ComboBox5)
        Me.FRMLOTEAR.Controls.Add(Me.Label6)
        Me.FRMLOTEAR.Controls.Add(Me.ComboBox4)
        Me.FRMLOTEAR.Controls.Add(Me.CHKOBSERVA)
        Me.FRMLOTEAR.Controls.Add(Me.CMDLOTES2)
        Me.FRMLOTEAR.Controls.Add(Me.CMDIDLOTES1)
        Me.FRMLOTEAR.Controls.Add(Me.Label3)
        Me.FRMLOTEAR.Controls.Add(Me.ComboBox3)
        Me.FRMLOTEAR.Controls.Add(Me.CMDEDITALOTES)
        Me.FRMLOTEAR.Controls.Add(Me.CMDCONFRONTANTES)
        Me.FRMLOTEAR.Controls.Add(Me.Label1)
        Me.FRMLOTEAR.Controls.Add(Me.ComboBox2)
        Me.FRMLOTEAR.Controls.Add(Me.CMDATUESCALA)
        Me.FRMLOTEAR.Controls.Add(Me.Label10)
        Me.FRMLOTEAR.Controls.Add(Me.ComboBox1)
        Me.FRMLOTEAR.Controls.Add(Me.CMDMEMORIAL)
        Me.FRMLOTEAR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FRMLOTEAR.Location = New System.Drawing.Point(12, 9)
        Me.FRMLOTEAR.Name = "FRMLOTEAR"
        Me.FRMLOTEAR.Padding = New System.Windows.Forms.Padding(0)
        Me.FRMLOTEAR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FRMLOTEAR.Size = New System.Drawing.Size(212, 466)
        Me.FRMLOTEAR.TabIndex = 7
        Me.FRMLOTEAR.TabStop = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(7, 315)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(85, 13)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "Quadra:"
        '
        'ComboBox4
        '
        Me.ComboBox4.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.ComboBox4.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ComboBox4.Location = New System.Drawing.Point(7, 331)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox4.Size = New System.Drawing.Size(97, 24)
        Me.ComboBox4.TabIndex = 31
        '
        'CHKOBSERVA
        '
        Me.CHKOBSERVA.AutoSize = True
        Me.CHKOBSERVA.BackColor = System.Drawing.SystemColors.ControlLight
        Me.CHKOBSERVA.Location = New System.Drawing.Point(10, 57)
        Me.CHKOBSERVA.Name = "CHKOBSERVA"
        Me.CHKOBSERVA.Size = New System.Drawing.Size(150, 17)
        Me.CHKOBSERVA.TabIndex = 29
        Me.CHKOBSERVA.Text = "Observador Lado Externo"
        Me.CHKOBSERVA.UseVisualStyleBackColor = False
        '
        'CMDLOTES2
        '
        Me.CMDLOTES2.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.CMDLOTES2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMDLOTES2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDLOTES2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CMDLOTES2.Location = New System.Drawing.Point(5, 124)
        Me.CMDLOTES2.Name = "CMDLOTES2"
        Me.CMDLOTES2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMDLOTES2.Size = New System.Drawing.Size(201, 40)
        Me.CMDLOTES2.TabIndex = 28
        Me.CMDLOTES2.Text = "1-IDENTIFICAR LOTES:                >INDICAR PONTO INTERNO"
        Me.CMDLOTES2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMDLOTES2.UseVisualStyleBackColor = False
        '
        'CMDIDLOTES1
        '
        Me.CMDIDLOTES1.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.CMDIDLOTES1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMDIDLOTES1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDIDLOTES1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CMDIDLOTES1.Location = New System.Drawing.Point(5, 80)
        Me.CMDIDLOTES1.Name = "CMDIDLOTES1"
        Me.CMDIDLOTES1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMDIDLOTES1.Size = New System.Drawing.Size(201, 40)
        Me.CMDIDLOTES1.TabIndex = 27
        Me.CMDIDLOTES1.Text = "1-DENTIFICAR LOTES:                 >INDICAR PONTOS DOS LADOS"
        Me.CMDIDLOTES1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMDIDLOTES1.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(121, 315)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Escala A4=> 1:"
        '
        'ComboBox3
        '
        Me.ComboBox3.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.ComboBox3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ComboBox3.Location = New System.Drawing.Point(118, 331)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox3.Size = New System.Drawing.Size(88, 24)
        Me.ComboBox3.TabIndex = 21
        '
        'CMDEDITALOTES
        '
        Me.CMDEDITALOTES.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.CMDEDITALOTES.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMDEDITALOTES.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDEDITALOTES.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CMDEDITALOTES.Location = New System.Drawing.Point(5, 219)
        Me.CMDEDITALOTES.Name = "CMDEDITALOTES"
        Me.CMDEDITALOTES.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMDEDITALOTES.Size = New System.Drawing.Size(201, 40)
        Me.CMDEDITALOTES.TabIndex = 19
        Me.CMDEDITALOTES.Text = "3-EDITAR LOTES"
        Me.CMDEDITALOTES.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMDEDITALOTES.UseVisualStyleBackColor = False
        '
        'CMDCONFRONTANTES
        '
        Me.CMDCONFRONTANTES.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.CMDCONFRONTANTES.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMDCONFRONTANTES.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDCONFRONTANTES.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CMDCONFRONTANTES.Location = New System.Drawing.Point(5, 174)
        Me.CMDCONFRONTANTES.Name = "CMDCONFRONTANTES"
        Me.CMDCONFRONTANTES.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMDCONFRONTANTES.Size = New System.Drawing.Size(201, 40)
        Me.CMDCONFRONTANTES.TabIndex = 14
        Me.CMDCONFRONTANTES.Text = "2-CONFRONTANTES"
        Me.CMDCONFRONTANTES.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMDCONFRONTANTES.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(7, 271)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(168, 17)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "4-MODELOS DE MEMORIAL:"
        '
        'ComboBox2
        '
        Me.ComboBox2.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.ComboBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ComboBox2.Location = New System.Drawing.Point(7, 288)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox2.Size = New System.Drawing.Size(199, 24)
        Me.ComboBox2.TabIndex = 15
        '
        'CMDATUESCALA
        '
        Me.CMDATUESCALA.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.CMDATUESCALA.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMDATUESCALA.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDATUESCALA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CMDATUESCALA.Location = New System.Drawing.Point(100, 24)
        Me.CMDATUESCALA.Name = "CMDATUESCALA"
        Me.CMDATUESCALA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMDATUESCALA.Size = New System.Drawing.Size(106, 25)
        Me.CMDATUESCALA.TabIndex = 12
        Me.CMDATUESCALA.Text = "Atualizar"
        Me.CMDATUESCALA.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(7, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(150, 19)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Escala Loteamento=> 1:"
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.ComboBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ComboBox1.Location = New System.Drawing.Point(7, 24)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox1.Size = New System.Drawing.Size(79, 24)
        Me.ComboBox1.TabIndex = 11
        '
        'CMDMEMORIAL
        '
        Me.CMDMEMORIAL.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.CMDMEMORIAL.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMDMEMORIAL.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDMEMORIAL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CMDMEMORIAL.Location = New System.Drawing.Point(7, 417)
        Me.CMDMEMORIAL.Name = "CMDMEMORIAL"
        Me.CMDMEMORIAL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMDMEMORIAL.Size = New System.Drawing.Size(199, 40)
        Me.CMDMEMORIAL.TabIndex = 16
        Me.CMDMEMORIAL.Text = "5-GERAR MEMORIAL"
        Me.CMDMEMORIAL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMDMEMORIAL.UseVisualStyleBackColor = False
        '
        'ComboBox5
        '
        Me.ComboBox5.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.ComboBox5.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ComboBox5.Location = New System.Drawing.Point(7, 378)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox5.Size = New System.Drawing.Size(97, 24)
        Me.ComboBox5.TabIndex = 32
        '
        'ComboBox6
        '
        Me.ComboBox6.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.ComboBox6.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ComboBox6.Location = New System.Drawing.Point(118, 378)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox6.Size = New System.Drawing.Size(88, 24)
        Me.ComboBox6.TabIndex = 33
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(7, 362)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(51, 13)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "Fonte"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(121, 362)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(51, 13)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "Altura"
        '
        'FormMEMORIALLOTES
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(675, 482)
        Me.Controls.Add(Me.FRMLOTEAR)
        Me.Controls.Add(Me.FRMLOTEAMENTO)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormMEMORIALLOTES"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = ""
        Me.Text = "MEMORIAL DE LOTEAMENTOS"
        Me.TopMost = True
        Me.FRMLOTEAMENTO.ResumeLayout(False)
        Me.FRMLOTEAMENTO.PerformLayout()
        Me.FRMLOTEAR.ResumeLayout(False)
        Me.FRMLOTEAR.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
