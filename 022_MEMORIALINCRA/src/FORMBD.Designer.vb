<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FORMBD
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents BTNVOLTAR As System.Windows.Forms.Button
	<Global.System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.BTNVOLTAR = New System.Windows.Forms.Button()
		Me.TabControl1 = New System.Windows.Forms.TabControl()
		Me.TabImoveis = New System.Windows.Forms.TabPage()
		Me.LBXIM = New System.Windows.Forms.ListBox()
		Me.LBLAtrt = New System.Windows.Forms.Label()
		Me.TXTAtrt = New System.Windows.Forms.TextBox()
		Me.LBLCertifica = New System.Windows.Forms.Label()
		Me.TXTCertifica = New System.Windows.Forms.TextBox()
		Me.LBLCodigoIncra = New System.Windows.Forms.Label()
		Me.TXTCodigoIncra = New System.Windows.Forms.TextBox()
		Me.LBLCatorio = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.TXTComarca = New System.Windows.Forms.TextBox()
		Me.TXTMatricula = New System.Windows.Forms.TextBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.TXTEstado = New System.Windows.Forms.TextBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.TXTCartorio = New System.Windows.Forms.TextBox()
		Me.TXTMunicipio = New System.Windows.Forms.TextBox()
		Me.TXTProprietario = New System.Windows.Forms.TextBox()
		Me.TXTImovel = New System.Windows.Forms.TextBox()
		Me.TabProprietarios = New System.Windows.Forms.TabPage()
		Me.LBXPR = New System.Windows.Forms.ListBox()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.TXTConjucpf = New System.Windows.Forms.TextBox()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.TXTConjuidenti = New System.Windows.Forms.TextBox()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.TXTConjuge = New System.Windows.Forms.TextBox()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.TXTCpfcpj = New System.Windows.Forms.TextBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.TXTEndereco = New System.Windows.Forms.TextBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.TXTIdentifica = New System.Windows.Forms.TextBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.TXTProprieta = New System.Windows.Forms.TextBox()
		Me.TabResponsaveisTecnicos = New System.Windows.Forms.TabPage()
		Me.LBXRT = New System.Windows.Forms.ListBox()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.TXTCOD = New System.Windows.Forms.TextBox()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.TXTCR = New System.Windows.Forms.TextBox()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.TXTTitulo = New System.Windows.Forms.TextBox()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.TXTResptec = New System.Windows.Forms.TextBox()
		Me.TabVertices = New System.Windows.Forms.TabPage()
		Me.Label21 = New System.Windows.Forms.Label()
		Me.TXTVCZ = New System.Windows.Forms.TextBox()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.TXTVCY = New System.Windows.Forms.TextBox()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.TXTCX = New System.Windows.Forms.TextBox()
		Me.LBXVT = New System.Windows.Forms.ListBox()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.TXTVCOD = New System.Windows.Forms.TextBox()
		Me.BTNEDITAR = New System.Windows.Forms.Button()
		Me.BTNINCLUIR = New System.Windows.Forms.Button()
		Me.BTNEXCLUIR = New System.Windows.Forms.Button()
		Me.BTNSALVAR = New System.Windows.Forms.Button()
		Me.BTNIMP = New System.Windows.Forms.Button()
		Me.BTNEXP = New System.Windows.Forms.Button()
		Me.BTNVIDEO = New System.Windows.Forms.Button()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.Label23 = New System.Windows.Forms.Label()
		Me.TextBox1 = New System.Windows.Forms.TextBox()
		Me.Label24 = New System.Windows.Forms.Label()
		Me.TextBox2 = New System.Windows.Forms.TextBox()
		Me.Label25 = New System.Windows.Forms.Label()
		Me.TextBox3 = New System.Windows.Forms.TextBox()
		Me.Label26 = New System.Windows.Forms.Label()
		Me.TextBox4 = New System.Windows.Forms.TextBox()
		Me.Label27 = New System.Windows.Forms.Label()
		Me.TextBox5 = New System.Windows.Forms.TextBox()
		Me.Label28 = New System.Windows.Forms.Label()
		Me.TextBox6 = New System.Windows.Forms.TextBox()
		Me.TabControl1.SuspendLayout()
		Me.TabImoveis.SuspendLayout()
		Me.TabProprietarios.SuspendLayout()
		Me.TabResponsaveisTecnicos.SuspendLayout()
		Me.TabVertices.SuspendLayout()
		Me.SuspendLayout()
		'
		'BTNVOLTAR
		'
		Me.BTNVOLTAR.BackColor = System.Drawing.SystemColors.Control
		Me.BTNVOLTAR.Cursor = System.Windows.Forms.Cursors.Default
		Me.BTNVOLTAR.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BTNVOLTAR.Location = New System.Drawing.Point(593, 446)
		Me.BTNVOLTAR.Name = "BTNVOLTAR"
		Me.BTNVOLTAR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BTNVOLTAR.Size = New System.Drawing.Size(89, 29)
		Me.BTNVOLTAR.TabIndex = 109
		Me.BTNVOLTAR.Text = "VOLTAR"
		Me.BTNVOLTAR.UseVisualStyleBackColor = False
		'
		'TabControl1
		'
		Me.TabControl1.Controls.Add(Me.TabImoveis)
		Me.TabControl1.Controls.Add(Me.TabProprietarios)
		Me.TabControl1.Controls.Add(Me.TabResponsaveisTecnicos)
		Me.TabControl1.Controls.Add(Me.TabVertices)
		Me.TabControl1.Location = New System.Drawing.Point(12, 6)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(564, 469)
		Me.TabControl1.TabIndex = 1000
		'
		'TabImoveis
		'
		Me.TabImoveis.Controls.Add(Me.LBXIM)
		Me.TabImoveis.Controls.Add(Me.LBLAtrt)
		Me.TabImoveis.Controls.Add(Me.TXTAtrt)
		Me.TabImoveis.Controls.Add(Me.LBLCertifica)
		Me.TabImoveis.Controls.Add(Me.TXTCertifica)
		Me.TabImoveis.Controls.Add(Me.LBLCodigoIncra)
		Me.TabImoveis.Controls.Add(Me.TXTCodigoIncra)
		Me.TabImoveis.Controls.Add(Me.LBLCatorio)
		Me.TabImoveis.Controls.Add(Me.Label6)
		Me.TabImoveis.Controls.Add(Me.Label5)
		Me.TabImoveis.Controls.Add(Me.TXTComarca)
		Me.TabImoveis.Controls.Add(Me.TXTMatricula)
		Me.TabImoveis.Controls.Add(Me.Label4)
		Me.TabImoveis.Controls.Add(Me.TXTEstado)
		Me.TabImoveis.Controls.Add(Me.Label3)
		Me.TabImoveis.Controls.Add(Me.Label2)
		Me.TabImoveis.Controls.Add(Me.Label1)
		Me.TabImoveis.Controls.Add(Me.TXTCartorio)
		Me.TabImoveis.Controls.Add(Me.TXTMunicipio)
		Me.TabImoveis.Controls.Add(Me.TXTProprietario)
		Me.TabImoveis.Controls.Add(Me.TXTImovel)
		Me.TabImoveis.Location = New System.Drawing.Point(4, 26)
		Me.TabImoveis.Name = "TabImoveis"
		Me.TabImoveis.Padding = New System.Windows.Forms.Padding(3)
		Me.TabImoveis.Size = New System.Drawing.Size(556, 439)
		Me.TabImoveis.TabIndex = 0
		Me.TabImoveis.Text = "IMÓVEIS"
		Me.TabImoveis.UseVisualStyleBackColor = True
		'
		'LBXIM
		'
		Me.LBXIM.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LBXIM.FormattingEnabled = True
		Me.LBXIM.ItemHeight = 21
		Me.LBXIM.Location = New System.Drawing.Point(8, 12)
		Me.LBXIM.Name = "LBXIM"
		Me.LBXIM.Size = New System.Drawing.Size(514, 88)
		Me.LBXIM.TabIndex = 32
		'
		'LBLAtrt
		'
		Me.LBLAtrt.AutoSize = True
		Me.LBLAtrt.Location = New System.Drawing.Point(6, 383)
		Me.LBLAtrt.Name = "LBLAtrt"
		Me.LBLAtrt.Size = New System.Drawing.Size(31, 17)
		Me.LBLAtrt.TabIndex = 30
		Me.LBLAtrt.Text = "Atrt"
		'
		'TXTAtrt
		'
		Me.TXTAtrt.Location = New System.Drawing.Point(6, 399)
		Me.TXTAtrt.Name = "TXTAtrt"
		Me.TXTAtrt.ReadOnly = True
		Me.TXTAtrt.Size = New System.Drawing.Size(516, 24)
		Me.TXTAtrt.TabIndex = 17
		'
		'LBLCertifica
		'
		Me.LBLCertifica.AutoSize = True
		Me.LBLCertifica.Location = New System.Drawing.Point(4, 333)
		Me.LBLCertifica.Name = "LBLCertifica"
		Me.LBLCertifica.Size = New System.Drawing.Size(56, 17)
		Me.LBLCertifica.TabIndex = 28
		Me.LBLCertifica.Text = "Certifica"
		'
		'TXTCertifica
		'
		Me.TXTCertifica.Location = New System.Drawing.Point(4, 349)
		Me.TXTCertifica.Name = "TXTCertifica"
		Me.TXTCertifica.ReadOnly = True
		Me.TXTCertifica.Size = New System.Drawing.Size(516, 24)
		Me.TXTCertifica.TabIndex = 16
		'
		'LBLCodigoIncra
		'
		Me.LBLCodigoIncra.AutoSize = True
		Me.LBLCodigoIncra.Location = New System.Drawing.Point(4, 286)
		Me.LBLCodigoIncra.Name = "LBLCodigoIncra"
		Me.LBLCodigoIncra.Size = New System.Drawing.Size(86, 17)
		Me.LBLCodigoIncra.TabIndex = 26
		Me.LBLCodigoIncra.Text = "Código Incra"
		'
		'TXTCodigoIncra
		'
		Me.TXTCodigoIncra.Location = New System.Drawing.Point(4, 302)
		Me.TXTCodigoIncra.Name = "TXTCodigoIncra"
		Me.TXTCodigoIncra.ReadOnly = True
		Me.TXTCodigoIncra.Size = New System.Drawing.Size(516, 24)
		Me.TXTCodigoIncra.TabIndex = 15
		'
		'LBLCatorio
		'
		Me.LBLCatorio.AutoSize = True
		Me.LBLCatorio.Location = New System.Drawing.Point(3, 236)
		Me.LBLCatorio.Name = "LBLCatorio"
		Me.LBLCatorio.Size = New System.Drawing.Size(57, 17)
		Me.LBLCatorio.TabIndex = 24
		Me.LBLCatorio.Text = "Cartório"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Location = New System.Drawing.Point(371, 189)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(61, 17)
		Me.Label6.TabIndex = 23
		Me.Label6.Text = "Matricula"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Location = New System.Drawing.Point(205, 189)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(63, 17)
		Me.Label5.TabIndex = 21
		Me.Label5.Text = "Comarca"
		'
		'TXTComarca
		'
		Me.TXTComarca.Location = New System.Drawing.Point(207, 205)
		Me.TXTComarca.Name = "TXTComarca"
		Me.TXTComarca.ReadOnly = True
		Me.TXTComarca.Size = New System.Drawing.Size(147, 24)
		Me.TXTComarca.TabIndex = 12
		'
		'TXTMatricula
		'
		Me.TXTMatricula.Location = New System.Drawing.Point(373, 205)
		Me.TXTMatricula.Name = "TXTMatricula"
		Me.TXTMatricula.ReadOnly = True
		Me.TXTMatricula.Size = New System.Drawing.Size(147, 24)
		Me.TXTMatricula.TabIndex = 13
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(154, 189)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(50, 17)
		Me.Label4.TabIndex = 19
		Me.Label4.Text = "Estado"
		'
		'TXTEstado
		'
		Me.TXTEstado.Location = New System.Drawing.Point(156, 205)
		Me.TXTEstado.MaxLength = 2
		Me.TXTEstado.Name = "TXTEstado"
		Me.TXTEstado.ReadOnly = True
		Me.TXTEstado.Size = New System.Drawing.Size(38, 24)
		Me.TXTEstado.TabIndex = 11
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(1, 189)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(63, 17)
		Me.Label3.TabIndex = 17
		Me.Label3.Text = "Município"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(0, 144)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(78, 17)
		Me.Label2.TabIndex = 16
		Me.Label2.Text = "Proprietário"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(1, 103)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(49, 17)
		Me.Label1.TabIndex = 15
		Me.Label1.Text = "Imóvel"
		'
		'TXTCartorio
		'
		Me.TXTCartorio.Location = New System.Drawing.Point(3, 252)
		Me.TXTCartorio.Name = "TXTCartorio"
		Me.TXTCartorio.ReadOnly = True
		Me.TXTCartorio.Size = New System.Drawing.Size(517, 24)
		Me.TXTCartorio.TabIndex = 14
		'
		'TXTMunicipio
		'
		Me.TXTMunicipio.Location = New System.Drawing.Point(3, 205)
		Me.TXTMunicipio.Name = "TXTMunicipio"
		Me.TXTMunicipio.ReadOnly = True
		Me.TXTMunicipio.Size = New System.Drawing.Size(147, 24)
		Me.TXTMunicipio.TabIndex = 10
		'
		'TXTProprietario
		'
		Me.TXTProprietario.Location = New System.Drawing.Point(3, 158)
		Me.TXTProprietario.Name = "TXTProprietario"
		Me.TXTProprietario.ReadOnly = True
		Me.TXTProprietario.Size = New System.Drawing.Size(517, 24)
		Me.TXTProprietario.TabIndex = 9
		'
		'TXTImovel
		'
		Me.TXTImovel.Location = New System.Drawing.Point(3, 117)
		Me.TXTImovel.Name = "TXTImovel"
		Me.TXTImovel.ReadOnly = True
		Me.TXTImovel.Size = New System.Drawing.Size(517, 24)
		Me.TXTImovel.TabIndex = 8
		'
		'TabProprietarios
		'
		Me.TabProprietarios.Controls.Add(Me.LBXPR)
		Me.TabProprietarios.Controls.Add(Me.Label12)
		Me.TabProprietarios.Controls.Add(Me.TXTConjucpf)
		Me.TabProprietarios.Controls.Add(Me.Label13)
		Me.TabProprietarios.Controls.Add(Me.TXTConjuidenti)
		Me.TabProprietarios.Controls.Add(Me.Label11)
		Me.TabProprietarios.Controls.Add(Me.TXTConjuge)
		Me.TabProprietarios.Controls.Add(Me.Label10)
		Me.TabProprietarios.Controls.Add(Me.TXTCpfcpj)
		Me.TabProprietarios.Controls.Add(Me.Label9)
		Me.TabProprietarios.Controls.Add(Me.TXTEndereco)
		Me.TabProprietarios.Controls.Add(Me.Label8)
		Me.TabProprietarios.Controls.Add(Me.TXTIdentifica)
		Me.TabProprietarios.Controls.Add(Me.Label7)
		Me.TabProprietarios.Controls.Add(Me.TXTProprieta)
		Me.TabProprietarios.Location = New System.Drawing.Point(4, 26)
		Me.TabProprietarios.Name = "TabProprietarios"
		Me.TabProprietarios.Padding = New System.Windows.Forms.Padding(3)
		Me.TabProprietarios.Size = New System.Drawing.Size(556, 439)
		Me.TabProprietarios.TabIndex = 1
		Me.TabProprietarios.Text = "PROPRIETARIOS"
		Me.TabProprietarios.UseVisualStyleBackColor = True
		'
		'LBXPR
		'
		Me.LBXPR.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LBXPR.FormattingEnabled = True
		Me.LBXPR.ItemHeight = 21
		Me.LBXPR.Location = New System.Drawing.Point(6, 6)
		Me.LBXPR.Name = "LBXPR"
		Me.LBXPR.Size = New System.Drawing.Size(514, 88)
		Me.LBXPR.TabIndex = 32
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.Location = New System.Drawing.Point(306, 339)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(97, 17)
		Me.Label12.TabIndex = 28
		Me.Label12.Text = "Conjuge - CPF"
		'
		'TXTConjucpf
		'
		Me.TXTConjucpf.Location = New System.Drawing.Point(306, 355)
		Me.TXTConjucpf.Name = "TXTConjucpf"
		Me.TXTConjucpf.ReadOnly = True
		Me.TXTConjucpf.Size = New System.Drawing.Size(217, 24)
		Me.TXTConjucpf.TabIndex = 24
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.Location = New System.Drawing.Point(6, 339)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(149, 17)
		Me.Label13.TabIndex = 26
		Me.Label13.Text = "Conjuge - Identificação"
		'
		'TXTConjuidenti
		'
		Me.TXTConjuidenti.Location = New System.Drawing.Point(6, 355)
		Me.TXTConjuidenti.Name = "TXTConjuidenti"
		Me.TXTConjuidenti.ReadOnly = True
		Me.TXTConjuidenti.Size = New System.Drawing.Size(217, 24)
		Me.TXTConjuidenti.TabIndex = 23
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.Location = New System.Drawing.Point(6, 296)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(60, 17)
		Me.Label11.TabIndex = 24
		Me.Label11.Text = "Conjuge"
		'
		'TXTConjuge
		'
		Me.TXTConjuge.Location = New System.Drawing.Point(6, 312)
		Me.TXTConjuge.Name = "TXTConjuge"
		Me.TXTConjuge.ReadOnly = True
		Me.TXTConjuge.Size = New System.Drawing.Size(517, 24)
		Me.TXTConjuge.TabIndex = 22
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.Location = New System.Drawing.Point(306, 167)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(77, 17)
		Me.Label10.TabIndex = 22
		Me.Label10.Text = "CPF / CNPJ"
		'
		'TXTCpfcpj
		'
		Me.TXTCpfcpj.Location = New System.Drawing.Point(306, 183)
		Me.TXTCpfcpj.Name = "TXTCpfcpj"
		Me.TXTCpfcpj.ReadOnly = True
		Me.TXTCpfcpj.Size = New System.Drawing.Size(217, 24)
		Me.TXTCpfcpj.TabIndex = 20
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.Location = New System.Drawing.Point(6, 222)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(208, 17)
		Me.Label9.TabIndex = 20
		Me.Label9.Text = "Endereço completo / Localização"
		'
		'TXTEndereco
		'
		Me.TXTEndereco.Location = New System.Drawing.Point(6, 238)
		Me.TXTEndereco.Name = "TXTEndereco"
		Me.TXTEndereco.ReadOnly = True
		Me.TXTEndereco.Size = New System.Drawing.Size(517, 24)
		Me.TXTEndereco.TabIndex = 21
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.Location = New System.Drawing.Point(6, 167)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(84, 17)
		Me.Label8.TabIndex = 18
		Me.Label8.Text = "Identificação"
		'
		'TXTIdentifica
		'
		Me.TXTIdentifica.Location = New System.Drawing.Point(6, 183)
		Me.TXTIdentifica.Name = "TXTIdentifica"
		Me.TXTIdentifica.ReadOnly = True
		Me.TXTIdentifica.Size = New System.Drawing.Size(217, 24)
		Me.TXTIdentifica.TabIndex = 19
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.Location = New System.Drawing.Point(6, 118)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(78, 17)
		Me.Label7.TabIndex = 16
		Me.Label7.Text = "Proprietário"
		'
		'TXTProprieta
		'
		Me.TXTProprieta.Location = New System.Drawing.Point(6, 134)
		Me.TXTProprieta.Name = "TXTProprieta"
		Me.TXTProprieta.ReadOnly = True
		Me.TXTProprieta.Size = New System.Drawing.Size(517, 24)
		Me.TXTProprieta.TabIndex = 18
		'
		'TabResponsaveisTecnicos
		'
		Me.TabResponsaveisTecnicos.BackColor = System.Drawing.Color.WhiteSmoke
		Me.TabResponsaveisTecnicos.Controls.Add(Me.LBXRT)
		Me.TabResponsaveisTecnicos.Controls.Add(Me.Label17)
		Me.TabResponsaveisTecnicos.Controls.Add(Me.TXTCOD)
		Me.TabResponsaveisTecnicos.Controls.Add(Me.Label14)
		Me.TabResponsaveisTecnicos.Controls.Add(Me.TXTCR)
		Me.TabResponsaveisTecnicos.Controls.Add(Me.Label15)
		Me.TabResponsaveisTecnicos.Controls.Add(Me.TXTTitulo)
		Me.TabResponsaveisTecnicos.Controls.Add(Me.Label16)
		Me.TabResponsaveisTecnicos.Controls.Add(Me.TXTResptec)
		Me.TabResponsaveisTecnicos.Location = New System.Drawing.Point(4, 26)
		Me.TabResponsaveisTecnicos.Name = "TabResponsaveisTecnicos"
		Me.TabResponsaveisTecnicos.Size = New System.Drawing.Size(556, 439)
		Me.TabResponsaveisTecnicos.TabIndex = 2
		Me.TabResponsaveisTecnicos.Text = "RESPONSAVEIS TECNICOS"
		'
		'LBXRT
		'
		Me.LBXRT.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LBXRT.FormattingEnabled = True
		Me.LBXRT.ItemHeight = 21
		Me.LBXRT.Location = New System.Drawing.Point(16, 13)
		Me.LBXRT.Name = "LBXRT"
		Me.LBXRT.Size = New System.Drawing.Size(514, 88)
		Me.LBXRT.TabIndex = 31
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.Location = New System.Drawing.Point(375, 262)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(155, 17)
		Me.Label17.TabIndex = 30
		Me.Label17.Text = "Codigo Credenciamento"
		'
		'TXTCOD
		'
		Me.TXTCOD.BackColor = System.Drawing.SystemColors.Window
		Me.TXTCOD.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TXTCOD.Location = New System.Drawing.Point(378, 282)
		Me.TXTCOD.Name = "TXTCOD"
		Me.TXTCOD.ReadOnly = True
		Me.TXTCOD.Size = New System.Drawing.Size(152, 28)
		Me.TXTCOD.TabIndex = 28
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.Location = New System.Drawing.Point(18, 262)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(42, 17)
		Me.Label14.TabIndex = 28
		Me.Label14.Text = "CREA"
		'
		'TXTCR
		'
		Me.TXTCR.BackColor = System.Drawing.SystemColors.Window
		Me.TXTCR.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TXTCR.Location = New System.Drawing.Point(16, 282)
		Me.TXTCR.Name = "TXTCR"
		Me.TXTCR.ReadOnly = True
		Me.TXTCR.Size = New System.Drawing.Size(217, 28)
		Me.TXTCR.TabIndex = 27
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.Location = New System.Drawing.Point(18, 202)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(41, 17)
		Me.Label15.TabIndex = 26
		Me.Label15.Text = "Título"
		'
		'TXTTitulo
		'
		Me.TXTTitulo.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TXTTitulo.Location = New System.Drawing.Point(16, 222)
		Me.TXTTitulo.Name = "TXTTitulo"
		Me.TXTTitulo.Size = New System.Drawing.Size(517, 28)
		Me.TXTTitulo.TabIndex = 26
		'
		'Label16
		'
		Me.Label16.AutoSize = True
		Me.Label16.Location = New System.Drawing.Point(18, 144)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(135, 17)
		Me.Label16.TabIndex = 24
		Me.Label16.Text = "Responsável Técnico"
		'
		'TXTResptec
		'
		Me.TXTResptec.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TXTResptec.Location = New System.Drawing.Point(16, 164)
		Me.TXTResptec.Name = "TXTResptec"
		Me.TXTResptec.Size = New System.Drawing.Size(517, 28)
		Me.TXTResptec.TabIndex = 25
		'
		'TabVertices
		'
		Me.TabVertices.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.TabVertices.Controls.Add(Me.Label26)
		Me.TabVertices.Controls.Add(Me.TextBox4)
		Me.TabVertices.Controls.Add(Me.Label27)
		Me.TabVertices.Controls.Add(Me.TextBox5)
		Me.TabVertices.Controls.Add(Me.Label28)
		Me.TabVertices.Controls.Add(Me.TextBox6)
		Me.TabVertices.Controls.Add(Me.Label23)
		Me.TabVertices.Controls.Add(Me.TextBox1)
		Me.TabVertices.Controls.Add(Me.Label24)
		Me.TabVertices.Controls.Add(Me.TextBox2)
		Me.TabVertices.Controls.Add(Me.Label25)
		Me.TabVertices.Controls.Add(Me.TextBox3)
		Me.TabVertices.Controls.Add(Me.Label22)
		Me.TabVertices.Controls.Add(Me.Label21)
		Me.TabVertices.Controls.Add(Me.TXTVCZ)
		Me.TabVertices.Controls.Add(Me.Label20)
		Me.TabVertices.Controls.Add(Me.TXTVCY)
		Me.TabVertices.Controls.Add(Me.Label19)
		Me.TabVertices.Controls.Add(Me.TXTCX)
		Me.TabVertices.Controls.Add(Me.LBXVT)
		Me.TabVertices.Controls.Add(Me.Label18)
		Me.TabVertices.Controls.Add(Me.TXTVCOD)
		Me.TabVertices.Location = New System.Drawing.Point(4, 26)
		Me.TabVertices.Name = "TabVertices"
		Me.TabVertices.Padding = New System.Windows.Forms.Padding(3)
		Me.TabVertices.Size = New System.Drawing.Size(556, 439)
		Me.TabVertices.TabIndex = 3
		Me.TabVertices.Text = "VERTICES"
		Me.TabVertices.UseVisualStyleBackColor = True
		'
		'Label21
		'
		Me.Label21.AutoSize = True
		Me.Label21.Location = New System.Drawing.Point(238, 137)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(47, 17)
		Me.Label21.TabIndex = 39
		Me.Label21.Text = "UTM Z"
		'
		'TXTVCZ
		'
		Me.TXTVCZ.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TXTVCZ.Location = New System.Drawing.Point(296, 132)
		Me.TXTVCZ.Name = "TXTVCZ"
		Me.TXTVCZ.Size = New System.Drawing.Size(113, 28)
		Me.TXTVCZ.TabIndex = 40
		'
		'Label20
		'
		Me.Label20.AutoSize = True
		Me.Label20.Location = New System.Drawing.Point(238, 102)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(47, 17)
		Me.Label20.TabIndex = 37
		Me.Label20.Text = "UTM Y"
		'
		'TXTVCY
		'
		Me.TXTVCY.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TXTVCY.Location = New System.Drawing.Point(296, 96)
		Me.TXTVCY.Name = "TXTVCY"
		Me.TXTVCY.Size = New System.Drawing.Size(113, 28)
		Me.TXTVCY.TabIndex = 38
		'
		'Label19
		'
		Me.Label19.AutoSize = True
		Me.Label19.Location = New System.Drawing.Point(238, 68)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(47, 17)
		Me.Label19.TabIndex = 35
		Me.Label19.Text = "UTM X"
		'
		'TXTCX
		'
		Me.TXTCX.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TXTCX.Location = New System.Drawing.Point(296, 62)
		Me.TXTCX.Name = "TXTCX"
		Me.TXTCX.Size = New System.Drawing.Size(113, 28)
		Me.TXTCX.TabIndex = 36
		'
		'LBXVT
		'
		Me.LBXVT.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LBXVT.FormattingEnabled = True
		Me.LBXVT.ItemHeight = 21
		Me.LBXVT.Location = New System.Drawing.Point(6, 32)
		Me.LBXVT.Name = "LBXVT"
		Me.LBXVT.Size = New System.Drawing.Size(150, 403)
		Me.LBXVT.TabIndex = 34
		'
		'Label18
		'
		Me.Label18.AutoSize = True
		Me.Label18.Location = New System.Drawing.Point(6, 11)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(116, 17)
		Me.Label18.TabIndex = 32
		Me.Label18.Text = "Codigo do Vertice"
		'
		'TXTVCOD
		'
		Me.TXTVCOD.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TXTVCOD.Location = New System.Drawing.Point(296, 11)
		Me.TXTVCOD.Name = "TXTVCOD"
		Me.TXTVCOD.Size = New System.Drawing.Size(250, 28)
		Me.TXTVCOD.TabIndex = 33
		'
		'BTNEDITAR
		'
		Me.BTNEDITAR.BackColor = System.Drawing.SystemColors.Control
		Me.BTNEDITAR.Cursor = System.Windows.Forms.Cursors.Default
		Me.BTNEDITAR.Enabled = False
		Me.BTNEDITAR.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BTNEDITAR.Location = New System.Drawing.Point(593, 164)
		Me.BTNEDITAR.Name = "BTNEDITAR"
		Me.BTNEDITAR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BTNEDITAR.Size = New System.Drawing.Size(89, 29)
		Me.BTNEDITAR.TabIndex = 101
		Me.BTNEDITAR.Text = "EDITAR"
		Me.BTNEDITAR.UseVisualStyleBackColor = False
		'
		'BTNINCLUIR
		'
		Me.BTNINCLUIR.BackColor = System.Drawing.SystemColors.Control
		Me.BTNINCLUIR.Cursor = System.Windows.Forms.Cursors.Default
		Me.BTNINCLUIR.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BTNINCLUIR.Location = New System.Drawing.Point(593, 209)
		Me.BTNINCLUIR.Name = "BTNINCLUIR"
		Me.BTNINCLUIR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BTNINCLUIR.Size = New System.Drawing.Size(89, 29)
		Me.BTNINCLUIR.TabIndex = 102
		Me.BTNINCLUIR.Text = "INCLUIR"
		Me.BTNINCLUIR.UseVisualStyleBackColor = False
		'
		'BTNEXCLUIR
		'
		Me.BTNEXCLUIR.BackColor = System.Drawing.SystemColors.Control
		Me.BTNEXCLUIR.Cursor = System.Windows.Forms.Cursors.Default
		Me.BTNEXCLUIR.Enabled = False
		Me.BTNEXCLUIR.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BTNEXCLUIR.Location = New System.Drawing.Point(593, 329)
		Me.BTNEXCLUIR.Name = "BTNEXCLUIR"
		Me.BTNEXCLUIR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BTNEXCLUIR.Size = New System.Drawing.Size(89, 29)
		Me.BTNEXCLUIR.TabIndex = 103
		Me.BTNEXCLUIR.Text = "EXCLUIR"
		Me.BTNEXCLUIR.UseVisualStyleBackColor = False
		'
		'BTNSALVAR
		'
		Me.BTNSALVAR.BackColor = System.Drawing.SystemColors.Control
		Me.BTNSALVAR.Cursor = System.Windows.Forms.Cursors.Default
		Me.BTNSALVAR.Enabled = False
		Me.BTNSALVAR.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BTNSALVAR.Location = New System.Drawing.Point(593, 256)
		Me.BTNSALVAR.Name = "BTNSALVAR"
		Me.BTNSALVAR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BTNSALVAR.Size = New System.Drawing.Size(89, 29)
		Me.BTNSALVAR.TabIndex = 100
		Me.BTNSALVAR.Text = "SALVAR"
		Me.BTNSALVAR.UseVisualStyleBackColor = False
		'
		'BTNIMP
		'
		Me.BTNIMP.BackColor = System.Drawing.SystemColors.Control
		Me.BTNIMP.Cursor = System.Windows.Forms.Cursors.Default
		Me.BTNIMP.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BTNIMP.Location = New System.Drawing.Point(593, 45)
		Me.BTNIMP.Name = "BTNIMP"
		Me.BTNIMP.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BTNIMP.Size = New System.Drawing.Size(89, 29)
		Me.BTNIMP.TabIndex = 106
		Me.BTNIMP.Text = "IMPORTAR"
		Me.BTNIMP.UseVisualStyleBackColor = False
		'
		'BTNEXP
		'
		Me.BTNEXP.BackColor = System.Drawing.SystemColors.Control
		Me.BTNEXP.Cursor = System.Windows.Forms.Cursors.Default
		Me.BTNEXP.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BTNEXP.Location = New System.Drawing.Point(593, 95)
		Me.BTNEXP.Name = "BTNEXP"
		Me.BTNEXP.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BTNEXP.Size = New System.Drawing.Size(89, 29)
		Me.BTNEXP.TabIndex = 107
		Me.BTNEXP.Text = "EXPORTAR"
		Me.BTNEXP.UseVisualStyleBackColor = False
		'
		'BTNVIDEO
		'
		Me.BTNVIDEO.BackColor = System.Drawing.SystemColors.Control
		Me.BTNVIDEO.Cursor = System.Windows.Forms.Cursors.Default
		Me.BTNVIDEO.ForeColor = System.Drawing.SystemColors.ControlText
		Me.BTNVIDEO.Location = New System.Drawing.Point(593, 400)
		Me.BTNVIDEO.Name = "BTNVIDEO"
		Me.BTNVIDEO.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BTNVIDEO.Size = New System.Drawing.Size(89, 29)
		Me.BTNVIDEO.TabIndex = 108
		Me.BTNVIDEO.Text = "VIDEO"
		Me.BTNVIDEO.UseVisualStyleBackColor = False
		'
		'Label22
		'
		Me.Label22.AutoSize = True
		Me.Label22.Location = New System.Drawing.Point(238, 23)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(52, 17)
		Me.Label22.TabIndex = 41
		Me.Label22.Text = "Origem"
		'
		'Label23
		'
		Me.Label23.AutoSize = True
		Me.Label23.Location = New System.Drawing.Point(238, 252)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(57, 17)
		Me.Label23.TabIndex = 46
		Me.Label23.Text = "Sigma Z"
		'
		'TextBox1
		'
		Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TextBox1.Location = New System.Drawing.Point(296, 247)
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.Size = New System.Drawing.Size(113, 28)
		Me.TextBox1.TabIndex = 47
		'
		'Label24
		'
		Me.Label24.AutoSize = True
		Me.Label24.Location = New System.Drawing.Point(238, 217)
		Me.Label24.Name = "Label24"
		Me.Label24.Size = New System.Drawing.Size(57, 17)
		Me.Label24.TabIndex = 44
		Me.Label24.Text = "Sigma Y"
		'
		'TextBox2
		'
		Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TextBox2.Location = New System.Drawing.Point(296, 211)
		Me.TextBox2.Name = "TextBox2"
		Me.TextBox2.Size = New System.Drawing.Size(113, 28)
		Me.TextBox2.TabIndex = 45
		'
		'Label25
		'
		Me.Label25.AutoSize = True
		Me.Label25.Location = New System.Drawing.Point(238, 183)
		Me.Label25.Name = "Label25"
		Me.Label25.Size = New System.Drawing.Size(57, 17)
		Me.Label25.TabIndex = 42
		Me.Label25.Text = "Sigma X"
		'
		'TextBox3
		'
		Me.TextBox3.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TextBox3.Location = New System.Drawing.Point(296, 177)
		Me.TextBox3.Name = "TextBox3"
		Me.TextBox3.Size = New System.Drawing.Size(113, 28)
		Me.TextBox3.TabIndex = 43
		'
		'Label26
		'
		Me.Label26.AutoSize = True
		Me.Label26.Location = New System.Drawing.Point(238, 371)
		Me.Label26.Name = "Label26"
		Me.Label26.Size = New System.Drawing.Size(31, 17)
		Me.Label26.TabIndex = 52
		Me.Label26.Text = "M C"
		'
		'TextBox4
		'
		Me.TextBox4.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TextBox4.Location = New System.Drawing.Point(296, 366)
		Me.TextBox4.Name = "TextBox4"
		Me.TextBox4.Size = New System.Drawing.Size(113, 28)
		Me.TextBox4.TabIndex = 53
		'
		'Label27
		'
		Me.Label27.AutoSize = True
		Me.Label27.Location = New System.Drawing.Point(238, 336)
		Me.Label27.Name = "Label27"
		Me.Label27.Size = New System.Drawing.Size(59, 17)
		Me.Label27.TabIndex = 50
		Me.Label27.Text = "Tipo Lim"
		'
		'TextBox5
		'
		Me.TextBox5.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TextBox5.Location = New System.Drawing.Point(296, 330)
		Me.TextBox5.Name = "TextBox5"
		Me.TextBox5.Size = New System.Drawing.Size(113, 28)
		Me.TextBox5.TabIndex = 51
		'
		'Label28
		'
		Me.Label28.AutoSize = True
		Me.Label28.Location = New System.Drawing.Point(238, 302)
		Me.Label28.Name = "Label28"
		Me.Label28.Size = New System.Drawing.Size(56, 17)
		Me.Label28.TabIndex = 48
		Me.Label28.Text = "Met Pos"
		'
		'TextBox6
		'
		Me.TextBox6.Font = New System.Drawing.Font("Tahoma", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TextBox6.Location = New System.Drawing.Point(296, 296)
		Me.TextBox6.Name = "TextBox6"
		Me.TextBox6.Size = New System.Drawing.Size(113, 28)
		Me.TextBox6.TabIndex = 49
		'
		'FORMBD
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.HotTrack
		Me.ClientSize = New System.Drawing.Size(712, 499)
		Me.Controls.Add(Me.BTNVIDEO)
		Me.Controls.Add(Me.BTNEXP)
		Me.Controls.Add(Me.BTNIMP)
		Me.Controls.Add(Me.BTNSALVAR)
		Me.Controls.Add(Me.BTNEXCLUIR)
		Me.Controls.Add(Me.BTNINCLUIR)
		Me.Controls.Add(Me.BTNEDITAR)
		Me.Controls.Add(Me.TabControl1)
		Me.Controls.Add(Me.BTNVOLTAR)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FORMBD"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.TabControl1.ResumeLayout(False)
		Me.TabImoveis.ResumeLayout(False)
		Me.TabImoveis.PerformLayout()
		Me.TabProprietarios.ResumeLayout(False)
		Me.TabProprietarios.PerformLayout()
		Me.TabResponsaveisTecnicos.ResumeLayout(False)
		Me.TabResponsaveisTecnicos.PerformLayout()
		Me.TabVertices.ResumeLayout(False)
		Me.TabVertices.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
	Friend WithEvents TabImoveis As System.Windows.Forms.TabPage
	Friend WithEvents TabProprietarios As System.Windows.Forms.TabPage
	Friend WithEvents TXTCartorio As System.Windows.Forms.TextBox
	Friend WithEvents TXTMunicipio As System.Windows.Forms.TextBox
	Friend WithEvents TXTProprietario As System.Windows.Forms.TextBox
	Friend WithEvents TXTImovel As System.Windows.Forms.TextBox
	Friend WithEvents TabResponsaveisTecnicos As System.Windows.Forms.TabPage
    Public WithEvents BTNEDITAR As System.Windows.Forms.Button
    Public WithEvents BTNINCLUIR As System.Windows.Forms.Button
    Public WithEvents BTNEXCLUIR As System.Windows.Forms.Button
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents TXTComarca As System.Windows.Forms.TextBox
	Friend WithEvents TXTMatricula As System.Windows.Forms.TextBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents TXTEstado As System.Windows.Forms.TextBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents TXTConjucpf As System.Windows.Forms.TextBox
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents TXTConjuidenti As System.Windows.Forms.TextBox
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents TXTConjuge As System.Windows.Forms.TextBox
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents TXTCpfcpj As System.Windows.Forms.TextBox
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents TXTEndereco As System.Windows.Forms.TextBox
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents TXTIdentifica As System.Windows.Forms.TextBox
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents TXTProprieta As System.Windows.Forms.TextBox
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents TXTCOD As System.Windows.Forms.TextBox
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents TXTCR As System.Windows.Forms.TextBox
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents TXTTitulo As System.Windows.Forms.TextBox
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents TXTResptec As System.Windows.Forms.TextBox
    Public WithEvents BTNSALVAR As System.Windows.Forms.Button
    Public WithEvents BTNEXP As Button
    Public WithEvents BTNVIDEO As Button
    Friend WithEvents LBLAtrt As Label
    Friend WithEvents TXTAtrt As TextBox
    Friend WithEvents LBLCertifica As Label
    Friend WithEvents TXTCertifica As TextBox
    Friend WithEvents LBLCodigoIncra As Label
    Friend WithEvents TXTCodigoIncra As TextBox
    Friend WithEvents LBLCatorio As Label
    Protected WithEvents BTNIMP As Button
    Friend WithEvents LBXRT As ListBox
    Friend WithEvents LBXIM As ListBox
    Friend WithEvents LBXPR As ListBox
    Friend WithEvents TabVertices As TabPage
    Friend WithEvents Label21 As Label
    Friend WithEvents TXTVCZ As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents TXTVCY As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents TXTCX As TextBox
    Friend WithEvents LBXVT As ListBox
    Friend WithEvents Label18 As Label
    Friend WithEvents TXTVCOD As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Label22 As Label
End Class
