' Lets the user pick an INCRA parcel code: the code is loaded from and saved to the current user's
' registry, checked against a CSV named after it in the INCRA folder under XDRV, and can be
' fetched by running an external query tool. SUBVERIBTTXTCODIGO is the shared check that turns the
' import and view buttons on or off. It also leaves the module field XRETCOD holding 0 when no
' file exists, 1 when a file exists or a query ran, and 2 when the user quits.
Imports Microsoft.Win32
Imports System
Imports System.Data
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Public Class FormPARCELAINCRA

    Private Sub FormPARCELAINCRA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' OpenSubKey opens the key read-only and returns Nothing when the key does not exist yet,
        ' so a first run falls through to the empty code.
        K_MICREG = Registry.CurrentUser.OpenSubKey(MICREG)
        If K_MICREG IsNot Nothing Then
            XCODIGOI = K_MICREG.GetValue("XCODIGOI", "").ToString
            K_MICREG.Close()
        Else
            XCODIGOI = ""
        End If
        ' With nothing stored, a fixed default code is shown, so the field never starts empty.
        If XCODIGOI = "" Then XCODIGOI = "081008000136-89"
        ' Setting Text raises TextChanged when the value differs, so the check can run twice at
        ' load; both runs give the same result.
        TXTCODIGO.Text = XCODIGOI
        SUBVERIBTTXTCODIGO()
    End Sub
    Private Sub TXTCODIGO_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTCODIGO.TextChanged
        SUBVERIBTTXTCODIGO()
    End Sub
    Private Sub SUBVERIBTTXTCODIGO()
        ' The path uses the untrimmed text, and XDRV must end with a separator: XDRV "C:\D\" and
        ' code "123" give C:\D\INCRA\123.csv.
        Dim XARQ As String = XDRV & "INCRA\" & TXTCODIGO.Text & ".csv"
        If My.Computer.FileSystem.FileExists(XARQ) Then
            BTIMPORTAR.Enabled = True
            BTVISUALIZAR.Enabled = True
            XCODIGOI = TXTCODIGO.Text.Trim
            XRETCOD = 1
            ' CreateSubKey opens or creates the key writable, so every edit that matches an
            ' existing file persists the trimmed code.
            K_MICREG = Registry.CurrentUser.CreateSubKey(MICREG, RegistryKeyPermissionCheck.ReadWriteSubTree)
            K_MICREG.SetValue("XCODIGOI", XCODIGOI, RegistryValueKind.String)
            K_MICREG.Close()
        Else
            XRETCOD = 0
            BTIMPORTAR.Enabled = False
            BTVISUALIZAR.Enabled = False
        End If
    End Sub
    Private Sub BTCOLAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTCOLAR.Click
        ' Assigning the pasted text raises TextChanged, which reruns the file check.
        TXTCODIGO.Text = Clipboard.GetText().Trim
    End Sub
    Private Sub BTCONSULTAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTCONSULTAR.Click
        ' The code is saved and XRETCOD is set to 1 before the tool runs; the file checks below
        ' reset XRETCOD to 0 when no usable CSV results.
        XCODIGOI = TXTCODIGO.Text.Trim
        K_MICREG = Registry.CurrentUser.CreateSubKey(MICREG, RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_MICREG.SetValue("XCODIGOI", XCODIGOI, RegistryValueKind.String)
        K_MICREG.Close()
        XRETCOD = 1
        Dim XARQ As String = IO.Path.Combine(XDRV, "INCRA", "CONSULTAINCRA.EXE")
        Dim PH As New ProcessStartInfo
        PH.FileName = XARQ
        PH.Arguments = XCODIGOI
        PH.CreateNoWindow = False
        PH.WindowStyle = (ProcessWindowStyle.Hidden)
        ' The runas verb asks for elevation through the shell. If the user refuses, or the tool is
        ' missing, Process.Start throws; the error is shown and the state of the typed code stays.
        PH.Verb = "runas"
        Try
        Using PROC As Process = Process.Start(PH)
            ' Blocks the form until the tool exits, so the CSV is examined only after the tool has
            ' finished writing it.
            PROC.WaitForExit()
        End Using
        Catch ex As System.ComponentModel.Win32Exception
            ' Recomputes the buttons and XRETCOD from the file on disk, which undoes the 1 set
            ' above when no CSV exists.
            SUBVERIBTTXTCODIGO()
            MsgBox(ex.Message, vbCritical)
            Exit Sub
        End Try
        Dim XARQCSV As String = XDRV & "INCRA\" & XCODIGOI & ".csv"

        If My.Computer.FileSystem.FileExists(XARQCSV) Then
            ' A file under 100 bytes counts as an empty answer and is deleted, so a 40-byte result
            ' reaches the not-found branch and disables the buttons.
            If FileLen(XARQCSV) < 100 Then My.Computer.FileSystem.DeleteFile(XARQCSV)
        End If

        If My.Computer.FileSystem.FileExists(XARQCSV) Then
            BTIMPORTAR.Enabled = True
            BTVISUALIZAR.Enabled = True
            MsgBox("PARCELA CONSULTADA COM SUCESSO!")
        Else
            XRETCOD = 0
            BTIMPORTAR.Enabled = False
            BTVISUALIZAR.Enabled = False
            MsgBox("PARCELA NÃO ENCONTARADA")
        End If
    End Sub
    Private Sub BTVISUALIZAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTVISUALIZAR.Click
        Dim XWEB As String = "https://sigef.incra.gov.br/geo/parcela/detalhe/" & XCODIGOI & "/"
        ' Shell-starts the parcel's detail page on the SIGEF site using XCODIGOI, which is the
        ' last saved code and not necessarily the text currently typed.
        System.Diagnostics.Process.Start(XWEB)
    End Sub
    Private Sub BTIMPORTAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTIMPORTAR.Click
        ' Closes without touching XRETCOD; the button is enabled only after a CSV was found, and
        ' finding the CSV also set XRETCOD to 1.
        Me.Close()
    End Sub
    Private Sub BTSAIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTSAIR.Click
        ' The value 2 separates leaving through this button from the file states 0 and 1.
        XRETCOD = 2
        Me.Close()
    End Sub

End Class
