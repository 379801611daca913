''' <summary>
''' Lets the user enter a parcel code, runs an external SIGEF query tool to fetch that parcel's
''' data, and reports the result through the shared XRETCOD flag. Each path checks that the three
''' CSV files named after the code exist in the SIGEF folder under XDRV. When they do, the import
''' button appears and the code is saved under the MICREG registry key, so the next load starts from
''' it. XRETCOD ends as 1 when the files are present, 0 when they are not, and 2 when the user
''' quits.
''' </summary>
Public Class FormPARCELASIGEF

    Private Sub FormPARCELASIGEF_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Restores the last code saved by a successful check; if no value is stored, GetValue
        ' returns the empty default.
        K_MICREG = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(MICREG)
        XCODIGO = K_MICREG.GetValue("XCODIGO", "").ToString
        K_MICREG.Close()
        ' When nothing was saved, a fixed default code is shown instead.
        If XCODIGO = "" Then XCODIGO = "0163e50d-40bb-449c-9758-dbd23de9b7a8"
        TXTCODIGO.Text = XCODIGO
        SUBVERIBTTXTCODIGO()

    End Sub

    Private Sub TXTCODIGO_TextChanged(sender As System.Object, e As System.EventArgs) Handles TXTCODIGO.TextChanged
        SUBVERIBTTXTCODIGO()
    End Sub

    ''' <summary>
    ''' Runs on every edit of the code box, so the import button always matches whether all three
    ''' files exist for the text as typed; the paths use the untrimmed text, while the saved code is
    ''' trimmed.
    ''' </summary>
    Private Sub SUBVERIBTTXTCODIGO()
        Dim XFLAQ1 As String = XDRV & "SIGEF\" & TXTCODIGO.Text & "-informa.csv"
        Dim XFLAQ2 As String = XDRV & "SIGEF\" & TXTCODIGO.Text & "-vertices.csv"
        Dim XFLAQ3 As String = XDRV & "SIGEF\" & TXTCODIGO.Text & "-limites.csv"
        If My.Computer.FileSystem.FileExists(XFLAQ1) And
            My.Computer.FileSystem.FileExists(XFLAQ2) And
            My.Computer.FileSystem.FileExists(XFLAQ3) Then
            BTIMPORTAR.Visible = True
            XCODIGO = TXTCODIGO.Text.Trim
            XRETCOD = 1
            K_MICREG = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(MICREG, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
            K_MICREG.SetValue("XCODIGO", XCODIGO, Microsoft.Win32.RegistryValueKind.String)
            K_MICREG.Close()
        Else
            XRETCOD = 0
            BTIMPORTAR.Visible = False
        End If
    End Sub

    Private Sub BTCOLAR_Click(sender As System.Object, e As System.EventArgs) Handles BTCOLAR.Click
        TXTCODIGO.Text = Clipboard.GetText.Trim
    End Sub

    Private Function ARGQ(ByVal XVALOR As String) As String
        ' Quotes a value for the process command line: backslashes before a quote are doubled and
        ' the quote is escaped, trailing backslashes are doubled, then the whole value is wrapped
        ' in quotes, so ab"c becomes "ab\"c" and x\ becomes "x\\".
        Dim XESC As String = System.Text.RegularExpressions.Regex.Replace(XVALOR, "(\\*)""", "$1$1\""")
        XESC = System.Text.RegularExpressions.Regex.Replace(XESC, "(\\+)$", "$1$1")
        Return """" & XESC & """"
    End Function

    Private Sub BTCONSULTAR_Click(sender As System.Object, e As System.EventArgs) Handles BTCONSULTAR.Click

        XCODIGO = TXTCODIGO.Text.Trim
        Dim CPF As String = TXTCPF.Text
        Dim SENHA As String = TXTSENHA.Text
        Try

            XRETCOD = 1
            Dim XFLAQ4 As String = XDRV & "SIGEF\CONSULTASIGEF.EXE"
            Dim startInfo As New ProcessStartInfo
            startInfo.FileName = XFLAQ4
            startInfo.Arguments = ARGQ(XCODIGO) & " " & ARGQ(CPF) & " " & ARGQ(SENHA)
            ' Asks Windows to run the tool elevated; WaitForExit holds the form until the tool
            ' ends, so the file check below sees the tool's output.
            startInfo.Verb = "runas"
            Using myProcess As Process = Process.Start(startInfo)
                myProcess.WaitForExit()
            End Using

            Dim XFLAQ1 As String = XDRV & "SIGEF\" & XCODIGO & "-informa.csv"
            Dim XFLAQ2 As String = XDRV & "SIGEF\" & XCODIGO & "-vertices.csv"
            Dim XFLAQ3 As String = XDRV & "SIGEF\" & XCODIGO & "-limites.csv"
            If My.Computer.FileSystem.FileExists(XFLAQ1) And
            My.Computer.FileSystem.FileExists(XFLAQ2) And
            My.Computer.FileSystem.FileExists(XFLAQ3) Then
                BTIMPORTAR.Visible = True
                K_MICREG = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(MICREG, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
                K_MICREG.SetValue("XCODIGO", XCODIGO, Microsoft.Win32.RegistryValueKind.String)
                K_MICREG.Close()
                MsgBox("PARCELA CONSULTADA COM SUCESSO!")
            Else
                XRETCOD = 0
                BTIMPORTAR.Visible = False
                MsgBox("PARCELA NÃO ENCONTARADA")
            End If
        Catch
            ' Any failure to start or wait on the tool, such as a declined elevation prompt, is
            ' reported as a missing parcel.
            XRETCOD = 0
            BTIMPORTAR.Visible = False
            MsgBox("PARCELA NÃO ENCONTARADA")
        End Try


    End Sub

    ''' <summary>
    ''' The button is visible only after the files were found, so closing here leaves XRETCOD at 1.
    ''' </summary>
    Private Sub BTIMPORTAR_Click(sender As System.Object, e As System.EventArgs) Handles BTIMPORTAR.Click
        Me.Close()
    End Sub

    Private Sub BTSAIR_Click(sender As System.Object, e As System.EventArgs) Handles BTSAIR.Click
        ' 2 tells the caller that the user quit without a result.
        XRETCOD = 2
        Me.Close()
    End Sub
End Class
