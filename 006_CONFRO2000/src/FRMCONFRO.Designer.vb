<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMCONFRO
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BTCONFRO1B = New System.Windows.Forms.Button
        Me.BTCONFRO4 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.BTCONFRO3 = New System.Windows.Forms.Button
        Me.BTCONFRO2 = New System.Windows.Forms.Button
        Me.BTCONFRO1A = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.BTCONFRO12 = New System.Windows.Forms.Button
        Me.BTCONFRO11 = New System.Windows.Forms.Button
        Me.BRVIDEOAULA = New System.Windows.Forms.Button
        Me.BTSAIR = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.BTCONFRO5B = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.BTCONFRO7 = New System.Windows.Forms.Button
        Me.BTCONFRO6 = New System.Windows.Forms.Button
        Me.BTCONFRO5 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BTCONFRO1B)
        Me.GroupBox1.Controls.Add(Me.BTCONFRO4)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.BTCONFRO3)
        Me.GroupBox1.Controls.Add(Me.BTCONFRO2)
        Me.GroupBox1.Controls.Add(Me.BTCONFRO1A)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 15)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(466, 310)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "SIGEF / SCNI"
        '
        'BTCONFRO1B
        '
        Me.BTCONFRO1B.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BTCONFRO1B.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BTCONFRO1B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTCONFRO1B.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTCONFRO1B.Location = New System.Drawing.Point(9, 106)
        Me.BTCONFRO1B.Margin = New System.Windows.Forms.Padding(4)
        Me.BTCONFRO1B.Name = "BTCONFRO1B"
        Me.BTCONFRO1B.Size = New System.Drawing.Size(445, 38)
        Me.BTCONFRO1B.TabIndex = 6
        Me.BTCONFRO1B.Text = " CONFROMAP - VALNERO *2"
        Me.BTCONFRO1B.UseVisualStyleBackColor = False
        '
        'BTCONFRO4
        '
        Me.BTCONFRO4.BackColor = System.Drawing.Color.Gold
        Me.BTCONFRO4.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BTCONFRO4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTCONFRO4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTCONFRO4.Location = New System.Drawing.Point(8, 260)
        Me.BTCONFRO4.Margin = New System.Windows.Forms.Padding(4)
        Me.BTCONFRO4.Name = "BTCONFRO4"
        Me.BTCONFRO4.Size = New System.Drawing.Size(445, 38)
        Me.BTCONFRO4.TabIndex = 5
        Me.BTCONFRO4.Text = "GEOSERVER *2"
        Me.BTCONFRO4.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(9, 34)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(444, 22)
        Me.TextBox1.TabIndex = 4
        Me.TextBox1.Text = "Consulte e Baixe KML, JsonGeo, Shapefile e TXT de Poligonos"
        '
        'BTCONFRO3
        '
        Me.BTCONFRO3.BackColor = System.Drawing.Color.Yellow
        Me.BTCONFRO3.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BTCONFRO3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTCONFRO3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTCONFRO3.Location = New System.Drawing.Point(8, 207)
        Me.BTCONFRO3.Margin = New System.Windows.Forms.Padding(4)
        Me.BTCONFRO3.Name = "BTCONFRO3"
        Me.BTCONFRO3.Size = New System.Drawing.Size(445, 38)
        Me.BTCONFRO3.TabIndex = 3
        Me.BTCONFRO3.Text = "I3GEO-VOVKA *3"
        Me.BTCONFRO3.UseVisualStyleBackColor = False
        '
        'BTCONFRO2
        '
        Me.BTCONFRO2.BackColor = System.Drawing.Color.Aqua
        Me.BTCONFRO2.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BTCONFRO2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTCONFRO2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTCONFRO2.Location = New System.Drawing.Point(9, 157)
        Me.BTCONFRO2.Margin = New System.Windows.Forms.Padding(4)
        Me.BTCONFRO2.Name = "BTCONFRO2"
        Me.BTCONFRO2.Size = New System.Drawing.Size(444, 38)
        Me.BTCONFRO2.TabIndex = 2
        Me.BTCONFRO2.Text = "UMAP-UMBRELLA *2"
        Me.BTCONFRO2.UseVisualStyleBackColor = False
        '
        'BTCONFRO1A
        '
        Me.BTCONFRO1A.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BTCONFRO1A.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BTCONFRO1A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTCONFRO1A.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTCONFRO1A.Location = New System.Drawing.Point(8, 60)
        Me.BTCONFRO1A.Margin = New System.Windows.Forms.Padding(4)
        Me.BTCONFRO1A.Name = "BTCONFRO1A"
        Me.BTCONFRO1A.Size = New System.Drawing.Size(445, 38)
        Me.BTCONFRO1A.TabIndex = 1
        Me.BTCONFRO1A.Text = " CONFROMAP - VALNERO *1"
        Me.BTCONFRO1A.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.BTCONFRO12)
        Me.GroupBox3.Controls.Add(Me.BTCONFRO11)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(8, 378)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(940, 90)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "IMPORTA PARCELAS (online)"
        '
        'BTCONFRO12
        '
        Me.BTCONFRO12.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.BTCONFRO12.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BTCONFRO12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTCONFRO12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTCONFRO12.Location = New System.Drawing.Point(481, 28)
        Me.BTCONFRO12.Margin = New System.Windows.Forms.Padding(4)
        Me.BTCONFRO12.Name = "BTCONFRO12"
        Me.BTCONFRO12.Size = New System.Drawing.Size(443, 42)
        Me.BTCONFRO12.TabIndex = 5
        Me.BTCONFRO12.Text = "SIGEF - 3a. NORMA (CSV)"
        Me.BTCONFRO12.UseVisualStyleBackColor = False
        '
        'BTCONFRO11
        '
        Me.BTCONFRO11.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.BTCONFRO11.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BTCONFRO11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTCONFRO11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTCONFRO11.Location = New System.Drawing.Point(8, 28)
        Me.BTCONFRO11.Margin = New System.Windows.Forms.Padding(4)
        Me.BTCONFRO11.Name = "BTCONFRO11"
        Me.BTCONFRO11.Size = New System.Drawing.Size(445, 42)
        Me.BTCONFRO11.TabIndex = 4
        Me.BTCONFRO11.Text = "INCRA - 1a. e 2a. NORMA (CSV)"
        Me.BTCONFRO11.UseVisualStyleBackColor = False
        '
        'BRVIDEOAULA
        '
        Me.BRVIDEOAULA.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.BRVIDEOAULA.Enabled = False
        Me.BRVIDEOAULA.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BRVIDEOAULA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BRVIDEOAULA.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BRVIDEOAULA.Location = New System.Drawing.Point(16, 476)
        Me.BRVIDEOAULA.Margin = New System.Windows.Forms.Padding(4)
        Me.BRVIDEOAULA.Name = "BRVIDEOAULA"
        Me.BRVIDEOAULA.Size = New System.Drawing.Size(445, 44)
        Me.BRVIDEOAULA.TabIndex = 5
        Me.BRVIDEOAULA.Text = "VIDEO AULA"
        Me.BRVIDEOAULA.UseVisualStyleBackColor = False
        '
        'BTSAIR
        '
        Me.BTSAIR.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.BTSAIR.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BTSAIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTSAIR.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTSAIR.Location = New System.Drawing.Point(489, 476)
        Me.BTSAIR.Margin = New System.Windows.Forms.Padding(4)
        Me.BTSAIR.Name = "BTSAIR"
        Me.BTSAIR.Size = New System.Drawing.Size(443, 44)
        Me.BTSAIR.TabIndex = 6
        Me.BTSAIR.Text = "S A I R"
        Me.BTSAIR.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.BTCONFRO5B)
        Me.GroupBox2.Controls.Add(Me.TextBox2)
        Me.GroupBox2.Controls.Add(Me.BTCONFRO7)
        Me.GroupBox2.Controls.Add(Me.BTCONFRO6)
        Me.GroupBox2.Controls.Add(Me.BTCONFRO5)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(482, 15)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(466, 310)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "SICAR"
        '
        'BTCONFRO5B
        '
        Me.BTCONFRO5B.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BTCONFRO5B.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BTCONFRO5B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTCONFRO5B.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTCONFRO5B.Location = New System.Drawing.Point(7, 106)
        Me.BTCONFRO5B.Margin = New System.Windows.Forms.Padding(4)
        Me.BTCONFRO5B.Name = "BTCONFRO5B"
        Me.BTCONFRO5B.Size = New System.Drawing.Size(444, 38)
        Me.BTCONFRO5B.TabIndex = 6
        Me.BTCONFRO5B.Text = " CONFROMAP - VALNERO *2"
        Me.BTCONFRO5B.UseVisualStyleBackColor = False
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(7, 34)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(444, 22)
        Me.TextBox2.TabIndex = 5
        Me.TextBox2.Text = "Consulte e Baixe KML, JsonGeo, Shapefile e TXT de Poligonos"
        '
        'BTCONFRO7
        '
        Me.BTCONFRO7.BackColor = System.Drawing.Color.Yellow
        Me.BTCONFRO7.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BTCONFRO7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTCONFRO7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTCONFRO7.Location = New System.Drawing.Point(7, 207)
        Me.BTCONFRO7.Margin = New System.Windows.Forms.Padding(4)
        Me.BTCONFRO7.Name = "BTCONFRO7"
        Me.BTCONFRO7.Size = New System.Drawing.Size(444, 38)
        Me.BTCONFRO7.TabIndex = 3
        Me.BTCONFRO7.Text = "I3GEO-VOVKA *3"
        Me.BTCONFRO7.UseVisualStyleBackColor = False
        '
        'BTCONFRO6
        '
        Me.BTCONFRO6.BackColor = System.Drawing.Color.Aqua
        Me.BTCONFRO6.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BTCONFRO6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTCONFRO6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTCONFRO6.Location = New System.Drawing.Point(7, 157)
        Me.BTCONFRO6.Margin = New System.Windows.Forms.Padding(4)
        Me.BTCONFRO6.Name = "BTCONFRO6"
        Me.BTCONFRO6.Size = New System.Drawing.Size(443, 38)
        Me.BTCONFRO6.TabIndex = 2
        Me.BTCONFRO6.Text = "UMAP-UMBRELLA *2"
        Me.BTCONFRO6.UseVisualStyleBackColor = False
        '
        'BTCONFRO5
        '
        Me.BTCONFRO5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BTCONFRO5.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BTCONFRO5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTCONFRO5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTCONFRO5.Location = New System.Drawing.Point(7, 60)
        Me.BTCONFRO5.Margin = New System.Windows.Forms.Padding(4)
        Me.BTCONFRO5.Name = "BTCONFRO5"
        Me.BTCONFRO5.Size = New System.Drawing.Size(444, 38)
        Me.BTCONFRO5.TabIndex = 1
        Me.BTCONFRO5.Text = " CONFROMAP - VALNERO *1"
        Me.BTCONFRO5.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(140, 329)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(608, 25)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "*1 Atualizado mensalmente      *2 Atualizado diariamente      *3 online"
        '
        'FRMCONFRO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.ClientSize = New System.Drawing.Size(966, 533)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.BTSAIR)
        Me.Controls.Add(Me.BRVIDEOAULA)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "FRMCONFRO"
        Me.Text = "CONFRO2000 - CONSULTA CONFRONTANTES"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BTCONFRO3 As System.Windows.Forms.Button
    Friend WithEvents BTCONFRO2 As System.Windows.Forms.Button
    Friend WithEvents BTCONFRO1A As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents BTCONFRO12 As System.Windows.Forms.Button
    Friend WithEvents BTCONFRO11 As System.Windows.Forms.Button
    Friend WithEvents BRVIDEOAULA As System.Windows.Forms.Button
    Friend WithEvents BTSAIR As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BTCONFRO7 As System.Windows.Forms.Button
    Friend WithEvents BTCONFRO6 As System.Windows.Forms.Button
    Friend WithEvents BTCONFRO5 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents BTCONFRO4 As System.Windows.Forms.Button
    Friend WithEvents BTCONFRO1B As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BTCONFRO5B As System.Windows.Forms.Button

End Class
