' Runs a request dialog that looks up the registrations for a CPF/CNPJ through a web API and
' e-mails the records whose stored address matches the one typed. The request button drives the
' flow: it normalizes the document number, GETs a JSON list from a URL built from the URLCHAVES
' setting, and copies each record into shared fields (VNSERIE, VTIPO, VVERSAO, VEMAIL, VUF,
' VCLIENTE). SUBENVIAEMAIL reads those fields together with XEMAIL and XUF, so it must be called
' while the current record's values are still in place. The outcome is stored in RETCOD, and Enter
' in each text box moves focus along the input order.
Imports System.Drawing
Imports System.Linq
Imports System.Windows.Forms
Imports System.Net
Imports System.IO
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Net.Mail
Imports System.Threading
Public Class FormSOLICITA
    ''' <summary>
    ''' Clears all four inputs and focuses the document field, so every opening starts empty.
    ''' </summary>
    Private Sub FormSOLICITA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TXTCGC.Text = ""
        TXTEMAIL.Text = ""
        TXTCIDADE.Text = ""
        TXTUF.Text = ""
        TXTCGC.Focus()
    End Sub
    ''' <summary>
    ''' Closes without a lookup, leaving RETCOD as it was.
    ''' </summary>
    Private Sub BTSAIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTSAIR.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Message boxes report each step, and RETCOD ends as 1 when records came back, 2 when the list
    ''' was empty, or 0 on failure.
    ''' </summary>
    Private Sub BTSOLICITAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTSOLICITAR.Click

        Dim request As HttpWebRequest
        Dim response As HttpWebResponse = Nothing
        Dim reader As StreamReader
        Dim VJSONLISTA As Object

        Dim address As Stream
        Dim VJSON As String

        ' Any failure here (timeout, HTTP error status, bad JSON, bad address) ends the whole
        ' lookup and loop in the Catch, which sets RETCOD to 0 and shows the error.
        Try
            '--------------------------------
            TXTCGC.Text = mascaraCNPJ_CPF(TXTCGC.Text)
            ' A value with 14 digits is sent bare. For example, text whose digits are
            ' 12345678000190 gives a URL ending in apilisregistro/12345678000190; any other length
            ' keeps the text returned by mascaraCNPJ_CPF.
            If SomenteNumeros(TXTCGC.Text).Length = 14 Then
                XCGC = SomenteNumeros(TXTCGC.Text)
            Else
                XCGC = TXTCGC.Text
            End If
            XEMAIL = TXTEMAIL.Text
            XUF = TXTUF.Text

            ' The setting needs a trailing slash, because the path is appended to it directly.
            JSURL = My.Settings.URLCHAVES & "apilisregistro/" & XCGC

            request = TryCast(System.Net.WebRequest.Create(JSURL), HttpWebRequest)
            ' GetResponse waits at most 10000 ms (ten seconds); when that expires it throws into
            ' the Catch.
            request.Timeout = 10000

            ' A non-success HTTP status also throws here, so only a successful body reaches the
            ' parser.
            response = TryCast(request.GetResponse(), HttpWebResponse) '--------GET

            address = response.GetResponseStream
            reader = New StreamReader(address)
            VJSON = reader.ReadToEnd
            reader.Close()
            response.Close()
            ' The untyped result is used through late binding: COUNT and the For Each expect a
            ' JSON array of objects.
            VJSONLISTA = JsonConvert.DeserializeObject(VJSON)
            If VJSONLISTA.COUNT > 0 Then
                MsgBox("ENCONTRADO " & VJSONLISTA.COUNT & " REGISTRO(S)")
                ' RETCOD is 1 as soon as records exist, even if no e-mail matches and nothing is
                ' sent.
                RETCOD = 1

                ' VRET numbers the records from 1 in the messages.
                Dim VRET As Integer = 0
                For Each row As JObject In VJSONLISTA
                    VRET = VRET + 1
                    ' Each row overwrites the shared fields, and SUBENVIAEMAIL reads them, so it
                    ' has to run in this iteration before the next row replaces them.
                    VNSERIE = row("nserie")
                    VTIPO = row("tipo")
                    VVERSAO = row("versao")
                    VEMAIL = row("email")
                    VUF = row("uf")
                    VCLIENTE = row("cliente")
                    ' This is an exact, case-sensitive comparison, so an address differing only in
                    ' letter case is rejected. Several matching rows send several mails.
                    If XEMAIL = VEMAIL Then
                        MsgBox(VRET & "-CPF/CNPJ = " & XCGC & vbNewLine & vbNewLine & "--EMAIL = " & XEMAIL & vbNewLine & vbNewLine & "Após clicar em OK será enviado email com a chave.")
                        SUBENVIAEMAIL()
                    Else
                        MsgBox(VRET & "-CPF/CNPJ <> " & XCGC & vbNewLine & vbNewLine & "ou" & vbNewLine & vbNewLine & "--EMAIL <> " & XEMAIL & vbNewLine & vbNewLine & " *** INVALIDO ***" & vbNewLine & vbNewLine & "Envie solicitação para contato@produto1.example")
                    End If

                Next row

            Else

                RETCOD = 2
                MsgBox("NÃO ENCONTRADO NENHUM REGISTRO")
            End If

        Catch ex As Exception
            ' Closes a response already obtained when the failure came later, while reading or
            ' parsing.
            If response IsNot Nothing Then response.Close()
            RETCOD = 0
            MsgBox("*** FALHA NA SOLICITAÇÃO ***" & vbNewLine & vbNewLine & ex.Message, vbCritical)
        End Try

    End Sub
    ''' <summary>
    ''' Builds one HTML mail addressed to XEMAIL from the current row's fields, using the same
    ''' address as both sender and SMTP login.
    ''' </summary>
    Private Sub SUBENVIAEMAIL()
        Dim VEMAILSAI As String = "contato@produto1.example"
        Dim SMTP_AUTHENTICATION_EMAIL As String = VEMAILSAI
        ' The mail account's password comes from the settings (SMTPSENHA), not from the code.
        Dim SMTP_AUTHENTICATION_PASSWORD As String = My.Settings.SMTPSENHA
        Dim SMTP_SENDER_PUBLIC_NAME As String = "VALNERO-TOPOCAD2000"
        Dim SMTP_SERVER_ADDRESS As String = "smtps.uhserver.com"
        Dim SMTP_SERVER_PORT As String = 587
        Dim SMTP_SSL_ENABLED As Boolean = True
        Dim XSOFT As String = "TOPOCAD2000"
        '-------------------------------------------------------------
        If Mid(VNSERIE, 1, 1) = "T" Then XSOFT = "TOPOCAD2000"
        ' Only the first character of VNSERIE picks the label; any other first character, or an
        ' empty serial, keeps the default set on the XSOFT declaration.
        If Mid(VNSERIE, 1, 1) = "M" Then XSOFT = "MEMORIALCAD"
        If Mid(VNSERIE, 1, 1) = "P" Then XSOFT = "PERFIS2000"
        If Mid(VNSERIE, 1, 1) = "Q" Then XSOFT = "QFCAD2000"
        '-------------------------------------------------------------
        Dim VM, VA As String
        ' VM becomes the subject: label, version, serial and type, followed by the fixed request
        ' text.
        VM = XSOFT & " " & VVERSAO & " - " & VNSERIE & " " & VTIPO & " * CHAVE VIRTUAL SOLICITADA"
        '-------------------------------------------------------------
        VA = ""
        ' VA holds the first paragraph. It uses the state typed in the form (XUF), not the
        ' record's VUF.
        VA = VA & "<p class=MsoNormal><span style='margin-bottom:10.0pt'><span style='font-family:""Arial"",""sans-serif""'>*" & XSOFT & " " & VVERSAO & " - " & VNSERIE & " " & VTIPO & " >>> " & VCLIENTE & "-" & XUF & "<br><br></span>"
        VA = VA & "<br></p>"
        '-------------------------------------------------------------
        Dim VB As String
        ' VB is a signature chosen by exact label; XSOFT can only hold one of these four labels,
        ' so VB is always filled.
        VB = ""
        If XSOFT = "TOPOCAD2000" Then
            VB = "<p class=MsoNormal style='background:white'><span style='font-family:""Arial"",""sans-serif"";color:  black() '>Grato, <br><br><b>Valnero Computação Grafica</b><br><a href="" https://www.empresa.example/"" target=""_blank"">www.empresa.example</a><br><a href="" https://www.produto1.example/"" target=""_blank"">www.produto1.example</a></span><span style='font-family:""Arial"",""sans-serif""'><o:p></o:p></span></p>"
        End If
        If XSOFT = "MEMORIALCAD" Then
            VB = "<p class=MsoNormal style='background:white'><span style='font-family:""Arial"",""sans-serif"";color:  black() '>Grato, <br><br><b>Valnero Computação Grafica</b><br><a href="" https://www.empresa.example/"" target=""_blank"">www.empresa.example</a><br><a href="" http://www.produto2.example/"" target=""_blank"">www.produto2.example</a></span><span style='font-family:""Arial"",""sans-serif""'><o:p></o:p></span></p>"
        End If
        If XSOFT = "PERFIS2000" Then
            VB = "<p class=MsoNormal style='background:white'><span style='font-family:""Arial"",""sans-serif"";color:  black() '>Grato, <br><br><b>Valnero Computação Grafica</b><br><a href="" https://www.empresa.example/"" target=""_blank"">www.empresa.example</a><br></span><span style='font-family:""Arial"",""sans-serif""'><o:p></o:p></span></p>"
        End If
        If XSOFT = "QFCAD2000" Then
            VB = "<p class=MsoNormal style='background:white'><span style='font-family:""Arial"",""sans-serif"";color:  black() '>Grato, <br><br><b>Valnero Computação Grafica</b><br><a href="" https://www.empresa.example/"" target=""_blank"">www.empresa.example</a><br></span><span style='font-family:""Arial"",""sans-serif""'><o:p></o:p></span></p>"
        End If

        '-------------------------------------------------------------
        Dim message As New MailMessage()
        '-------------------------------------------------------------
        message.From = New MailAddress(VEMAILSAI, SMTP_SENDER_PUBLIC_NAME)
        message.IsBodyHtml = True
        ' With port 587 and EnableSsl, SmtpClient upgrades the connection with STARTTLS.
        Dim client As New SmtpClient(SMTP_SERVER_ADDRESS, SMTP_SERVER_PORT)
        client.EnableSsl = SMTP_SSL_ENABLED
        client.Credentials = New NetworkCredential(SMTP_AUTHENTICATION_EMAIL, SMTP_AUTHENTICATION_PASSWORD)
        message.Subject = VM
        Dim VC As String = "<html><body>" & VA & VB & "</body></html>"
        message.Body = VC
        ' A malformed address throws here, outside the Try below, and reaches the caller's Catch,
        ' which stops the loop and sets RETCOD to 0.
        message.To.Add(XEMAIL)
        message.CC.Add("copia@empresa.example")

        Try
            ' A send failure is reported and absorbed here, so the caller moves on to the next row
            ' and RETCOD stays 1.
            client.Send(message)
            MsgBox("EMAIL: " & XEMAIL & vbNewLine & " ENVIADO COM SUCESSO!", vbInformation)
        Catch

            MsgBox("*** EMAIL: " & XEMAIL & vbNewLine & "  NÃO FOI ENVIADO. ***", vbCritical)
        Finally
            ' Client and message are disposed on success and on failure.
            client.Dispose()
            message.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Enter moves focus from document to e-mail to city to state to the button; it never starts
    ''' the request, and the city is not used by it.
    ''' </summary>
    Private Sub TXTCGC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXTCGC.KeyPress
        If e.KeyChar = Chr(13) Then : TXTEMAIL.Focus()
        End If
    End Sub
    Private Sub TXTEMAIL_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXTEMAIL.KeyPress
        If e.KeyChar = Chr(13) Then : TXTCIDADE.Focus()
        End If
    End Sub
    Private Sub TXTCIDADE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXTCIDADE.KeyPress
        If e.KeyChar = Chr(13) Then : TXTUF.Focus()
        End If
    End Sub
    Private Sub TXTUF_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXTUF.KeyPress
        If e.KeyChar = Chr(13) Then : BTSOLICITAR.Focus()
        End If
    End Sub
End Class
