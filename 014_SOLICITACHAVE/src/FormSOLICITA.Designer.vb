<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSOLICITA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSOLICITA))
        Me.BTSOLICITAR = New System.Windows.Forms.Button()
        Me.BTSAIR = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TXTCGC = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TXTEMAIL = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TXTCIDADE = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TXTUF = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'BTSOLICITAR
        '
        Me.BTSOLICITAR.BackColor = System.Drawing.SystemColors.MenuBar
        Me.BTSOLICITAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTSOLICITAR.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTSOLICITAR.Location = New System.Drawing.Point(13, 362)
        Me.BTSOLICITAR.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BTSOLICITAR.Name = "BTSOLICITAR"
        Me.BTSOLICITAR.Size = New System.Drawing.Size(335, 58)
        Me.BTSOLICITAR.TabIndex = 5
        Me.BTSOLICITAR.Text = "RECEBER"
        Me.BTSOLICITAR.UseVisualStyleBackColor = False
        '
        'BTSAIR
        '
        Me.BTSAIR.BackColor = System.Drawing.SystemColors.MenuBar
        Me.BTSAIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTSAIR.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTSAIR.Location = New System.Drawing.Point(379, 362)
        Me.BTSAIR.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.BTSAIR.Name = "BTSAIR"
        Me.BTSAIR.Size = New System.Drawing.Size(163, 58)
        Me.BTSAIR.TabIndex = 6
        Me.BTSAIR.Text = "SAIR"
        Me.BTSAIR.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label5.Location = New System.Drawing.Point(15, 9)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(184, 25)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "CPF / CNPJ / NIF"
        '
        'TXTCGC
        '
        Me.TXTCGC.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTCGC.Location = New System.Drawing.Point(19, 42)
        Me.TXTCGC.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TXTCGC.MaxLength = 14
        Me.TXTCGC.Name = "TXTCGC"
        Me.TXTCGC.Size = New System.Drawing.Size(521, 57)
        Me.TXTCGC.TabIndex = 1
        Me.TXTCGC.Text = "12345678901234"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label4.Location = New System.Drawing.Point(12, 119)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 25)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "EMAIL"
        '
        'TXTEMAIL
        '
        Me.TXTEMAIL.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.TXTEMAIL.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTEMAIL.Location = New System.Drawing.Point(20, 151)
        Me.TXTEMAIL.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TXTEMAIL.Name = "TXTEMAIL"
        Me.TXTEMAIL.Size = New System.Drawing.Size(520, 34)
        Me.TXTEMAIL.TabIndex = 2
        Me.TXTEMAIL.Text = "xxxxxxxxxx@xxxx.xxx"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label1.Location = New System.Drawing.Point(13, 217)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 25)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "CIDADE"
        '
        'TXTCIDADE
        '
        Me.TXTCIDADE.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTCIDADE.Location = New System.Drawing.Point(16, 249)
        Me.TXTCIDADE.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TXTCIDADE.MaxLength = 14
        Me.TXTCIDADE.Name = "TXTCIDADE"
        Me.TXTCIDADE.Size = New System.Drawing.Size(331, 57)
        Me.TXTCIDADE.TabIndex = 3
        Me.TXTCIDADE.Text = "12345678901234"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label2.Location = New System.Drawing.Point(375, 214)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 25)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "UF"
        '
        'TXTUF
        '
        Me.TXTUF.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTUF.Location = New System.Drawing.Point(381, 249)
        Me.TXTUF.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TXTUF.MaxLength = 14
        Me.TXTUF.Name = "TXTUF"
        Me.TXTUF.Size = New System.Drawing.Size(159, 57)
        Me.TXTUF.TabIndex = 4
        Me.TXTUF.Text = "XX"
        '
        'FormSOLICITA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Teal
        Me.ClientSize = New System.Drawing.Size(557, 450)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TXTUF)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TXTCIDADE)
        Me.Controls.Add(Me.BTSOLICITAR)
        Me.Controls.Add(Me.BTSAIR)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TXTCGC)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TXTEMAIL)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "FormSOLICITA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SOLICITAR CHAVE VIRTUAL"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BTSOLICITAR As Button
    Friend WithEvents BTSAIR As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents TXTCGC As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TXTEMAIL As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TXTCIDADE As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TXTUF As TextBox
End Class
