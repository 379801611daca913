' Lists the installations registered under one serial number, fetched from a licensing web
' service, and lets the user delete one of them. On load, captions follow the language code XIDI,
' the list comes from apilisins/<serial>, and each record becomes a list row "serial * uname *
' cname". Picking a row stores its text in ITEMSEL. The remove button splits that text back into
' fields, sends them as JSON in a PUT to apidelins and reads a reply of 0 or 1. Option Compare
' Text makes the = and Select Case string tests, such as VCHAVE = "X", ignore case.
Option Compare Text
Imports Newtonsoft.Json

Public Class FormGERINS

    Private Sub FormGERINS_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' If XIDI matches none of the four codes, the designer captions stay as they are.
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

        ' RETCOD is shared state: 0 when the request fails, 1 when records arrived, 2 when the
        ' server returned an empty array.
        RETCOD = 0

        Dim JSRESPO As String
        Dim request As Net.HttpWebRequest
        Dim response As Net.HttpWebResponse

        'Conexao/requisicao e recebimento dos registros / ilimitado
        Try
            JSURL = My.Settings.URLLICENSING + "apilisins/" + XNSERIE0
            request = Net.WebRequest.Create(JSURL)
            ' The timeout is in milliseconds, so 10000 waits up to 10 seconds before GetResponse
            ' throws.
            request.Timeout = 10000
            response = request.GetResponse
            Dim strm As IO.Stream = response.GetResponseStream
            Dim sr As New IO.StreamReader(strm)

            'Resposta lida
            JSRESPO = sr.ReadToEnd
            sr.Close()
            response.Close()

            'Resposta é um array de registros JSON
            Dim JSOBJECT = JsonConvert.DeserializeObject(JSRESPO)

            If JSOBJECT.COUNT > 0 Then
                RETCOD = 1
                'Lê o objeto para recuperar os campos
                Me.LSTLISTAINS.ClearSelected()
                ' Each element is read as a JObject, and its fields are converted to String when
                ' assigned to the V variables.
                For Each item As Newtonsoft.Json.Linq.JObject In JSOBJECT
                    VNSERIE0 = item("nserie0")
                    VUNAME = item("uname")
                    VCNAME = item("cname")
                    VCHAVE = item("chave")
                    ' For example, a record with nserie0 A1, uname joe, cname PC1 and chave X
                    ' becomes the row "A1 * joe * PC1-X", so the marker rides on the cname field.
                    If VCHAVE = "X" Then
                        LINHA = VNSERIE0 + " * " + VUNAME + " * " + VCNAME + "-X"
                    Else
                        LINHA = VNSERIE0 + " * " + VUNAME + " * " + VCNAME
                    End If
                    Me.LSTLISTAINS.Items.Add(LINHA)
                Next

            Else
                ' An empty array leaves nothing to delete, so removal is switched off.
                Me.BTREMOVE.Enabled = False
                RETCOD = 2
            End If
        Catch ex As Exception
            ' A timeout, HTTP error or unparsable reply leaves the list empty and shows no
            ' message.
            RETCOD = 0
        End Try

    End Sub

    Private Sub BTREMOVE_Click(sender As Object, e As EventArgs) Handles BTREMOVE.Click

        ' ITEMSEL is set when a list row is picked, by click or by keys, so it is empty until the
        ' user picks one.
        If ITEMSEL = "" Then
            Exit Sub
        End If

        ' If XIDI matches no case, no dialog appears, result stays None and the Else branch runs.
        Dim result As DialogResult

        Select Case XIDI
            Case "BR"
                result = MessageBox.Show("CONFIRMA A EXCLUSÃO DE: " + vbCrLf + vbCrLf + ITEMSEL, ITEMSEL, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Case "EN"
                result = MessageBox.Show("CONFIRMS THE EXCLUSION OF: " + vbCrLf + vbCrLf + ITEMSEL, ITEMSEL, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Case "FR"
                result = MessageBox.Show("CONFIRME L'EXCLUSION DE: " + vbCrLf + vbCrLf + ITEMSEL, ITEMSEL, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Case "ES"
                result = MessageBox.Show("CONFIRMA LA EXCLUSIÓN DE: " + vbCrLf + vbCrLf + ITEMSEL, ITEMSEL, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        End Select

        If result = DialogResult.Yes Then

            ' Splitting "A1 * joe * PC1-X" on * gives "A1 ", " joe " and " PC1-X", which are
            ' trimmed. Each field is only the text between two asterisks.
            Dim ARRAYITEM() = ITEMSEL.Split("*")
            VNSERIE0 = ARRAYITEM(0).Trim
            VUNAME = ARRAYITEM(1).Trim
            VCNAME = ARRAYITEM(2).Trim
            ' Removes the -X marker added at load, so the server receives the cname as it was
            ' listed, here PC1.
            If VCNAME.EndsWith("-X") Then VCNAME = VCNAME.Substring(0, VCNAME.Length - 2)

            Dim JSPARAM As String
            Dim JSRESPO As String

            RETCOD = 0

            'Conexao, requisicao e envio no JSON do registro
            Try

                ' For the example row this builds {"nserie0": "A1","uname": "joe","cname": "PC1"}.
                JSPARAM = "{""nserie0"": """ + VNSERIE0 + """," + _
                            """uname"": """ + VUNAME + """," + _
                            """cname"": """ + VCNAME + """}"

                'Monta o comando JSON
                Dim BUFFER1() As Byte
                BUFFER1 = System.Text.Encoding.UTF8.GetBytes(JSPARAM)

                'Tenta a conexao com o servidor
                Dim JSURL As String = My.Settings.URLLICENSING + "apidelins"
                Dim request As Net.HttpWebRequest
                request = Net.WebRequest.Create(JSURL)
                request.Timeout = 10000
                ' ContentLength is the UTF-8 byte count, not the character count, and it is set
                ' before the request stream is opened.
                request.ContentLength = BUFFER1.Length
                request.ContentType = "application/json"
                request.Method = "PUT"
                Using strmis As IO.Stream = request.GetRequestStream()
                    strmis.Write(BUFFER1, 0, BUFFER1.Length)
                End Using

                ' Using closes the response even if reading it throws.
                Using resp As Net.WebResponse = request.GetResponse
                    Dim strm As IO.Stream = resp.GetResponseStream
                    Dim sr As New IO.StreamReader(strm)

                    'Resposta lida
                    JSRESPO = sr.ReadToEnd
                    sr.Close()
                End Using

                Select XIDI
                    Case "BR"
                        ' The reply text is converted to a number for this test, so a non-numeric
                        ' reply throws and ends in the NOT DELETED branch.
                        If JSRESPO = 0 Then
                            MsgBox(XNSERIE0 + " * NÃO ENCONTRADO E NÃO DELETADO *")
                        End If
                    Case "EN"
                        If JSRESPO = 0 Then
                            MsgBox(XNSERIE0 + " * NOT FOUND AND NOT DELETED *")
                        End If
                    Case "FR"
                        If JSRESPO = 0 Then
                            MsgBox(XNSERIE0 + " * NON TROUVÉ ET NON SUPPRIMÉ *")
                        End If
                    Case "ES"
                        If JSRESPO = 0 Then
                            MsgBox(XNSERIE0 + " * NO ENCONTRADO Y NO ELIMINADO *")
                        End If
                End Select


                'Lê a resposta para validar e atualizar o formulário
                If JSRESPO = 1 Then
                    Select XIDI
                        Case "BR"
                            MessageBox.Show(ITEMSEL + vbCrLf + vbCrLf + "EXCLUIDO COM SUCESSO")
                        Case "EN"
                            MessageBox.Show(ITEMSEL + vbCrLf + vbCrLf + "SUCCESSFULLY DELETED")
                        Case "FR"
                            MessageBox.Show(ITEMSEL + vbCrLf + vbCrLf + "SUPPRIMÉ AVEC SUCCÈS")
                        Case "ES"
                            MessageBox.Show(ITEMSEL + vbCrLf + vbCrLf + "ELIMINADO CON ÉXITO")
                    End Select
                    ' The row is dropped only after the server confirms with 1. ITEMSEL is cleared
                    ' so that a second click cannot resend the removed row.
                    Me.LSTLISTAINS.Items.Remove(ITEMSEL)
                    ITEMSEL = ""
                    Me.LSTLISTAINS.ClearSelected()
                    If Me.LSTLISTAINS.Items.Count = 0 Then
                        Me.BTREMOVE.Enabled = False
                    End If
                End If

            Catch ex As Exception
                ' The error response is closed to free its connection before the generic failure
                ' message is shown.
                If TypeOf ex Is Net.WebException AndAlso CType(ex, Net.WebException).Response IsNot Nothing Then CType(ex, Net.WebException).Response.Close()
                Select XIDI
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
            Select XIDI
                Case "BR"
                    ' A No answer sends nothing and keeps the row and ITEMSEL, so the same row can
                    ' be removed again right away.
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
        ' Closing the form discards the list. Reopening it reloads the list from the server.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Holds the text of the last picked row and stays set when the selection is cleared, for
    ''' example by ClearSelected after a deletion.
    ''' </summary>
    Dim ITEMSEL As String = ""
    Private Sub LSTLISTAINS_Click(sender As Object, e As EventArgs) Handles LSTLISTAINS.Click, LSTLISTAINS.SelectedIndexChanged
        ' SelectedItem is Nothing when the selection is cleared, and then ITEMSEL keeps its
        ' previous value.
        If LSTLISTAINS.SelectedItem IsNot Nothing Then
            ITEMSEL = LSTLISTAINS.SelectedItem.ToString
        End If
    End Sub

    Dim XNSERIEY As String
End Class
