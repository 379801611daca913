<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormGERINS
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
        Me.LBLNSE = New System.Windows.Forms.Label()
        Me.LSTLISTAINS = New System.Windows.Forms.ListBox()
        Me.BTSAIR = New System.Windows.Forms.Button()
        Me.BTREMOVE = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LBLNSE
        '
        Me.LBLNSE.AutoSize = True
        Me.LBLNSE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLNSE.Location = New System.Drawing.Point(12, 8)
        Me.LBLNSE.Name = "LBLNSE"
        Me.LBLNSE.Size = New System.Drawing.Size(65, 16)
        Me.LBLNSE.TabIndex = 7
        Me.LBLNSE.Text = "LBLNSE"
        '
        'LSTLISTAINS
        '
        Me.LSTLISTAINS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LSTLISTAINS.FormattingEnabled = True
        Me.LSTLISTAINS.ItemHeight = 16
        Me.LSTLISTAINS.Location = New System.Drawing.Point(12, 40)
        Me.LSTLISTAINS.Name = "LSTLISTAINS"
        Me.LSTLISTAINS.Size = New System.Drawing.Size(387, 116)
        Me.LSTLISTAINS.TabIndex = 6
        '
        'BTSAIR
        '
        Me.BTSAIR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTSAIR.Location = New System.Drawing.Point(265, 173)
        Me.BTSAIR.Name = "BTSAIR"
        Me.BTSAIR.Size = New System.Drawing.Size(134, 29)
        Me.BTSAIR.TabIndex = 5
        Me.BTSAIR.Text = "SAIR"
        Me.BTSAIR.UseVisualStyleBackColor = True
        '
        'BTREMOVE
        '
        Me.BTREMOVE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTREMOVE.Location = New System.Drawing.Point(12, 173)
        Me.BTREMOVE.Name = "BTREMOVE"
        Me.BTREMOVE.Size = New System.Drawing.Size(227, 29)
        Me.BTREMOVE.TabIndex = 4
        Me.BTREMOVE.Text = "REMOVER"
        Me.BTREMOVE.UseVisualStyleBackColor = True
        '
        'FormGERINS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.ClientSize = New System.Drawing.Size(412, 214)
        Me.Controls.Add(Me.LBLNSE)
        Me.Controls.Add(Me.LSTLISTAINS)
        Me.Controls.Add(Me.BTSAIR)
        Me.Controls.Add(Me.BTREMOVE)
        Me.Name = "FormGERINS"
        Me.Text = "GERENCIAR INSTALAÇÕES"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LBLNSE As System.Windows.Forms.Label
    Friend WithEvents LSTLISTAINS As System.Windows.Forms.ListBox
    Friend WithEvents BTSAIR As System.Windows.Forms.Button
    Friend WithEvents BTREMOVE As System.Windows.Forms.Button
End Class
