' Written for the build: the captcha dialog of LFCAPTCHA. Shows XIMG and takes the typed text into XTXT.
Public Class FormCAPTCHA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The label shows XIMG as text, in a bold monospaced font.
    ''' </summary>
    Friend WithEvents LBLIMG As New Label With {.Name = "LBLIMG", .Location = New Point(12, 12), .AutoSize = True, .Font = New Font(FontFamily.GenericMonospace, 16.0!, FontStyle.Bold)}
    Friend WithEvents TXTTXT As New TextBox With {.Name = "TXTTXT", .Location = New Point(12, 52), .Width = 200}
    Friend WithEvents BTOK As New Button With {.Name = "BTOK", .Location = New Point(12, 84), .Text = "OK"}

    Public Sub New()
        Me.Text = "CAPTCHA"
        Me.ClientSize = New Size(226, 120)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        ' With AcceptButton set, pressing Enter in the text box takes the typed text the same way
        ' a click on OK does.
        Me.AcceptButton = BTOK
        Me.Controls.AddRange({LBLIMG, TXTTXT, BTOK})
    End Sub

    Private Sub FormCAPTCHA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LBLIMG.Text = XIMG
        ' XTXT is cleared on load. Closing the dialog without OK therefore leaves it empty rather
        ' than holding an earlier answer.
        XTXT = ""
    End Sub

    Private Sub BTOK_Click(sender As Object, e As EventArgs) Handles BTOK.Click
        ' The typed text leaves the form only through the shared XTXT. No DialogResult is set
        ' here.
        XTXT = TXTTXT.Text
        Me.Close()
    End Sub
End Class
