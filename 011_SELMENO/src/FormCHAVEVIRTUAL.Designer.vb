<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCHAVEVIRTUAL
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TXTNSE = New System.Windows.Forms.TextBox()
        Me.TXTTIPO = New System.Windows.Forms.TextBox()
        Me.TXTVERSAO = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TXTEMAIL = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TXTCGC = New System.Windows.Forms.TextBox()
        Me.BTHABILITAR = New System.Windows.Forms.Button()
        Me.BTSAIR = New System.Windows.Forms.Button()
        Me.LBLAGUARDE = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TXTNSE
        '
        Me.TXTNSE.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TXTNSE.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.1791!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTNSE.Location = New System.Drawing.Point(12, 39)
        Me.TXTNSE.MaxLength = 7
        Me.TXTNSE.Name = "TXTNSE"
        Me.TXTNSE.Size = New System.Drawing.Size(163, 53)
        Me.TXTNSE.TabIndex = 0
        Me.TXTNSE.Text = "TXXYYYY"
        '
        'TXTTIPO
        '
        Me.TXTTIPO.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TXTTIPO.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.1791!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTTIPO.Location = New System.Drawing.Point(181, 39)
        Me.TXTTIPO.MaxLength = 1
        Me.TXTTIPO.Name = "TXTTIPO"
        Me.TXTTIPO.Size = New System.Drawing.Size(38, 53)
        Me.TXTTIPO.TabIndex = 1
        Me.TXTTIPO.Text = "A"
        '
        'TXTVERSAO
        '
        Me.TXTVERSAO.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TXTVERSAO.Enabled = False
        Me.TXTVERSAO.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.1791!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTVERSAO.Location = New System.Drawing.Point(242, 39)
        Me.TXTVERSAO.MaxLength = 3
        Me.TXTVERSAO.Name = "TXTVERSAO"
        Me.TXTVERSAO.Size = New System.Drawing.Size(78, 53)
        Me.TXTVERSAO.TabIndex = 2
        Me.TXTVERSAO.Text = "VXX"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.20895!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label1.Location = New System.Drawing.Point(10, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(198, 22)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "NÚMERO DE  SERIE"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.20895!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label3.Location = New System.Drawing.Point(239, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 22)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "VERSÃO"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(217, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 39)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "-"
        '
        'TXTEMAIL
        '
        Me.TXTEMAIL.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.TXTEMAIL.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTEMAIL.Location = New System.Drawing.Point(12, 123)
        Me.TXTEMAIL.Name = "TXTEMAIL"
        Me.TXTEMAIL.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TXTEMAIL.Size = New System.Drawing.Size(309, 34)
        Me.TXTEMAIL.TabIndex = 8
        Me.TXTEMAIL.Text = "xxxxxxxxxx@xxxx.xxx"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label4.Location = New System.Drawing.Point(6, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 25)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "EMAIL"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label5.Location = New System.Drawing.Point(10, 168)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(184, 25)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "CPF / CNPJ / NIF"
        '
        'TXTCGC
        '
        Me.TXTCGC.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTCGC.Location = New System.Drawing.Point(12, 195)
        Me.TXTCGC.MaxLength = 14
        Me.TXTCGC.Name = "TXTCGC"
        Me.TXTCGC.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TXTCGC.Size = New System.Drawing.Size(309, 57)
        Me.TXTCGC.TabIndex = 10
        Me.TXTCGC.Text = "12345678901234"
        '
        'BTHABILITAR
        '
        Me.BTHABILITAR.BackColor = System.Drawing.SystemColors.MenuBar
        Me.BTHABILITAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTHABILITAR.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTHABILITAR.Location = New System.Drawing.Point(12, 260)
        Me.BTHABILITAR.Name = "BTHABILITAR"
        Me.BTHABILITAR.Size = New System.Drawing.Size(201, 47)
        Me.BTHABILITAR.TabIndex = 12
        Me.BTHABILITAR.Text = "HABILITAR"
        Me.BTHABILITAR.UseVisualStyleBackColor = False
        '
        'BTSAIR
        '
        Me.BTSAIR.BackColor = System.Drawing.SystemColors.MenuBar
        Me.BTSAIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTSAIR.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTSAIR.Location = New System.Drawing.Point(224, 260)
        Me.BTSAIR.Name = "BTSAIR"
        Me.BTSAIR.Size = New System.Drawing.Size(99, 47)
        Me.BTSAIR.TabIndex = 13
        Me.BTSAIR.Text = "SAIR"
        Me.BTSAIR.UseVisualStyleBackColor = False
        '
        'LBLAGUARDE
        '
        Me.LBLAGUARDE.AutoSize = True
        Me.LBLAGUARDE.BackColor = System.Drawing.Color.Yellow
        Me.LBLAGUARDE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LBLAGUARDE.Font = New System.Drawing.Font("Microsoft Sans Serif", 33.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLAGUARDE.Location = New System.Drawing.Point(33, 226)
        Me.LBLAGUARDE.Name = "LBLAGUARDE"
        Me.LBLAGUARDE.Size = New System.Drawing.Size(346, 63)
        Me.LBLAGUARDE.TabIndex = 15
        Me.LBLAGUARDE.Text = "AGUARDE..."
        Me.LBLAGUARDE.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.20895!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label6.Location = New System.Drawing.Point(178, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 22)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "TIPO"
        '
        'FormCHAVEVIRTUAL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.ClientSize = New System.Drawing.Size(335, 323)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.LBLAGUARDE)
        Me.Controls.Add(Me.BTHABILITAR)
        Me.Controls.Add(Me.BTSAIR)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TXTCGC)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TXTEMAIL)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TXTVERSAO)
        Me.Controls.Add(Me.TXTTIPO)
        Me.Controls.Add(Me.TXTNSE)
        Me.Controls.Add(Me.Label2)
        Me.ForeColor = System.Drawing.SystemColors.Desktop
        Me.KeyPreview = True
        Me.Name = "FormCHAVEVIRTUAL"
        Me.Text = "HABILITAR CHAVE VIRTUAL"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TXTNSE As System.Windows.Forms.TextBox
    Friend WithEvents TXTTIPO As System.Windows.Forms.TextBox
    Friend WithEvents TXTVERSAO As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TXTEMAIL As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TXTCGC As System.Windows.Forms.TextBox
    Friend WithEvents BTHABILITAR As System.Windows.Forms.Button
    Friend WithEvents BTSAIR As System.Windows.Forms.Button
    Friend WithEvents LBLAGUARDE As System.Windows.Forms.Label
    Friend WithEvents Label6 As Label
End Class
