' A Windows form with five buttons. Each fetches the URL stored in application settings and shows
' the response body in a message box, using a different .NET HTTP API each time: HttpWebRequest
' with no credentials, HttpWebRequest with Basic credentials, WebRequest with the current user's
' default credentials, WebClient, and HttpClient asynchronously. The four synchronous handlers
' each force TLS 1.2 before sending.
Imports System.Net
Imports System.IO

Public Class FormTESTEHTTP

    Private Sub FormTESTEHTTP_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub BTTESTEHTTP_Click(sender As Object, e As EventArgs) Handles BTTESTEHTTP.Click

        TESTEHTTP()

    End Sub

    Sub TESTEHTTP()

        Dim url As String = My.Settings.URLTESTE

        ' ServicePointManager is static, so this protocol choice applies to every later request in
        ' the process, including those sent by the other buttons.
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
        Dim request As System.Net.HttpWebRequest = System.Net.WebRequest.Create(url)
        ' GetResponse blocks the UI thread until the server answers and throws a WebException on
        ' an error status, so the message box is then skipped.
        Dim response As System.Net.HttpWebResponse = request.GetResponse()

        Dim Stream As Stream = response.GetResponseStream
        Dim sReader As New StreamReader(Stream)
        Dim myText As String = sReader.ReadToEnd()
        MsgBox(myText)

        sReader.Close()
        response.Close()


    End Sub

    Private Sub BTTESTEHTTP1_Click(sender As Object, e As EventArgs) Handles BTTESTEHTTP1.Click

        Dim url As String = My.Settings.URLTESTE

        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
        Dim request As System.Net.HttpWebRequest = System.Net.WebRequest.Create(url)

        Dim Credentials As New CredentialCache
        ' The credential is registered only for this exact URI and the Basic scheme, and is sent
        ' when the server challenges for Basic authentication.
        Credentials.Add(New System.Uri(url), "Basic", New NetworkCredential("usuario", "<PASSWORD>"))
        request.Credentials = Credentials

        request.Proxy = Nothing
        ' Timeout is in milliseconds, so 15000 allows 15 seconds for GetResponse.
        request.Timeout = 15000

        Dim response As System.Net.HttpWebResponse = request.GetResponse()

        Dim Stream As Stream = response.GetResponseStream
        Dim sReader As New StreamReader(Stream)
        Dim meuTexto As String = sReader.ReadToEnd()
        MsgBox(meuTexto)
        sReader.Close()
        response.Close()

    End Sub

    Private Sub BTTESTEHTTP2_Click(sender As Object, e As EventArgs) Handles BTTESTEHTTP2.Click

        Dim uri As New Uri(My.Settings.URLTESTE)
        Dim request As WebRequest
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
        request = WebRequest.Create(uri)
        ' DefaultCredentials supplies the current Windows user's identity for schemes such as NTLM
        ' or Kerberos.
        request.Credentials = CredentialCache.DefaultCredentials
        request.Proxy = Nothing
        request.Timeout = 15000

        Dim response As WebResponse
        response = request.GetResponse()

        ' Using disposes the stream even if reading throws, but response.Close below runs only
        ' after a successful read.
        Using DataStream As Stream = response.GetResponseStream()
            Dim reader As New StreamReader(DataStream)
            Dim responseFromServer As String = reader.ReadToEnd()
            MsgBox(responseFromServer)
        End Using

        response.Close()

    End Sub

    Private Sub BTTESTEWEB_Click(sender As Object, e As EventArgs) Handles BTTESTEWEB.Click

        Dim url As String = My.Settings.URLTESTE
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
        Dim wClient As New WebClient()

        Dim result As String = wClient.DownloadString(url)
        wClient.Dispose()
        MsgBox(result)

    End Sub

    Private Async Sub BTTESTEHTTP3_Click(sender As Object, e As EventArgs) Handles BTTESTEHTTP3.Click

        ' No timeout is set, so HttpClient's default of 100 seconds applies.
        Dim client As New System.Net.Http.HttpClient()
        Dim site As New Uri(My.Settings.URLTESTE)

        Dim response As String = Await client.GetStringAsync(site)
        MsgBox(response)

    End Sub

End Class
