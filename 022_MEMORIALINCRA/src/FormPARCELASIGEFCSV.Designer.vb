<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPARCELASIGEFCSV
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
        Me.BTIMPORTAR = New System.Windows.Forms.Button()
        Me.TXTCODIGO = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'BTIMPORTAR
        '
        Me.BTIMPORTAR.Location = New System.Drawing.Point(174, 53)
        Me.BTIMPORTAR.Name = "BTIMPORTAR"
        Me.BTIMPORTAR.Size = New System.Drawing.Size(145, 28)
        Me.BTIMPORTAR.TabIndex = 8
        Me.BTIMPORTAR.Text = "IMPORTAR"
        Me.BTIMPORTAR.UseVisualStyleBackColor = True
        '
        'TXTCODIGO
        '
        Me.TXTCODIGO.Font = New System.Drawing.Font("Lucida Console", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTCODIGO.Location = New System.Drawing.Point(5, 14)
        Me.TXTCODIGO.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.TXTCODIGO.Name = "TXTCODIGO"
        Me.TXTCODIGO.Size = New System.Drawing.Size(499, 26)
        Me.TXTCODIGO.TabIndex = 6
        '
        'FormPARCELASIGEFCSV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(517, 93)
        Me.Controls.Add(Me.BTIMPORTAR)
        Me.Controls.Add(Me.TXTCODIGO)
        Me.Name = "FormPARCELASIGEFCSV"
        Me.Text = "FormPARCELASIGEFCSV"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BTIMPORTAR As System.Windows.Forms.Button
    Friend WithEvents TXTCODIGO As System.Windows.Forms.TextBox
End Class
