<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FRMCONFRO
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.BTCONFRO3 = New System.Windows.Forms.Button()
        Me.BTCONFRO2 = New System.Windows.Forms.Button()
        Me.BTCONFRO1 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.BTCONFRO12 = New System.Windows.Forms.Button()
        Me.BTCONFRO11 = New System.Windows.Forms.Button()
        Me.BRVIDEOAULA = New System.Windows.Forms.Button()
        Me.BTSAIR = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.BTCONFRO7 = New System.Windows.Forms.Button()
        Me.BTCONFRO6 = New System.Windows.Forms.Button()
        Me.BTCONFRO5 = New System.Windows.Forms.Button()
        Me.BTCONFRO4 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BTCONFRO4)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.BTCONFRO3)
        Me.GroupBox1.Controls.Add(Me.BTCONFRO2)
        Me.GroupBox1.Controls.Add(Me.BTCONFRO1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 15)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(381, 255)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "SIGEF / SCNI"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(9, 34)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(364, 19)
        Me.TextBox1.TabIndex = 4
        Me.TextBox1.Text = "Consulte e Baixe KML, JsonGeo, Shapefile e TXT de Poligonos"
        '
        'BTCONFRO3
        '
        Me.BTCONFRO3.BackColor = System.Drawing.Color.Yellow
        Me.BTCONFRO3.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BTCONFRO3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTCONFRO3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTCONFRO3.Location = New System.Drawing.Point(10, 147)
        Me.BTCONFRO3.Margin = New System.Windows.Forms.Padding(4)
        Me.BTCONFRO3.Name = "BTCONFRO3"
        Me.BTCONFRO3.Size = New System.Drawing.Size(363, 38)
        Me.BTCONFRO3.TabIndex = 3
        Me.BTCONFRO3.Text = "I3GEO-VOVKA"
        Me.BTCONFRO3.UseVisualStyleBackColor = False
        '
        'BTCONFRO2
        '
        Me.BTCONFRO2.BackColor = System.Drawing.Color.Aqua
        Me.BTCONFRO2.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BTCONFRO2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTCONFRO2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTCONFRO2.Location = New System.Drawing.Point(9, 101)
        Me.BTCONFRO2.Margin = New System.Windows.Forms.Padding(4)
        Me.BTCONFRO2.Name = "BTCONFRO2"
        Me.BTCONFRO2.Size = New System.Drawing.Size(364, 38)
        Me.BTCONFRO2.TabIndex = 2
        Me.BTCONFRO2.Text = "UMAP-UMBRELLA"
        Me.BTCONFRO2.UseVisualStyleBackColor = False
        '
        'BTCONFRO1
        '
        Me.BTCONFRO1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BTCONFRO1.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BTCONFRO1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTCONFRO1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTCONFRO1.Location = New System.Drawing.Point(9, 55)
        Me.BTCONFRO1.Margin = New System.Windows.Forms.Padding(4)
        Me.BTCONFRO1.Name = "BTCONFRO1"
        Me.BTCONFRO1.Size = New System.Drawing.Size(364, 38)
        Me.BTCONFRO1.TabIndex = 1
        Me.BTCONFRO1.Text = " CONFROMAP - VALNERO"
        Me.BTCONFRO1.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.BTCONFRO12)
        Me.GroupBox3.Controls.Add(Me.BTCONFRO11)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(13, 489)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(376, 109)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "IMPORTA PARCELAS "
        '
        'BTCONFRO12
        '
        Me.BTCONFRO12.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.BTCONFRO12.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BTCONFRO12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTCONFRO12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTCONFRO12.Location = New System.Drawing.Point(8, 69)
        Me.BTCONFRO12.Margin = New System.Windows.Forms.Padding(4)
        Me.BTCONFRO12.Name = "BTCONFRO12"
        Me.BTCONFRO12.Size = New System.Drawing.Size(350, 33)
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
        Me.BTCONFRO11.Size = New System.Drawing.Size(350, 33)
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
        Me.BRVIDEOAULA.Location = New System.Drawing.Point(13, 616)
        Me.BRVIDEOAULA.Margin = New System.Windows.Forms.Padding(4)
        Me.BRVIDEOAULA.Name = "BRVIDEOAULA"
        Me.BRVIDEOAULA.Size = New System.Drawing.Size(175, 44)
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
        Me.BTSAIR.Location = New System.Drawing.Point(214, 616)
        Me.BTSAIR.Margin = New System.Windows.Forms.Padding(4)
        Me.BTSAIR.Name = "BTSAIR"
        Me.BTSAIR.Size = New System.Drawing.Size(175, 44)
        Me.BTSAIR.TabIndex = 6
        Me.BTSAIR.Text = "S A I R"
        Me.BTSAIR.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBox2)
        Me.GroupBox2.Controls.Add(Me.BTCONFRO7)
        Me.GroupBox2.Controls.Add(Me.BTCONFRO6)
        Me.GroupBox2.Controls.Add(Me.BTCONFRO5)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 278)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(377, 194)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "SICAR"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(7, 30)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(360, 19)
        Me.TextBox2.TabIndex = 5
        Me.TextBox2.Text = "Consulte e Baixe KML, JsonGeo, Shapefile e TXT de Poligonos"
        '
        'BTCONFRO7
        '
        Me.BTCONFRO7.BackColor = System.Drawing.Color.Yellow
        Me.BTCONFRO7.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BTCONFRO7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTCONFRO7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTCONFRO7.Location = New System.Drawing.Point(8, 146)
        Me.BTCONFRO7.Margin = New System.Windows.Forms.Padding(4)
        Me.BTCONFRO7.Name = "BTCONFRO7"
        Me.BTCONFRO7.Size = New System.Drawing.Size(359, 38)
        Me.BTCONFRO7.TabIndex = 3
        Me.BTCONFRO7.Text = "I3GEO-VOVKA"
        Me.BTCONFRO7.UseVisualStyleBackColor = False
        '
        'BTCONFRO6
        '
        Me.BTCONFRO6.BackColor = System.Drawing.Color.Aqua
        Me.BTCONFRO6.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BTCONFRO6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTCONFRO6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTCONFRO6.Location = New System.Drawing.Point(8, 98)
        Me.BTCONFRO6.Margin = New System.Windows.Forms.Padding(4)
        Me.BTCONFRO6.Name = "BTCONFRO6"
        Me.BTCONFRO6.Size = New System.Drawing.Size(361, 38)
        Me.BTCONFRO6.TabIndex = 2
        Me.BTCONFRO6.Text = "UMAP-UMBRELLA"
        Me.BTCONFRO6.UseVisualStyleBackColor = False
        '
        'BTCONFRO5
        '
        Me.BTCONFRO5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BTCONFRO5.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BTCONFRO5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTCONFRO5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTCONFRO5.Location = New System.Drawing.Point(8, 51)
        Me.BTCONFRO5.Margin = New System.Windows.Forms.Padding(4)
        Me.BTCONFRO5.Name = "BTCONFRO5"
        Me.BTCONFRO5.Size = New System.Drawing.Size(361, 38)
        Me.BTCONFRO5.TabIndex = 1
        Me.BTCONFRO5.Text = " CONFROMAP - VALNERO"
        Me.BTCONFRO5.UseVisualStyleBackColor = False
        '
        'BTCONFRO4
        '
        Me.BTCONFRO4.BackColor = System.Drawing.Color.Gold
        Me.BTCONFRO4.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.BTCONFRO4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTCONFRO4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTCONFRO4.Location = New System.Drawing.Point(10, 193)
        Me.BTCONFRO4.Margin = New System.Windows.Forms.Padding(4)
        Me.BTCONFRO4.Name = "BTCONFRO4"
        Me.BTCONFRO4.Size = New System.Drawing.Size(363, 38)
        Me.BTCONFRO4.TabIndex = 5
        Me.BTCONFRO4.Text = "GEOSERVER"
        Me.BTCONFRO4.UseVisualStyleBackColor = False
        '
        'FRMCONFRO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.ClientSize = New System.Drawing.Size(402, 673)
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

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents BTCONFRO3 As Button
    Friend WithEvents BTCONFRO2 As Button
    Friend WithEvents BTCONFRO1 As Button
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents BTCONFRO12 As Button
    Friend WithEvents BTCONFRO11 As Button
    Friend WithEvents BRVIDEOAULA As Button
    Friend WithEvents BTSAIR As Button
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents BTCONFRO7 As Button
    Friend WithEvents BTCONFRO6 As Button
    Friend WithEvents BTCONFRO5 As Button
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents BTCONFRO4 As Button
End Class
