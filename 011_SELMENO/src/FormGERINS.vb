' Lists the installations registered under the serial number in XNSERIE0 and lets the user delete
' one of them. On load the form fetches a JSON array from a web service, turns each record into a
' "serial * uname * cname" line in LSTLISTAINS and records the outcome in RETCOD. Selecting a line
' copies its text into ITEMSEL, and BTREMOVE then splits that text back into fields and sends them
' in a PUT request. All visible text is chosen by XIDI, using its BR, EN, FR or ES branches.
Imports System.Net
Imports Newtonsoft.Json

Public Class FormGERINS

    ''' <summary>
    ''' Holds the text of the selected list line. It is the only link between the list and the
    ''' remove handler, which parses this text back into fields.
    ''' </summary>
    Dim ITEMSEL As String = ""
    Dim XNSERIEY As String
    Private Sub FormGERINS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Select Case XIDI
            Case "BR"
                Me.Text = "GERENCIAR INSTALAÇÕES (BR)"
                BTREMOVE.Text = "REMOVER"
                BTSAIR.Text = "SAIR"
            Case "EN"
                Me.Text = "MANAGE FACILITIES (EN)"
                BTREMOVE.Text = "TO REMOVE"
                BTSAIR.Text = "GO OUT"
            Case "FR"
                Me.Text = "GÉRER LES INSTALLATIONS (FR)"
                BTREMOVE.Text = "RETIRER"
                BTSAIR.Text = "SORTIR"
            Case "ES"
                Me.Text = "ADMINISTRAR INSTALACIONES (ES)"
                BTREMOVE.Text = "PARA ELIMINAR"
                BTSAIR.Text = "SALIR"
        End Select
        LBLNSE.Text = XNSERIE0
        ' RETCOD ends as 1 when records were listed, 2 when the service returned none, and 0 when
        ' the request or the parsing failed.
        RETCOD = 0
        Try
            JSURL = "https://servidor.example/apilisins/" & XNSERIE0
            Dim req As HttpWebRequest = WebRequest.Create(JSURL)
            ' Timeout is in milliseconds, so the fetch gives up after 10 seconds and falls into
            ' the Catch.
            req.Timeout = 10000
            Dim resp As HttpWebResponse = req.GetResponse
            Dim receiveStream As IO.Stream = resp.GetResponseStream
            Dim readStream As New IO.StreamReader(receiveStream)
            Dim retorno As String = readStream.ReadToEnd
            readStream.Close()
            resp.Close()
            Dim dRETORNO As Object
            ' DeserializeObject without a type returns a JSON token, so Count and the For Each
            ' below are late-bound, and each element must be an object to fit the JObject loop
            ' variable.
            dRETORNO = JsonConvert.DeserializeObject(retorno)
            If dRETORNO.COUNT > 0 Then
                RETCOD = 1
                LSTLISTAINS.ClearSelected()
                For Each REGISTRO As Newtonsoft.Json.Linq.JObject In dRETORNO
                    VNSERIE0 = REGISTRO.Item("nserie0")
                    VUNAME = REGISTRO.Item("uname")
                    VCNAME = REGISTRO.Item("cname")
                    VCHAVE = REGISTRO.Item("chave")
                    ' Records whose chave is "X" get a "-X" suffix on the cname part, and the
                    ' remove handler strips it before sending.
                    If VCHAVE = "X" Then
                        LINHA = VNSERIE0 + " * " + VUNAME + " * " + VCNAME + "-X"
                    Else
                        LINHA = VNSERIE0 + " * " + VUNAME + " * " + VCNAME
                    End If
                    LSTLISTAINS.Items.Add(LINHA)
                Next
            Else
                ' With no records there is nothing to remove, so the button is disabled.
                BTREMOVE.Enabled = False
                RETCOD = 2 'INSTALAÇÃO NÃO ENCONTRADA
            End If
        Catch
            ' A failure in the request, read or parse shows no message and keeps whatever lines
            ' were already added.
            RETCOD = 0
        End Try
    End Sub

    Private Sub BTREMOVE_Click(sender As Object, e As EventArgs) Handles BTREMOVE.Click
        Dim RESPOSTA As DialogResult
        Select Case XIDI
            Case "BR"
                RESPOSTA = MessageBox.Show("CONFIRMA A EXCLUSÃO DE: " + vbCrLf + vbCrLf + ITEMSEL, ITEMSEL, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Case "EN"
                RESPOSTA = MessageBox.Show("CONFIRMS THE EXCLUSION OF: " + vbCrLf + vbCrLf + ITEMSEL, ITEMSEL, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Case "FR"
                RESPOSTA = MessageBox.Show("CONFIRME L'EXCLUSION DE: " + vbCrLf + vbCrLf + ITEMSEL, ITEMSEL, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Case "ES"
                RESPOSTA = MessageBox.Show("CONFIRMA LA EXCLUSIÓN DE: " + vbCrLf + vbCrLf + ITEMSEL, ITEMSEL, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        End Select
        If RESPOSTA = DialogResult.Yes Then
            ' Example: "A1 * joe * PC-X" splits into "A1 ", " joe " and " PC-X", which trim to A1,
            ' joe and PC-X, and the suffix check below turns PC-X into PC. An empty ITEMSEL splits
            ' into a single part and returns here without sending anything.
            Dim PARM() As String = ITEMSEL.Split("*")
            If PARM.Length < 3 Then
                Exit Sub
            End If
            VNSERIE0 = PARM(0).Trim
            VUNAME = PARM(1).Trim
            VCNAME = PARM(2).Trim
            If VCNAME.EndsWith("-X") Then VCNAME = VCNAME.Substring(0, VCNAME.Length - 2)
            RETCOD = 0
            Try
                ' With the example values the body reads {"nserie0": "A1","uname": "joe","cname":
                ' "PC"}.
                Dim JSONBODY As String = "{" + """nserie0"": """ + VNSERIE0 + """," + """uname"": """ + VUNAME + """," + """cname"": """ + VCNAME + """}"
                Dim postbytes As Byte() = System.Text.Encoding.UTF8.GetBytes(JSONBODY)

                Dim URLDEL As String = "https://servidor.example/apidelins"

                Dim req As HttpWebRequest = WebRequest.Create(URLDEL)
                req.Timeout = 10000
                ' ContentLength is the UTF-8 byte count, which can exceed the string length for
                ' accented text, and it must be set before the request stream is opened.
                req.ContentLength = postbytes.Length
                req.ContentType = "application/json"
                req.Method = "PUT"
                Using sendstream As IO.Stream = req.GetRequestStream()
                    sendstream.Write(postbytes, 0, postbytes.Length)
                End Using
                Dim retorno As String = ""
                Using resp As WebResponse = req.GetResponse()
                    Dim receiveStream As IO.Stream = resp.GetResponseStream()
                    Dim readStream As New IO.StreamReader(receiveStream)
                    retorno = readStream.ReadToEnd
                    readStream.Close()
                End Using
                ' The reply body is compared with numbers: 0 shows the not-found message, 1 takes
                ' the success path below, and any other reply shows nothing.
                Select Case XIDI
                    Case "BR"
                        If retorno = 0 Then MsgBox(XNSERIE0 + " * " + "NÃO ENCONTRADO E NÃO DELETADO" + " *")
                    Case "EN"
                        If retorno = 0 Then MsgBox(XNSERIE0 + " * " + "NOT FOUND AND NOT DELETED" + " *")
                    Case "FR"
                        If retorno = 0 Then MsgBox(XNSERIE0 + " * " + "NON TROUVÉ ET NON SUPPRIMÉ" + " *")
                    Case "ES"
                        If retorno = 0 Then MsgBox(XNSERIE0 + " * " + "NO ENCONTRADO Y NO ELIMINADO" + " *")
                End Select
                If retorno = 1 Then
                    Select Case XIDI
                        Case "BR"
                            MessageBox.Show(ITEMSEL + vbCrLf + vbCrLf + "EXCLUIDO COM SUCESSO")
                        Case "EN"
                            MessageBox.Show(ITEMSEL + vbCrLf + vbCrLf + "SUCCESSFULLY DELETED")
                        Case "FR"
                            MessageBox.Show(ITEMSEL + vbCrLf + vbCrLf + "SUPPRIMÉ AVEC SUCCÈS")
                        Case "ES"
                            MessageBox.Show(ITEMSEL + vbCrLf + vbCrLf + "ELIMINADO CON ÉXITO")
                    End Select
                    ' Removing by value takes out the first line whose text equals ITEMSEL.
                    LSTLISTAINS.Items.Remove(ITEMSEL)
                    LSTLISTAINS.ClearSelected()
                    ' ITEMSEL is reset after ClearSelected because the selection handler ignores
                    ' an empty selection and would otherwise keep the old text.
                    ITEMSEL = ""
                    If LSTLISTAINS.Items.Count = 0 Then
                        BTREMOVE.Enabled = False
                    End If
                End If
            Catch
                ' Any exception from the PUT, including a timeout, ends here with a generic
                ' message, and the list is left unchanged.
                Select Case XIDI
                    Case "BR"
                        MsgBox("NÃO DELETADO")
                    Case "EN"
                        MsgBox("NOT DELETED")
                    Case "FR"
                        MsgBox("NON SUPPRIMÉ")
                    Case "ES"
                        MsgBox("NO ELIMINADO")
                End Select
            End Try

        Else
            ' When the user declines, the line stays in the list and ITEMSEL keeps its text.
            Select Case XIDI
                Case "BR"
                    MessageBox.Show(ITEMSEL + vbCrLf + vbCrLf + "FOI MANTIDO")
                Case "EN"
                    MessageBox.Show(ITEMSEL + vbCrLf + vbCrLf + "WAS MAINTAINED")
                Case "FR"
                    MessageBox.Show(ITEMSEL + vbCrLf + vbCrLf + "A ÉTÉ MAINTENU")
                Case "ES"
                    MessageBox.Show(ITEMSEL + vbCrLf + vbCrLf + "FUE MANTENIDO")
            End Select
        End If

    End Sub

    Private Sub BTSAIR_Click(sender As Object, e As EventArgs) Handles BTSAIR.Click
        Close()
    End Sub

    ''' <summary>
    ''' ITEMSEL changes whenever an item becomes selected, by click or by keys, and it is cleared
    ''' after that item is deleted.
    ''' </summary>
    Private Sub LSTLISTAINS_Click(sender As Object, e As EventArgs) Handles LSTLISTAINS.Click, LSTLISTAINS.SelectedIndexChanged
        ' A cleared selection reports Nothing, and in that case ITEMSEL keeps its previous text.
        If LSTLISTAINS.SelectedItem IsNot Nothing Then
            ITEMSEL = LSTLISTAINS.SelectedItem.ToString
        End If
    End Sub
End Class
