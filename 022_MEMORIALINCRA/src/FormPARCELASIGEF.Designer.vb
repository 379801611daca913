<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPARCELASIGEF
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TXTCODIGO = New System.Windows.Forms.TextBox()
        Me.BTCOLAR = New System.Windows.Forms.Button()
        Me.BTCONSULTAR = New System.Windows.Forms.Button()
        Me.BTSAIR = New System.Windows.Forms.Button()
        Me.BTIMPORTAR = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TXTCPF = New System.Windows.Forms.TextBox()
        Me.TXTSENHA = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TXTCODIGO
        '
        Me.TXTCODIGO.Location = New System.Drawing.Point(16, 43)
        Me.TXTCODIGO.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.TXTCODIGO.Name = "TXTCODIGO"
        Me.TXTCODIGO.Size = New System.Drawing.Size(593, 34)
        Me.TXTCODIGO.TabIndex = 0
        '
        'BTCOLAR
        '
        Me.BTCOLAR.Location = New System.Drawing.Point(619, 41)
        Me.BTCOLAR.Name = "BTCOLAR"
        Me.BTCOLAR.Size = New System.Drawing.Size(168, 36)
        Me.BTCOLAR.TabIndex = 1
        Me.BTCOLAR.Text = "<<< COLAR"
        Me.BTCOLAR.UseVisualStyleBackColor = True
        '
        'BTCONSULTAR
        '
        Me.BTCONSULTAR.Location = New System.Drawing.Point(10, 221)
        Me.BTCONSULTAR.Name = "BTCONSULTAR"
        Me.BTCONSULTAR.Size = New System.Drawing.Size(293, 50)
        Me.BTCONSULTAR.TabIndex = 2
        Me.BTCONSULTAR.Text = "CONSULTAR"
        Me.BTCONSULTAR.UseVisualStyleBackColor = True
        '
        'BTSAIR
        '
        Me.BTSAIR.Location = New System.Drawing.Point(619, 221)
        Me.BTSAIR.Name = "BTSAIR"
        Me.BTSAIR.Size = New System.Drawing.Size(166, 50)
        Me.BTSAIR.TabIndex = 3
        Me.BTSAIR.Text = "SAIR"
        Me.BTSAIR.UseVisualStyleBackColor = True
        '
        'BTIMPORTAR
        '
        Me.BTIMPORTAR.Location = New System.Drawing.Point(331, 221)
        Me.BTIMPORTAR.Name = "BTIMPORTAR"
        Me.BTIMPORTAR.Size = New System.Drawing.Size(280, 50)
        Me.BTIMPORTAR.TabIndex = 4
        Me.BTIMPORTAR.Text = "IMPORTAR"
        Me.BTIMPORTAR.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(572, 27)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Código da parcela a ser consultada."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(76, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(444, 27)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "CPF e SENHA login no GOV.BR"
        '
        'TXTCPF
        '
        Me.TXTCPF.Location = New System.Drawing.Point(17, 131)
        Me.TXTCPF.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.TXTCPF.Name = "TXTCPF"
        Me.TXTCPF.Size = New System.Drawing.Size(286, 34)
        Me.TXTCPF.TabIndex = 8
        Me.TXTCPF.UseSystemPasswordChar = True
        '
        'TXTSENHA
        '
        Me.TXTSENHA.Location = New System.Drawing.Point(331, 131)
        Me.TXTSENHA.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.TXTSENHA.Name = "TXTSENHA"
        Me.TXTSENHA.Size = New System.Drawing.Size(278, 34)
        Me.TXTSENHA.TabIndex = 9
        Me.TXTSENHA.UseSystemPasswordChar = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Lucida Console", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(14, 170)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(488, 34)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Primeiro acesso deverá ser feito login em:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "sigef.incta.gov.br e consentimento.acesso.gov.br"
        '
        'FormPARCELASIGEF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(16.0!, 26.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Highlight
        Me.ClientSize = New System.Drawing.Size(799, 286)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TXTSENHA)
        Me.Controls.Add(Me.TXTCPF)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BTIMPORTAR)
        Me.Controls.Add(Me.BTSAIR)
        Me.Controls.Add(Me.BTCONSULTAR)
        Me.Controls.Add(Me.BTCOLAR)
        Me.Controls.Add(Me.TXTCODIGO)
        Me.Font = New System.Drawing.Font("Lucida Console", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormPARCELASIGEF"
        Me.Text = "CONSULTA PARCELA DO SIGEF"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TXTCODIGO As System.Windows.Forms.TextBox
    Friend WithEvents BTCOLAR As System.Windows.Forms.Button
    Friend WithEvents BTCONSULTAR As System.Windows.Forms.Button
    Friend WithEvents BTSAIR As System.Windows.Forms.Button
    Friend WithEvents BTIMPORTAR As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TXTCPF As System.Windows.Forms.TextBox
    Friend WithEvents TXTSENHA As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
