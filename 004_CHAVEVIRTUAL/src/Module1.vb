' Holds program-wide public state as paired X- and V-prefixed string fields, file path fields, a
' result code and the last JSON text. It also has two helpers. SomenteNumeros reduces text to its
' digits. SUBCONREGISTROVA asks a registration web service whether a serial number has moved to a
' newer version and reports the answer in a message box.
Imports System.IO
Imports System.Net
Public Module Module1
    ''' <summary>
    ''' Set only by SUBCONREGISTROVA: 0 on any error, 2 for an empty JSON object, 3 for an empty
    ''' body; a successful lookup leaves it unchanged, so callers should reset it first.
    ''' </summary>
    Public RETCOD As Integer

    Public XIDS, XIVE, XVXX As String
    Public XNSERIE As String
    Public XNSERIE0 As String
    Public XTIPO As String
    Public XVERSAO As String
    Public XEMAIL As String
    Public XCGC, XCLIENTE, XCIDADE, XUF, XUNAME, XCNAME As String
    Public XSERIAL As String
    Public XCHAVE As String
    Public XNSEANT As String
    Public XVERANT As String
    Public XNDATA As String
    Public XNN As String
    Public XPP As String
    Public XCADV As String
    Public VVXX As String
    Public VNSERIE As String
    Public VNSERIE0 As String
    Public VTIPO As String
    Public VVERSAO As String
    Public VEMAIL As String
    Public VCGC, VCLIENTE, VCIDADE, VUF, VUNAME, VCNAME As String
    Public VSERIAL As String
    Public VCHAVE As String
    Public VNSEANT As String
    Public VVERANT As String
    Public VNDATA As String
    Public VNN As String
    Public VPP As String
    Public VCADV As String
    Public LINHA As String
    Public JSURL As String
    Public JSON As String

    Public ARQINS, ARQXXX, ARQLOG, ARQTXT, ARQDAT, ARQDTH, ARQFTP, ARQIPG, ARQ000 As String

    Public XNTIPO, VNTIPO, XIDVE, XIDI, XIDEV, VTOTD, VUDATA As String

    Public XIMG As String
    Public XTXT, VMSG As String
    Public XNVYY, VNVYY As String

    ''' <summary>
    ''' XXNSERIE must be set before calling SUBCONREGISTROVA, which fills XXVERSAO, VVNSERIE and
    ''' VVVERSAO from the reply.
    ''' </summary>
    Public XXNSERIE, XXVERSAO, VVNSERIE, VVVERSAO As String

    ''' <summary>
    ''' Keeps only the characters '0' to '9' (codes 48 to 57) in their original order, so
    ''' "12.345/0001-9" becomes "1234500019"; empty input returns "".
    ''' </summary>
    Public Function SomenteNumeros(ByVal Numero As String) As String
        Dim i As Integer

        Dim xLength As Integer

        If Numero = "" Then Return ""

        Dim xRetorno As String = ""
        xLength = Len(Numero)

        For i = 1 To xLength
            If Asc(Mid(Numero, i, 1)) >= 48 And Asc(Mid(Numero, i, 1)) <= 57 Then
                xRetorno = xRetorno & Mid(Numero, i, 1)
            End If
        Next
        Return xRetorno
    End Function

    Public Sub SUBCONREGISTROVA()

        ' Every failure jumps to XX: a timeout, an HTTP error status, bad JSON or a missing key.
        On Error GoTo XX

        ' The setting is joined directly with the path, so it must end with a separator.
        Dim URLXX As String = My.Settings.URLREGISTRO & "apiconregistrova/" & XXNSERIE
        Dim request As System.Net.HttpWebRequest
        request = TryCast(WebRequest.Create(URLXX), HttpWebRequest)
        ' Ten seconds.
        request.Timeout = 10000
        Dim response As System.Net.HttpWebResponse
        response = TryCast(request.GetResponse, HttpWebResponse)

        Dim dataStream As IO.Stream = response.GetResponseStream()

        Dim reader As New IO.StreamReader(dataStream)

        Dim JSONXX As String = reader.ReadToEnd()

        JSON = JSONXX

        reader.Close()
        response.Close()

        If Len(JSON) > 0 Then
            Dim JSONOBJ As Newtonsoft.Json.Linq.JObject = Newtonsoft.Json.Linq.JObject.Parse(JSON)

            If JSONOBJ.Count > 0 Then

                ' If a key is missing, ToString is called on Nothing and the error handler runs.
                VVNSERIE = JSONOBJ("nserie").ToString
                VVVERSAO = JSONOBJ("versao").ToString

                XXVERSAO = JSONOBJ("verant").ToString

                MsgBox("ESTE NUMERO DE SERIE FOI ATUALIZADO PARA A NOVA VERSÃO: " & vbCrLf & vbCrLf & XXNSERIE & " " & XXVERSAO & " >>> " & VVNSERIE & " " & VVVERSAO & vbCrLf & vbCrLf &
                           "BAIXE E INSTALE A NOVA VERSÃO " & vbCrLf & "E HABILTE COM O NOVO NUMERO DE SERIE.", MsgBoxStyle.Exclamation, "CHAVE VIRTUAL")

            Else
                RETCOD = 2
                MsgBox("NÃO ENCONTRADOXX")
            End If
        Else
            RETCOD = 3
            MsgBox("NÃO ENCONTRADOYY")
        End If
        ' Without this, success would fall through into the error handler.
        Exit Sub

XX:
        RETCOD = 0
        MsgBox("SEM INTERNET")
    End Sub

End Module
