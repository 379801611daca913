''' <summary>
''' Re-runs the SIGEF query tool for the code shown, passing only that code, and closes with XRETCOD
''' set to 1 if the three CSV files for the code exist afterwards, or 0 otherwise.
''' </summary>
Public Class FormPARCELASIGEFCSV

    Private Sub FormPARCELASIGEFCSV_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        TXTCODIGO.Text = XCODIGO
    End Sub

    Private Sub BTIMPORTAR_Click(sender As System.Object, e As System.EventArgs) Handles BTIMPORTAR.Click

        XCODIGO = TXTCODIGO.Text.Trim
        Try

            Dim XFLAQ1 As String = XDRV & "SIGEF\CONSULTASIGEF.EXE"
            Dim startInfo As New ProcessStartInfo
            startInfo.FileName = XFLAQ1
            ' Unlike the query form, no CPF or password is passed here, and the code is not
            ' wrapped in quotes.
            startInfo.Arguments = XCODIGO
            startInfo.Verb = "runas"
            Using myProcess As Process = Process.Start(startInfo)
                myProcess.WaitForExit()
            End Using
            Dim XFLAQ2 As String = XDRV & "SIGEF\" & XCODIGO & "-informa.csv"
            Dim XFLAQ3 As String = XDRV & "SIGEF\" & XCODIGO & "-vertices.csv"
            Dim XFLAQ4 As String = XDRV & "SIGEF\" & XCODIGO & "-limites.csv"
            If My.Computer.FileSystem.FileExists(XFLAQ2) And
            My.Computer.FileSystem.FileExists(XFLAQ3) And
            My.Computer.FileSystem.FileExists(XFLAQ4) Then
                XRETCOD = 1
            Else
                XRETCOD = 0
            End If
        Catch
            ' A failed start, including a declined elevation prompt, counts as a missing parcel;
            ' the form closes in either case.
            XRETCOD = 0
        End Try
        Me.Close()
    End Sub

End Class
