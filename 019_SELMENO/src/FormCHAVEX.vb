' Written for the build: the key dialog of VALNEROCHAVEX. Looks the typed serial number up on the
' licence server (SELMENOVERINSE) and reports what it answers.
Public Class FormCHAVEX
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As New Label With {.Name = "Label1", .Location = New Point(12, 12), .AutoSize = True, .Text = "NÚMERO DE SERIE"}
    ''' <summary>
    ''' Upper casing is applied as the user types, so the lookup always receives the serial number
    ''' in capitals.
    ''' </summary>
    Friend WithEvents TXTNSE As New TextBox With {.Name = "TXTNSE", .Location = New Point(12, 32), .Width = 200, .CharacterCasing = CharacterCasing.Upper}
    Friend WithEvents BTVERIFICAR As New Button With {.Name = "BTVERIFICAR", .Location = New Point(12, 64), .Width = 95, .Text = "VERIFICAR"}
    Friend WithEvents BTSAIR As New Button With {.Name = "BTSAIR", .Location = New Point(117, 64), .Width = 95, .Text = "SAIR"}

    Public Sub New()
        Me.Text = "CHAVE"
        Me.ClientSize = New Size(226, 100)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Controls.AddRange({Label1, TXTNSE, BTVERIFICAR, BTSAIR})
    End Sub

    Private Sub BTVERIFICAR_Click(sender As Object, e As EventArgs) Handles BTVERIFICAR.Click
        Dim F As New SELMENO
        ' The serial number goes in as one TypedValue of code 5005, the string type of a call from
        ' the CAD side. The outcome is read afterwards from shared state, not from a return value.
        F.SELMENOVERINSE(New Autodesk.AutoCAD.DatabaseServices.ResultBuffer(New Autodesk.AutoCAD.DatabaseServices.TypedValue(5005, TXTNSE.Text)))
        ' RETCOD 0 means no connection. 1 means the serial was found, and VNSERIE0 with VCLIENTE
        ' is shown. Any other value means the server answered but did not find the serial.
        Select Case RETCOD
            Case 0
                MsgBox("Não foi possivel conectar ao servidor.", MsgBoxStyle.Information, "CHAVE")
            Case 1
                MsgBox(VNSERIE0 & " * " & VCLIENTE, MsgBoxStyle.Information, "CHAVE")
            Case Else
                MsgBox("NUMERO DE SERIE NÃO ENCONTRADO!", MsgBoxStyle.Question, "CHAVE")
        End Select
    End Sub

    Private Sub BTSAIR_Click(sender As Object, e As EventArgs) Handles BTSAIR.Click
        Me.Close()
    End Sub
End Class
