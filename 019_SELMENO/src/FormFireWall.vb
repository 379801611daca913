' Written for the build: the firewall dialog of FIREWALLAPI. Shows the installation read from the
' registry and tests whether the licence server can be reached (the SELMENO command's check).
Public Class FormFireWall
    Inherits System.Windows.Forms.Form

    Friend WithEvents LBLID As New Label With {.Name = "LBLID", .Location = New Point(12, 12), .AutoSize = True}
    Friend WithEvents BTTESTAR As New Button With {.Name = "BTTESTAR", .Location = New Point(12, 44), .Width = 120, .Text = "TESTAR CONEXÃO"}
    Friend WithEvents BTSAIR As New Button With {.Name = "BTSAIR", .Location = New Point(142, 44), .Width = 120, .Text = "SAIR"}

    Public Sub New()
        Me.Text = "FIREWALL"
        Me.ClientSize = New Size(276, 80)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Controls.AddRange({LBLID, BTTESTAR, BTSAIR})
    End Sub

    Private Sub FormFireWall_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The label takes whatever XNSERIE, XUNAME and XCNAME hold when the form loads. It is not
        ' refreshed after a test.
        LBLID.Text = XNSERIE + " * " + XUNAME + " * " + XCNAME
    End Sub

    Private Sub BTTESTAR_Click(sender As Object, e As EventArgs) Handles BTTESTAR.Click
        Dim F As New SELMENO
        ' The result of the check comes back only through the shared RETCOD.
        F.NewCmdAPI()
        ' Only 0 points at the firewall. 1 means connected and registered, and any other value
        ' means the server answered but the installation is not registered.
        Select Case RETCOD
            Case 0
                MsgBox("NÃO FOI POSSIVEL CONECTAR AO SERVIDOR." + vbNewLine + "VERIFIQUE O FIREWALL.", MsgBoxStyle.Exclamation, "FIREWALL")
            Case 1
                MsgBox("CONECTADO AO SERVIDOR.", MsgBoxStyle.Information, "FIREWALL")
            Case Else
                MsgBox("CONECTADO AO SERVIDOR." + vbNewLine + "NÃO REGISTRADO.", MsgBoxStyle.Exclamation, "FIREWALL")
        End Select
    End Sub

    Private Sub BTSAIR_Click(sender As Object, e As EventArgs) Handles BTSAIR.Click
        Me.Close()
    End Sub
End Class
