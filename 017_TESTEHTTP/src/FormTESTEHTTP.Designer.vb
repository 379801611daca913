<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTESTEHTTP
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
        Me.BTTESTEHTTP = New System.Windows.Forms.Button()
        Me.BTTESTEHTTP1 = New System.Windows.Forms.Button()
        Me.BTTESTEHTTP2 = New System.Windows.Forms.Button()
        Me.BTTESTEWEB = New System.Windows.Forms.Button()
        Me.BTTESTEHTTP3 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'BTTESTEHTTP
        '
        Me.BTTESTEHTTP.Location = New System.Drawing.Point(66, 27)
        Me.BTTESTEHTTP.Name = "BTTESTEHTTP"
        Me.BTTESTEHTTP.Size = New System.Drawing.Size(122, 46)
        Me.BTTESTEHTTP.TabIndex = 0
        Me.BTTESTEHTTP.Text = "TESTE HTTP"
        Me.BTTESTEHTTP.UseVisualStyleBackColor = True
        '
        'BTTESTEHTTP1
        '
        Me.BTTESTEHTTP1.Location = New System.Drawing.Point(66, 79)
        Me.BTTESTEHTTP1.Name = "BTTESTEHTTP1"
        Me.BTTESTEHTTP1.Size = New System.Drawing.Size(122, 46)
        Me.BTTESTEHTTP1.TabIndex = 1
        Me.BTTESTEHTTP1.Text = "TESTE HTTP 1"
        Me.BTTESTEHTTP1.UseVisualStyleBackColor = True
        '
        'BTTESTEHTTP2
        '
        Me.BTTESTEHTTP2.Location = New System.Drawing.Point(66, 131)
        Me.BTTESTEHTTP2.Name = "BTTESTEHTTP2"
        Me.BTTESTEHTTP2.Size = New System.Drawing.Size(122, 46)
        Me.BTTESTEHTTP2.TabIndex = 2
        Me.BTTESTEHTTP2.Text = "TESTE HTTP 2"
        Me.BTTESTEHTTP2.UseVisualStyleBackColor = True
        '
        'BTTESTEWEB
        '
        Me.BTTESTEWEB.Location = New System.Drawing.Point(66, 235)
        Me.BTTESTEWEB.Name = "BTTESTEWEB"
        Me.BTTESTEWEB.Size = New System.Drawing.Size(122, 46)
        Me.BTTESTEWEB.TabIndex = 3
        Me.BTTESTEWEB.Text = "TESTE WEB"
        Me.BTTESTEWEB.UseVisualStyleBackColor = True
        '
        'BTTESTEHTTP3
        '
        Me.BTTESTEHTTP3.Location = New System.Drawing.Point(66, 183)
        Me.BTTESTEHTTP3.Name = "BTTESTEHTTP3"
        Me.BTTESTEHTTP3.Size = New System.Drawing.Size(122, 46)
        Me.BTTESTEHTTP3.TabIndex = 4
        Me.BTTESTEHTTP3.Text = "TESTE HTTP 3"
        Me.BTTESTEHTTP3.UseVisualStyleBackColor = True
        '
        'FormTESTEHTTP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(270, 321)
        Me.Controls.Add(Me.BTTESTEHTTP3)
        Me.Controls.Add(Me.BTTESTEWEB)
        Me.Controls.Add(Me.BTTESTEHTTP2)
        Me.Controls.Add(Me.BTTESTEHTTP1)
        Me.Controls.Add(Me.BTTESTEHTTP)
        Me.Name = "FormTESTEHTTP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TESTE HTTP 4.5"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BTTESTEHTTP As System.Windows.Forms.Button
    Friend WithEvents BTTESTEHTTP1 As System.Windows.Forms.Button
    Friend WithEvents BTTESTEHTTP2 As System.Windows.Forms.Button
    Friend WithEvents BTTESTEWEB As System.Windows.Forms.Button
    Friend WithEvents BTTESTEHTTP3 As System.Windows.Forms.Button

End Class
