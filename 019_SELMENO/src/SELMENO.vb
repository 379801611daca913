Option Compare Text

Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Text
Imports System.IO
Imports System.Net
Imports Microsoft.Win32

''' <summary>
''' AutoCAD loads this class as an extension application. Initialize and Terminate do nothing, so
''' all work happens only when one of the registered commands or LISP functions is invoked. Option
''' Compare Text makes the string = and &lt;&gt; comparisons in this class ignore case.
''' </summary>
Public Class SELMENO
    Implements IExtensionApplication

    'Initialize And Cleanup routines
    Private Sub Initialize() Implements IExtensionApplication.Initialize
    End Sub

    Private Sub Terminate() Implements IExtensionApplication.Terminate
    End Sub

    ''' <summary>
    ''' ANSI declaration of the kernel32 volume query. The label and file-system name buffers must
    ''' be preallocated strings, and callers pass 1024 spaces. The volume serial number comes back
    ''' in lpVolumeSerialNumber as a signed 32-bit value, and a return of zero means the query
    ''' failed.
    ''' </summary>
    Private Declare Function GetVolumeInformation Lib "kernel32" Alias "GetVolumeInformationA" (ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As String, ByVal nVolumeNameSize As Integer, ByRef lpVolumeSerialNumber As Integer, ByRef lpMaximumComponentLength As Integer, ByRef lpFileSystemFlags As Integer, ByVal lpFileSystemNameBuffer As String, ByVal nFileSystemNameSize As Integer) As Integer
    Private Declare Function SetVolumeLabel Lib "kernel32" Alias "SetVolumeLabelA" (ByVal lpRootPathName As String, ByVal lpVolumeName As String) As Long

    '' DESABILITA A CHAVE
    <LispFunction("VALNERO-DESABILITA")>
    Function VALNERODESABILITA(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Try
            Dim regkeyValnero As Microsoft.Win32.RegistryKey
            ' This read-only handle only tests whether the vendor key exists. The deletion goes
            ' through a separate writable handle on the parent Software key.
            regkeyValnero = Registry.CurrentUser.OpenSubKey("Software\Valnero")

            If regkeyValnero Is Nothing Then
                Dim intResult = MsgBox("*** TOPOCAD2000 JÁ DESABILITADO. ***", vbOKOnly)
            Else
                Dim OregkeySoftware As Microsoft.Win32.RegistryKey
                ' DeleteSubKeyTree needs a writable handle on the parent, hence the True argument.
                ' Any failure, such as missing rights, lands in the Catch and shows the failure
                ' message instead.
                OregkeySoftware = Registry.CurrentUser.OpenSubKey("Software", True)
                ' The whole Valnero tree goes, including the APIEXEINS, APIEXEINS000 and
                ' APIEXEDTH handoff subkeys.
                OregkeySoftware.DeleteSubKeyTree("Valnero")
                OregkeySoftware.Close()
                Dim intResult = MsgBox("TOPOCAD2000 DESABILITADO COM SUCESSO!", vbOKOnly)
            End If

        Catch
            Dim intResult = MsgBox("*** NÃO FOI POSSIVEL DESABILITAR O TOPOCAD2000.***", vbOKOnly)
        End Try

        ' The same status string comes back whether the key was deleted, was already absent or
        ' could not be deleted, so the LISP caller cannot tell these cases apart; only the user
        ' sees the outcome. CType(CStr(5005), Integer) just yields the text type code 5005.
        Return New ResultBuffer(New TypedValue(CType(CStr(5005), Integer), "OKX"))
    End Function

    '' ABRE FORMULÁRIO DE CHAVE
    <CommandMethod("VALNEROCHAVEX")>
    Public Sub NewCmdMCX()
        Dim F2 As New FormCHAVEX
        ' ShowModalDialog blocks until the user closes the form, so the Close call runs only after
        ' the user has finished with it.
        Application.ShowModalDialog(F2)
        F2.Close()
    End Sub

    <LispFunction("VALNEROINFONCHAVEX")>
    Function VALNEROINFONCHAVEX(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        ' Expects at least one argument, whose value is read as text; an empty argument list makes
        ' LList(0) throw.
        Dim LList As Array = rbfArgs.AsArray()
        Dim Lvalue As TypedValue

        Lvalue = CType(LList(0), TypedValue)
        Dim tipo0 As String = CStr(Lvalue.Value)

        Dim sNOMEX As String = "TOPOCAD2000"
        ' Under Option Compare Text these checks ignore case, so "v5" also selects the second
        ' prefix. Any value other than V5, V6 or V7 keeps the default prefix.
        If tipo0 = "V5" Then
            sNOMEX = "MEMORIALCAD"
        End If
        If tipo0 = "V6" Then
            sNOMEX = "MEMORIALCAD"
        End If
        If tipo0 = "V7" Then
            sNOMEX = "MEMORIALCAD"
        End If

        Dim IDVEX As String = ""

        ' Every drive is examined in turn. The last qualifying drive that holds a matching
        ' executable decides IDVEX, and a later drive whose volume query fails resets IDVEX to
        ' empty even after a match.
        For Each foundDrive As DriveInfo In My.Computer.FileSystem.Drives
            ' Skips drives that are not ready, network, optical and RAM drives, and the system
            ' drive C:\, which is excluded case-insensitively under Option Compare Text.
            If foundDrive.IsReady And (foundDrive.DriveType = IO.DriveType.Removable Or foundDrive.DriveType = IO.DriveType.Fixed) And foundDrive.Name <> "C:\" Then
                Dim lvolname As String = foundDrive.Name
                Dim sLabel As String : sLabel = Space(1024)
                Dim sVolName As String : sVolName = Space(1024)
                Dim CLbl As String
                Dim strLbl As String
                Dim res As Integer
                Dim nIDVE As String
                Dim lNumber As Integer
                Dim Lmax As Integer
                Dim fsf As Integer
                ' Len of the 1024-space buffers tells the API how much room it has. Only lNumber,
                ' the serial, is used afterwards.
                res = GetVolumeInformation(lvolname, sLabel, Len(sLabel), lNumber, Lmax, fsf, sVolName, Len(sVolName))
                If res = 0 Then
                    IDVEX = ""
                Else
                    nIDVE = lNumber.ToString
                    ' Hex gives uppercase digits with no leading zeros, padded with zeros to
                    ' eight. Example: serial 170605645 gives "A2B3C4D", padded to "0A2B3C4D"
                    ' and split into "0A2B-3C4D".
                    CLbl = Hex(lNumber.ToString)
                    CLbl = CLbl.PadLeft(8, "0"c)
                    strLbl = Mid$(CLbl, 1, 4) & "-" & Mid$(CLbl, 5, 4)
                    ' Searches only the root of the drive, not subfolders, for a file whose name
                    ' is the chosen prefix, then the type argument, then anything, ending in .exe.
                    Dim Arc As String() = Directory.GetFiles(lvolname, sNOMEX + tipo0 + "*.exe")
                    ' A drive with a readable serial but no matching file leaves IDVEX as it was.
                    If Arc.Length > 0 Then
                        IDVEX = strLbl
                    End If
                End If
            End If
        Next
        ' Returns the serial of the matching drive in the XXXX-XXXX form, or an empty string when
        ' no drive matched.
        Return New ResultBuffer(New TypedValue(CType(CStr(5005), Integer), IDVEX))
    End Function

    <LispFunction("VALNEROINFOCHAVEX")>
    Function VALNEROINFOCHAVEX(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim LList As Array = rbfArgs.AsArray()
        Dim Lvalue As TypedValue
        Lvalue = CType(LList(0), TypedValue)
        Dim tipo0 As String = CStr(Lvalue.Value)
        Dim IDVEX As String = ""

        ' The single argument is a drive letter without a colon; "E" becomes "E:\".
        Dim sDrive As String = tipo0 + ":\"
        Dim sLabel As String : sLabel = Space(1024)
        Dim sVolName As String : sVolName = Space(1024)
        Dim CLbl As String
        Dim strLbl As String
        Dim res As Integer
        Dim nIDVE As String
        Dim lNumber As Integer
        Dim lMax As Integer
        Dim fsf As Integer
        res = GetVolumeInformation(sDrive, sLabel, Len(sLabel), lNumber, lMax, fsf, sVolName, Len(sVolName))
        If res = 0 Then
            MessageBox.Show("Erro, não foi possivel conseguir dados para a chave.", "Erro ao conseguir dados para a chave.", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        ' A failed query still falls through to the formatting. lNumber stays 0, so the result
        ' is "0000-0000" after the message.
        nIDVE = lNumber.ToString
        CLbl = Hex(lNumber.ToString)
        CLbl = CLbl.PadLeft(8, "0"c)
        ' The formatting matches the drive-scanning function above, so both return the same string
        ' for the same volume. This one makes no check for an executable on the drive.
        strLbl = Mid$(CLbl, 1, 4) & "-" & Mid$(CLbl, 5, 4)
        IDVEX = strLbl
        Return New ResultBuffer(New TypedValue(CType(CStr(5005), Integer), IDVEX))
    End Function

    <LispFunction("LFTESTE1")>
    Function LFTESTE1(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim LList As Array = rbfArgs.AsArray()
        Dim Lvalue As TypedValue
        Lvalue = CType(LList(0), TypedValue)
        Dim tipo0 As String = CStr(Lvalue.Value)

        Dim lstatus As Integer = 1
        Dim status As String = "OK"

        ' Builds the list (1 <argument> "OK") from raw type codes. LFTESTE2 returns the same list
        ' written with LispDataType members.
        Return New ResultBuffer(
            New TypedValue(5016),
            New TypedValue(5003, lstatus),
            New TypedValue(CType(CStr(5005), Integer), tipo0),
            New TypedValue(CType(CStr(5005), Integer), status),
            New TypedValue(5017)
        )
    End Function

    <LispFunction("LFTESTE2")>
    Function LFTESTE2(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim LList As Array = rbfArgs.AsArray()
        Dim Lvalue As TypedValue
        Lvalue = CType(LList(0), TypedValue)
        Dim tipo0 As String = CStr(Lvalue.Value)

        Dim lstatus As Integer = 1
        Dim status As String = "OK"

        ' Same result as LFTESTE1. CInt(CStr(...)) round-trips the Text enum member to its numeric
        ' value 5005.
        Dim rc As New ResultBuffer()
        rc.Add(New TypedValue(LispDataType.ListBegin))
        rc.Add(New TypedValue(LispDataType.Int16, lstatus))
        rc.Add(New TypedValue(CInt(CStr(LispDataType.Text)), tipo0))
        rc.Add(New TypedValue(CInt(CStr(LispDataType.Text)), status))
        rc.Add(New TypedValue(LispDataType.ListEnd))
        Return rc
    End Function

    <CommandMethod("APIGRHKEYLM")>
    Public Sub NewCmdAPIGRHKEYLM()
        ' The "runas" verb asks Windows for elevation and works only through shell execution. The
        ' executable is named without a path. A declined elevation prompt makes Process.Start
        ' throw, and nothing here catches it.
        Dim startInfo As New ProcessStartInfo("GRHKEYLM.EXE")
        startInfo.Verb = "runas"
        startInfo.CreateNoWindow = True
        startInfo.WindowStyle = ProcessWindowStyle.Hidden
        Dim process1 As Process = Process.Start(startInfo)
        ' AutoCAD stays blocked until the helper exits.
        process1.WaitForExit()
    End Sub

    '' ABRE FORMULÁRIO DE CCAPTCHA
    <LispFunction("LFCAPTCHA")>
    Function LFCAPTCHA(ByVal rbfArgs As ResultBuffer) As String
        Dim LList As Array = rbfArgs.AsArray()
        Dim Lvalue As TypedValue
        Lvalue = CType(LList(0), TypedValue)
        ' The argument goes into the shared XIMG before the dialog opens.
        XIMG = CStr(Lvalue.Value)
        Dim FCA As New FormCAPTCHA
        Application.ShowModalDialog(FCA)
        FCA.Close()
        ' Returns whatever XTXT holds when the dialog closes. This method never assigns XTXT
        ' itself, so it may still hold a value from an earlier call.
        Return XTXT
    End Function

    <CommandMethod("SELMENOSOLICITA")>
    Public Sub NewCmdAPISOLICITA()
        Dim regkey00 As Microsoft.Win32.RegistryKey
        ' Needs the vendor key to exist: a missing key makes OpenSubKey return Nothing, and the
        ' next line then throws, with no handler.
        regkey00 = Registry.CurrentUser.OpenSubKey("Software\VALNERO")
        XIDVE = regkey00.GetValue("IDVE")
        XUNAME = regkey00.GetValue("UNAME")
        XCNAME = regkey00.GetValue("CNAME")
        XNSERIE = regkey00.GetValue("NSERIE")
        regkey00.Close()

        ' The four registry values are in the shared variables before the form opens.
        Dim FSOL As New FormSOLICITA
        Application.ShowModalDialog(FSOL)
        FSOL.Close()
    End Sub

    '' VERIFICA REGISTRO NO SERVIDOR - CONTROLE VALNERO
    <CommandMethod("SELMENO")>
    Public Sub NewCmdAPI()
        Dim regkeytot00 As Microsoft.Win32.RegistryKey
        ' The key must exist. Otherwise OpenSubKey returns Nothing and the first GetValue
        ' fails. Registry key names ignore case, so this is the same key as
        ' "Software\Valnero" used elsewhere.
        regkeytot00 = Registry.CurrentUser.OpenSubKey("Software\VALNERO")
        XIDVE = regkeytot00.GetValue("IDVE")
        XUNAME = regkeytot00.GetValue("UNAME")
        XCNAME = regkeytot00.GetValue("CNAME")
        XNSERIE = regkeytot00.GetValue("NSERIE")
        regkeytot00.Close()

        ' The characters from index 4 onward decide which identifier is sent. For NSERIE "1234000"
        ' or "12340000" the tail is "000" or "0000", so IDVE is used; for "1234567" the tail is
        ' "567", so NSERIE itself is sent. NSERIE must be at least four characters long, and this
        ' line runs outside the Try.
        If XNSERIE.Substring(4) = "000" Or XNSERIE.Substring(4) = "0000" Then
            LINHA = XIDVE + "&" + XUNAME + "&" + XCNAME
        Else
            LINHA = XNSERIE + "&" + XUNAME + "&" + XCNAME
        End If

        Try
            ' The three values, joined by "&", are appended after "apivalnero/" exactly as they
            ' are, without URL-encoding.
            JSURL = My.Settings.URLLICENCAS + "apivalnero/" + LINHA
            Dim wclient As WebClient = New WebClient()
            Dim wretu As String = wclient.DownloadString(JSURL)
            wclient.Dispose()
            ' The body must be the JSON string literal "ok" including its quotes; under Option
            ' Compare Text a quoted "OK" matches too. RETCOD ends as 1 on a match, 2 for any other
            ' reply and 0 when the download throws.
            If wretu = Chr(34) + "ok" + Chr(34) Then
                RETCOD = 1
            Else
                RETCOD = 2
            End If
        Catch ex As System.Exception
            RETCOD = 0
        End Try
    End Sub

    <LispFunction("SELMENOEXE")>
    Function SELMENOEXE(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        Dim LList As Array = rbfArgs.AsArray()
        Dim Lvalue As TypedValue
        Lvalue = CType(LList(0), TypedValue)
        ' The single argument is passed on the command line to the helper started when the server
        ' cannot be reached.
        Dim tipo0 As Object = CStr(Lvalue.Value)

        Dim RegistroApp As String
        RegistroApp = "HKEY_CURRENT_USER\Software\Valnero"
        ' Registry.GetValue returns the given default "" when a value is missing, and Nothing when
        ' the key itself is missing.
        XUNAME = CType(Registry.GetValue(RegistroApp, "UNAME", ""), String)
        XCNAME = CType(Registry.GetValue(RegistroApp, "CNAME", ""), String)
        XNSERIE = CType(Registry.GetValue(RegistroApp, "NSERIE", ""), String)

        Try
            ' This is only a reachability check. The body is ignored, and a successful download
            ' skips everything in the Catch.
            JSURL = My.Settings.URLLICENCAS
            Dim wclient As WebClient = New WebClient()
            Dim wretu As String = wclient.DownloadString(JSURL)
            wclient.Dispose()
        Catch ex As System.Exception
            ' Any exception from the check, such as a timeout or an HTTP error, starts the helper
            ' elevated with the argument. The code waits for the helper to exit before it builds
            ' the message.
            Dim startInfo As New ProcessStartInfo("APIEXE.EXE", CType(tipo0, String))
            startInfo.Verb = "runas"
            startInfo.CreateNoWindow = True
            startInfo.WindowStyle = ProcessWindowStyle.Hidden
            Dim process1 As Process = Process.Start(startInfo)
            process1.WaitForExit()
            'LISTA REGRAS
            Dim vlogfrw As Object
            ' Builds the line NSERIE * UNAME * CNAME * argument for the message. For three
            ' specific computer names the line is left out.
            vlogfrw = (XNSERIE + " * " + XUNAME + " * " + XCNAME + " * ") & tipo0 & vbNewLine
            If XCNAME = "XXXXX-PC0" Or XCNAME = "XXXXX-PC1" Or XCNAME = "XXXXX-PC2" Then
                vlogfrw = ""
            End If
            ' LISTA_REGRAS runs while this message is being built, so the firewall rule list is
            ' read after the helper has exited.
            MessageBox.Show("NÃO FOI POSSIVEL CONECTAR AO SERVIDOR." + vbNewLine + "COMANDO PODE NÃO FUNCIONAR CORRETAMENTE." + vbNewLine & vlogfrw & LISTA_REGRAS() & vbNewLine & vbNewLine &
                            "A SEGUIR O ""WINDOWS DEFENDER FIREWALL"" SERÁ ABERTO" & vbNewLine & "E UM VIDEO COM AS INSTRUÇÕES SERÁ APRESENTADO." & vbNewLine & "OU" & vbNewLine &
                            "SOLICITE SUPORTE PELO EMAIL: suporte@licencas.example" & vbNewLine & "ENVIE ESTA IMAGEM SE FOR POSSIVEL." & vbNewLine & vbNewLine & "CLIQUE EM ""OK"" PARA PROSSEGUIR.")
            ' Opens the Windows Defender Firewall console elevated without waiting for it, then
            ' opens the instructions video in the default browser.
            Dim startInfo00 As New ProcessStartInfo("WF.MSC")
            startInfo00.Verb = "runas"
            startInfo00.CreateNoWindow = True
            startInfo00.WindowStyle = ProcessWindowStyle.Hidden
            Dim process00 As Process = Process.Start(startInfo00)
            System.Diagnostics.Process.Start("https://youtu.be/LBevKeeV-6o")
        End Try
        ' Returns "OK" whether or not the server answered, so the result tells the caller nothing
        ' about a failed connection.
        Return New ResultBuffer(New TypedValue(CType(CStr(5005), Integer), "OK"))
    End Function

    ''' <summary>
    ''' Returns the blocking firewall rules for acad.exe as lines of the form rule name=program
    ''' path, each preceded by a newline, or an empty string when none are found.
    ''' </summary>
    Private Function LISTA_REGRAS() As String
        ' Set up the process with the ProcessStartInfo class.
        Dim parms As String
        ' cmd /C runs netsh once and then exits, which ends the redirected output stream.
        parms = "/C netsh advfirewall firewall show rule name=all verbose"
        Dim pStart As New ProcessStartInfo("cmd")
        pStart.WindowStyle = ProcessWindowStyle.Minimized
        pStart.Arguments = parms
        pStart.RedirectStandardOutput = True
        ' UseShellExecute must be False for RedirectStandardOutput to work. ReadToEnd returns only
        ' once netsh closes its output, so no WaitForExit is needed before Close.
        pStart.UseShellExecute = False
        pStart.CreateNoWindow = True
        Dim p As Object = System.Diagnostics.Process.Start(pStart)
        Dim vReadToEnd As Object = p.StandardOutput.ReadToEnd()
        p.Close()
        Dim Wlista_regras As String = ""
        ' The labels matched below are the Portuguese ones, so when netsh prints in another
        ' language no line matches and the result stays empty.
        If vReadToEnd.Contains("acad.exe") Then
            Dim vagente As String = ""
            Dim vregra As String = ""
            ' Splitting on CR alone leaves a leading LF on most lines. That does no harm, because
            ' Contains searches within each line and Trim removes the LF from extracted values.
            Dim vsaida() As String = System.Text.RegularExpressions.Regex.Split(vReadToEnd, vbCr)
            For Each vlinha As String In vsaida
                If vlinha.Contains("Nome da Regra:") Then
                    ' IndexOf finds the first colon that is followed by a space. For "Programa:
                    ' C:\Path\acad.exe" the cut therefore comes after "Programa:" and not at the
                    ' drive colon, which is followed by a backslash; Trim then drops the leading
                    ' spaces.
                    vregra = vlinha.Substring(vlinha.IndexOf(": ") + 1).Trim
                End If
                If vlinha.Contains("acad.exe") Then
                    vagente = vlinha.Substring(vlinha.IndexOf(": ") + 1).Trim
                End If
                ' A rule is added on its action line only if both a rule name and an acad.exe
                ' program were seen before that line. Both are then cleared for the next rule. A
                ' rule name without an acad.exe program stays until the next name line overwrites
                ' it.
                If vlinha.Contains("Bloquear") Then
                    If vregra <> "" And vagente <> "" Then
                        Wlista_regras = Wlista_regras + vbNewLine + vregra + "=" + vagente
                        vregra = ""
                        vagente = ""
                    End If
                End If
            Next
        End If
        Return Wlista_regras
    End Function

    <LispFunction("SELMENOCHAVEVIRTUAL")>
    Function SELMENOCHAVEVIRTUAL(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        Dim LList As Array = rbfArgs.AsArray()
        Dim Lvalue As TypedValue

        Lvalue = CType(LList(0), TypedValue)
        ' Three text arguments go into XIDS, XIVE and XIDI before the dialog opens; with fewer
        ' than three arguments the indexing throws.
        XIDS = CStr(Lvalue.Value)

        Lvalue = CType(LList(1), TypedValue)
        XIVE = CStr(Lvalue.Value)

        Lvalue = CType(LList(2), TypedValue)
        XIDI = CStr(Lvalue.Value)

        Dim F00 As New FormCHAVEVIRTUAL
        Application.ShowModalDialog(F00)
        F00.Close()

        ' Returns the seven V-prefixed values as they stand after the dialog closes. This method
        ' assigns none of them, so they hold whatever was last stored, for example by
        ' SELMENOVERINSE.
        Return New ResultBuffer(
            New TypedValue(5016),
            New TypedValue(CType(CStr(5005), Integer), VNSERIE),
            New TypedValue(CType(CStr(5005), Integer), VTIPO),
            New TypedValue(CType(CStr(5005), Integer), VVERSAO),
            New TypedValue(CType(CStr(5005), Integer), VCLIENTE),
            New TypedValue(CType(CStr(5005), Integer), VUF),
            New TypedValue(CType(CStr(5005), Integer), VCGC),
            New TypedValue(CType(CStr(5005), Integer), VEMAIL),
            New TypedValue(5017)
        )
    End Function

    <LispFunction("SELMENOVERINSE")>
    Function SELMENOVERINSE(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        Dim LList As Array = rbfArgs.AsArray()
        Dim Lvalue As TypedValue

        Lvalue = CType(LList(0), TypedValue)
        ' The serial argument goes into the shared XNSERIE, which the SELMENO command also reads
        ' and writes.
        XNSERIE = CStr(Lvalue.Value)

        ' Status and result fields are cleared first, so a failed lookup returns empty strings
        ' instead of values from an earlier call. VNSERIE, VCIDADE and VNSEANT are set on success
        ' but are not cleared here.
        RETCOD = 0

        VNSERIE0 = ""
        VTIPO = ""
        VVERSAO = ""
        VCLIENTE = ""
        VUF = ""
        VCGC = ""
        VEMAIL = ""
        VSERIAL = ""
        VVERANT = ""
        VNDATA = ""
        VNN = ""
        VPP = ""

        Try
            ' A local JSURL is declared here, so the shared JSURL keeps its previous value. The
            ' request times out after 10 seconds. Any exception, including a key missing from the
            ' JSON whose ToString then fails, ends with RETCOD 0.
            Dim JSURL As String = My.Settings.URLLICENCAS + "apiconregistro/" + XNSERIE
            Dim httprequest As HttpWebRequest = TryCast(WebRequest.Create(JSURL), HttpWebRequest)
            httprequest.Timeout = 10000
            Dim httpResponse As HttpWebResponse = TryCast(httprequest.GetResponse(), HttpWebResponse)
            Dim dataStream As Stream = httpResponse.GetResponseStream()
            Dim reader As New StreamReader(dataStream)
            Dim responseFromServer As String = reader.ReadToEnd
            JSON = responseFromServer
            reader.Close()
            httpResponse.Close()
            If Len(JSON) > 0 Then
                ' Parsing succeeds only when the body is a JSON object; an array or a bare value
                ' throws into the Catch.
                Dim jsonData As Object = DirectCast(JObject.Parse(JSON), JObject)
                If jsonData.COUNT > 0 Then
                    VNSERIE = jsonData.Item("nserie").ToString()
                    VTIPO = jsonData.Item("tipo").ToString()
                    ' VNSERIE0 joins serial and type, so serial "1234" with type "V5" gives
                    ' "1234V5".
                    VNSERIE0 = VNSERIE + VTIPO
                    VVERSAO = jsonData.Item("versao").ToString()
                    VCLIENTE = jsonData.Item("cliente").ToString().Trim()
                    VCIDADE = jsonData.Item("cidade").ToString()
                    VUF = jsonData.Item("uf").ToString()
                    ' The cgc value passes through SomenteNumeros before it is stored.
                    VCGC = SomenteNumeros(jsonData.Item("cgc").ToString())
                    VEMAIL = jsonData.Item("email").ToString()
                    VSERIAL = jsonData.Item("serial").ToString()
                    VNSEANT = jsonData.Item("nseant").ToString()
                    VVERANT = jsonData.Item("verant").ToString()
                    VNDATA = jsonData.Item("ndata").ToString()
                    VNN = jsonData.Item("nn").ToString()
                    VPP = jsonData.Item("pp").ToString()
                    RETCOD = 1
                Else
                    ' An empty object {} gives status 2 and an empty body gives status 3. Both
                    ' keep the requested serial in XXNSERIE and then call SUBCONREGISTROVA.
                    RETCOD = 2
                    XXNSERIE = XNSERIE           '' GUARDA NSERIE PARA REGISTRO
                    SUBCONREGISTROVA()
                End If
            Else
                RETCOD = 3
                XXNSERIE = XNSERIE               '' GUARDA NSERIE PARA REGISTRO
                SUBCONREGISTROVA()
            End If
        Catch
            RETCOD = 0
        End Try

        ' The returned list is (status VNSERIE0 VTIPO VVERSAO VCLIENTE VUF VCGC VEMAIL VSERIAL
        ' VVERANT VNN VPP). VCIDADE, VNSEANT and VNDATA are fetched but not returned.
        Return New ResultBuffer(
        New TypedValue(5016),
        New TypedValue(5003, RETCOD),
        New TypedValue(CType(CStr(5005), Integer), VNSERIE0),
        New TypedValue(CType(CStr(5005), Integer), VTIPO),
        New TypedValue(CType(CStr(5005), Integer), VVERSAO),
        New TypedValue(CType(CStr(5005), Integer), VCLIENTE),
        New TypedValue(CType(CStr(5005), Integer), VUF),
        New TypedValue(CType(CStr(5005), Integer), VCGC),
        New TypedValue(CType(CStr(5005), Integer), VEMAIL),
        New TypedValue(CType(CStr(5005), Integer), VSERIAL),
        New TypedValue(CType(CStr(5005), Integer), VVERANT),
        New TypedValue(CType(CStr(5005), Integer), VNN),
        New TypedValue(CType(CStr(5005), Integer), VPP),
        New TypedValue(5017)
        )
    End Function

    '' verifica Id do Usuário e Serial/Máquina
    <LispFunction("SELMENOUSU")>
    Function SELMENOUSU(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim LList As Array = rbfArgs.AsArray()
        Dim Lvalue As TypedValue
        Lvalue = CType(LList(0), TypedValue)
        XNSERIE0 = CStr(Lvalue.Value)         '' Nserie
        Lvalue = CType(LList(1), TypedValue)
        XUNAME = CStr(Lvalue.Value)           '' $UNAME DO AUTOCAD
        Lvalue = CType(LList(2), TypedValue)
        XCNAME = CStr(Lvalue.Value)           '' $CNAME DO AUTOCAD
        Dim vtemp As DateTime = Date.Now
        Dim XNDATA As String = vtemp.ToString("yyMMdd")
        Dim XNHORA As String = vtemp.ToString("HHmmss")

        ' These defaults stand when the request fails. An empty object or empty body forces status
        ' 0 and leaves the message at this default.
        RETCOD = 0      '' não OK
        VMSG = "NÃO OK"

        Try
            ' Unlike the other lookups, this one sends its parameters as a query string. For
            ' serial S, user U and computer C the URL ends in
            ' apivalnerousu?nserie0=S&uname=U&cname=C, with no slash before the question mark and
            ' no URL-encoding.
            LINHA = "?nserie0=" + XNSERIE0 + "&uname=" + XUNAME + "&cname=" + XCNAME
            JSURL = My.Settings.URLLICENCAS + "apivalnerousu" + LINHA
            Dim httprequest As HttpWebRequest = TryCast(WebRequest.Create(JSURL), HttpWebRequest)
            httprequest.Timeout = 10000
            Dim httpResponse As HttpWebResponse = TryCast(httprequest.GetResponse(), HttpWebResponse)
            Dim dataStream As Stream = httpResponse.GetResponseStream()
            Dim reader As New StreamReader(dataStream)
            Dim responseFromServer As String = reader.ReadToEnd
            JSON = responseFromServer
            reader.Close()
            httpResponse.Close()
            If Len(JSON) > 0 Then
                Dim jsonData As Object = DirectCast(JObject.Parse(JSON), JObject)
                If jsonData.COUNT > 0 Then
                    ' The server supplies both the status and the message. A missing cod throws
                    ' before msg is read, so the Catch returns 0 with the default message.
                    RETCOD = jsonData.Item("cod").ToString
                    VMSG = jsonData.Item("msg").ToString
                Else
                    RETCOD = 0
                End If
            Else
                RETCOD = 0
            End If
        Catch
            RETCOD = 0
        End Try

        Return New ResultBuffer(
            New TypedValue(5016),
            New TypedValue(5003, RETCOD),                                '' retcod
            New TypedValue(CType(CStr(5005), Integer), VMSG),            '' VMSG  
            New TypedValue(5017)
            )

    End Function

    '' verifica Ultima Utilização do Total de Desenhos instalados
    <LispFunction("SELMENODTH")>
    Function SELMENODTH(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim LList As Array = rbfArgs.AsArray()
        Dim Lvalue As TypedValue
        Lvalue = CType(LList(0), TypedValue)
        XNSERIE0 = CStr(Lvalue.Value)         '' Nserie
        Lvalue = CType(LList(1), TypedValue)
        XUNAME = CStr(Lvalue.Value)           '' $UNAME DO AUTOCAD
        Lvalue = CType(LList(2), TypedValue)
        XCNAME = CStr(Lvalue.Value)           '' $CNAME DO AUTOCAD
        Dim vtemp As DateTime = Date.Now
        Dim XNDATA As String = vtemp.ToString("yyMMdd")
        Dim XNHORA As String = vtemp.ToString("HHmmss")
        RETCOD = 0
        VUNAME = ""
        VCNAME = ""

        Try
            ' The path segments after "apiupddth/" are serial, user, computer, the local date as
            ' yyMMdd and the local time as HHmmss, joined by "&".
            LINHA = XNSERIE0 + "&" + XUNAME + "&" + XCNAME + "&" + XNDATA + "&" + XNHORA
            JSURL = My.Settings.URLLICENCAS + "apiupddth/" + LINHA
            Dim httprequest As HttpWebRequest = TryCast(WebRequest.Create(JSURL), HttpWebRequest)
            httprequest.Timeout = 10000
            Dim httpResponse As HttpWebResponse = TryCast(httprequest.GetResponse(), HttpWebResponse)
            Dim dataStream As Stream = httpResponse.GetResponseStream()
            Dim reader As New StreamReader(dataStream)
            Dim responseFromServer As String = reader.ReadToEnd
            JSON = responseFromServer
            reader.Close()
            httpResponse.Close()

            If Len(JSON) > 0 Then
                Dim jsonData As Object = DirectCast(JObject.Parse(JSON), JObject)
                ' Status codes follow SELMENOVERINSE: 1 with the echoed serial, user and computer,
                ' 2 for an empty object, 3 for an empty body and 0 on any exception.
                If jsonData.COUNT > 0 Then
                    VNSERIE0 = jsonData.Item("nserie0").ToString()
                    VUNAME = jsonData.Item("uname").ToString()
                    VCNAME = jsonData.Item("cname").ToString()
                    RETCOD = 1
                Else
                    RETCOD = 2
                End If
            Else
                RETCOD = 3
            End If
        Catch
            RETCOD = 0
        End Try

        ' Unlike VUNAME and VCNAME, VNSERIE0 is not cleared at the start, so after a failure it
        ' still holds the last stored value.
        Return New ResultBuffer(New TypedValue(5016),
                         New TypedValue(5003, RETCOD),
                         New TypedValue(CType(CStr(5005), Integer), VNSERIE0),                                '' VNSERIE0  
                         New TypedValue(CType(CStr(5005), Integer), VUNAME),                                  '' VUNAME
                         New TypedValue(CType(CStr(5005), Integer), VCNAME),                                  '' VCNAME
                         New TypedValue(5017))

    End Function

    '' instala chave
    <LispFunction("SELMENOINS")>
    Function SELMENOINS(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim LList As Array = rbfArgs.AsArray()
        Dim Lvalue As TypedValue

        Lvalue = CType(LList(0), TypedValue)
        XNSERIE0 = CStr(Lvalue.Value)         '' Nserie
        Lvalue = CType(LList(1), TypedValue)
        XUNAME = CStr(Lvalue.Value)           '' $UNAME DO AUTOCAD
        Lvalue = CType(LList(2), TypedValue)
        XCNAME = CStr(Lvalue.Value)           '' $CNAME DO AUTOCAD
        Lvalue = CType(LList(3), TypedValue)
        XTIPO = CStr(Lvalue.Value)            '' TIPO DE INSTALAÇÃO
        Lvalue = CType(LList(4), TypedValue)
        XNVYY = CStr(Lvalue.Value)
        Lvalue = CType(LList(5), TypedValue)
        XCADV = CStr(Lvalue.Value)
        Dim vtemp As DateTime = Date.Now
        Dim XNDATA As String = vtemp.ToString("yyMMdd")
        Dim XNHORA As String = vtemp.ToString("HHmmss")
        ' VNVYY and VCADV are not cleared here, so after a failure the returned list carries their
        ' values from an earlier call.
        RETCOD = 0
        VUNAME = ""
        VCNAME = ""
        VTIPO = ""

        Try
            Dim JSON2 As String
            ' Each value is placed between quotes exactly as it is, so none may contain a double
            ' quote or a backslash if the body is to stay valid JSON. The key chave carries the
            ' fourth argument.
            JSON2 = "{" _
             + Chr(34) + "nserie0" + Chr(34) + ": " + Chr(34) + XNSERIE0 + Chr(34) + "," _
             + Chr(34) + "uname" + Chr(34) + ": " + Chr(34) + XUNAME + Chr(34) + "," _
             + Chr(34) + "cname" + Chr(34) + ": " + Chr(34) + XCNAME + Chr(34) + "," _
             + Chr(34) + "ndata" + Chr(34) + ": " + Chr(34) + XNDATA + Chr(34) + "," _
             + Chr(34) + "nhora" + Chr(34) + ": " + Chr(34) + XNHORA + Chr(34) + "," _
             + Chr(34) + "chave" + Chr(34) + ": " + Chr(34) + XTIPO + Chr(34) + "," _
             + Chr(34) + "nvyy" + Chr(34) + ": " + Chr(34) + XNVYY + Chr(34) + "," _
             + Chr(34) + "cadv" + Chr(34) + ": " + Chr(34) + XCADV + Chr(34) + "" _
             + "}"

            Dim postBytes() As Byte = System.Text.Encoding.UTF8.GetBytes(JSON2)
            Dim JSURL As String = My.Settings.URLLICENCAS + "apiupdins"
            ' The request is a PUT with a 10-second timeout. ContentLength must equal the UTF-8
            ' byte count, which is larger than the character count when a name has accented
            ' letters.
            Dim webRequest As HttpWebRequest = TryCast(WebRequest.Create(JSURL), HttpWebRequest)
            webRequest.Timeout = 10000
            webRequest.ContentLength = postBytes.Length
            webRequest.ContentType = "application/json"
            webRequest.Method = "PUT"

            Dim requestStream As Stream = webRequest.GetRequestStream()
            requestStream.Write(postBytes, 0, postBytes.Length)

            Dim responseStream As Stream = webRequest.GetResponse().GetResponseStream()
            Dim reader As StreamReader = New StreamReader(responseStream)
            Dim responseFromServer As String = reader.ReadToEnd()

            requestStream.Close()
            reader.Close()
            JSON = responseFromServer

            If Len(JSON) > 0 Then
                Dim jsonData As Object = DirectCast(JObject.Parse(JSON), JObject)
                ' A successful reply must contain all six keys. A missing one throws into the
                ' Catch and gives status 0, after some of the fields have already been
                ' overwritten.
                If jsonData.COUNT > 0 Then
                    VNSERIE0 = jsonData.Item("nserie0").ToString()
                    VUNAME = jsonData.Item("uname").ToString()
                    VCNAME = jsonData.Item("cname").ToString()
                    VTIPO = jsonData.Item("chave").ToString()
                    VNVYY = jsonData.Item("nvyy").ToString()
                    VCADV = jsonData.Item("cadv").ToString()
                    RETCOD = 1
                Else
                    RETCOD = 2
                End If
            Else
                RETCOD = 3
            End If
        Catch
            RETCOD = 0
        End Try

        ' Serial, user and computer come back as they were sent, from the X variables, while type,
        ' nvyy and cadv are the server's values.
        Return New ResultBuffer(New TypedValue(5016),
                         New TypedValue(5003, RETCOD),
                         New TypedValue(CType(CStr(5005), Integer), XNSERIE0),                                '' XNSERIE0  
                         New TypedValue(CType(CStr(5005), Integer), XUNAME),                                  '' XUNAME
                         New TypedValue(CType(CStr(5005), Integer), XCNAME),                                  '' XCNAME
                         New TypedValue(CType(CStr(5005), Integer), VTIPO),                                   '' TIPO DA CHAVE
                         New TypedValue(CType(CStr(5005), Integer), VNVYY),                                   '' VNVYY CADASTRADO
                         New TypedValue(CType(CStr(5005), Integer), VCADV),
                         New TypedValue(5017))

    End Function

    '' instala 0000
    <LispFunction("SELMENOTOTINS")>
    Function SELMENOTOTINS(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim LList As Array = rbfArgs.AsArray()
        Dim Lvalue As TypedValue

        Lvalue = CType(LList(0), TypedValue)
        Dim XT As String = CStr(Lvalue.Value)

        RETCOD = 0
        Try
            ' The single argument is appended to "apitotins/" as a path segment.
            JSURL = My.Settings.URLLICENCAS + "apitotins/" + XT
            Dim httprequest As HttpWebRequest = TryCast(WebRequest.Create(JSURL), HttpWebRequest)
            httprequest.Timeout = 10000
            Dim httpResponse As HttpWebResponse = TryCast(httprequest.GetResponse(), HttpWebResponse)
            Dim dataStream As Stream = httpResponse.GetResponseStream()
            Dim reader As New StreamReader(dataStream)
            Dim responseFromServer As String = reader.ReadToEnd
            reader.Close()
            httpResponse.Close()
            ' The whole body must be an integer. CInt throws on anything else, and the empty Catch
            ' leaves status 0, the same result as a network failure.
            RETCOD = CInt(responseFromServer)
        Catch
        End Try

        ' Returns a one-element list holding only the status.
        Return New ResultBuffer(New TypedValue(5016),
                     New TypedValue(5003, RETCOD),
                     New TypedValue(5017))

    End Function

    '' instala 9999
    <LispFunction("SELMENOINS000")>
    Function SELMENOINS000(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim LList As Array = rbfArgs.AsArray()
        Dim Lvalue As TypedValue

        Lvalue = CType(LList(0), TypedValue)
        XVXX = CStr(Lvalue.Value)             '' VX
        Lvalue = CType(LList(1), TypedValue)
        XUNAME = CStr(Lvalue.Value)           '' $UNAME DO AUTOCAD
        Lvalue = CType(LList(2), TypedValue)
        XCNAME = CStr(Lvalue.Value)           '' $CNAME DO AUTOCAD
        Lvalue = CType(LList(3), TypedValue)
        XNVYY = CStr(Lvalue.Value)
        Lvalue = CType(LList(4), TypedValue)
        XCADV = CStr(Lvalue.Value)
        Dim vtemp As DateTime = Date.Now
        Dim XNDATA As String = vtemp.ToString("yyMMdd")
        Dim XNHORA As String = vtemp.ToString("HHmmss")
        ' VUNAME, VCNAME, VNDATA and VUDATA are cleared, but VTOTD is not. Since VTOTD is
        ' returned, a failed call can report a total left by an earlier call.
        RETCOD = 0
        VUNAME = ""
        VCNAME = ""
        VNDATA = ""

        VUDATA = ""
        Try
            Dim JSON2 As String
            ' The body is built the same way as in SELMENOINS, with seven keys and nvxx in place
            ' of nserie0 and chave.
            JSON2 = "{" _
             + Chr(34) + "nvxx" + Chr(34) + ": " + Chr(34) + XVXX + Chr(34) + "," _
             + Chr(34) + "uname" + Chr(34) + ": " + Chr(34) + XUNAME + Chr(34) + "," _
             + Chr(34) + "cname" + Chr(34) + ": " + Chr(34) + XCNAME + Chr(34) + "," _
             + Chr(34) + "ndata" + Chr(34) + ": " + Chr(34) + XNDATA + Chr(34) + "," _
             + Chr(34) + "nhora" + Chr(34) + ": " + Chr(34) + XNHORA + Chr(34) + "," _
             + Chr(34) + "nvyy" + Chr(34) + ": " + Chr(34) + XNVYY + Chr(34) + "," _
             + Chr(34) + "cadv" + Chr(34) + ": " + Chr(34) + XCADV + Chr(34) + "" _
             + "}"
            Dim postBytes() As Byte = System.Text.Encoding.UTF8.GetBytes(JSON2)

            Dim JSURL As String = My.Settings.URLLICENCAS + "apiupdins000"

            ' No Timeout is set on this request, so the HttpWebRequest default of 100 seconds
            ' applies instead of the 10 seconds used elsewhere.
            Dim webRequest As HttpWebRequest = TryCast(WebRequest.Create(JSURL), HttpWebRequest)

            webRequest.ContentLength = postBytes.Length
            webRequest.ContentType = "application/json"
            webRequest.Method = "PUT"

            Dim requestStream As Stream = webRequest.GetRequestStream()
            requestStream.Write(postBytes, 0, postBytes.Length)

            Dim responseStream As Stream = webRequest.GetResponse().GetResponseStream()
            Dim reader As StreamReader = New StreamReader(responseStream)
            Dim responseFromServer As String = reader.ReadToEnd()

            requestStream.Close()
            reader.Close()
            JSON = responseFromServer

            If Len(JSON) > 0 Then
                Dim jsonData As Object = DirectCast(JObject.Parse(JSON), JObject)
                If jsonData.COUNT > 0 Then
                    VVXX = jsonData.Item("nvxx").ToString()
                    VUNAME = jsonData.Item("uname").ToString()
                    VCNAME = jsonData.Item("cname").ToString()
                    VNDATA = jsonData.Item("ndata").ToString()
                    VUDATA = jsonData.Item("udata").ToString()
                    VTOTD = jsonData.Item("totd").ToString()
                    VNVYY = jsonData.Item("nvyy").ToString()
                    VCADV = jsonData.Item("cadv").ToString()
                    RETCOD = 1
                Else
                    RETCOD = 2
                End If
            Else
                RETCOD = 3
            End If
        Catch
            RETCOD = 0
        End Try

        ' Returns the sent values XVXX, XUNAME, XCNAME, XNVYY and XCADV, together with the
        ' server's ndata, udata and totd.
        Return New ResultBuffer(New TypedValue(5016),
                         New TypedValue(5003, RETCOD),
                         New TypedValue(CType(CStr(5005), Integer), XVXX),                                  '' Serie+Tipo  
                         New TypedValue(CType(CStr(5005), Integer), XUNAME),                                '' XUNAME
                         New TypedValue(CType(CStr(5005), Integer), XCNAME),                                '' XCNAME
                         New TypedValue(CType(CStr(5005), Integer), VNDATA),                                '' VNDATA
                         New TypedValue(CType(CStr(5005), Integer), VUDATA),                                '' VUDATA
                         New TypedValue(CType(CStr(5005), Integer), VTOTD),                                 '' VTOTD
                         New TypedValue(CType(CStr(5005), Integer), XNVYY),                                 '' XNVYY  
                         New TypedValue(CType(CStr(5005), Integer), XCADV),                                 '' XCADV
                         New TypedValue(5017))

    End Function

    ' grava uso Total no Servidor    
    <LispFunction("SELMENOTXT")>
    Function SELMENOTXT(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim LList As Array = rbfArgs.AsArray()
        Dim Lvalue As TypedValue
        Lvalue = CType(LList(0), TypedValue)
        ' The locals XNSERIE0 and VNDATA shadow the shared variables of the same names, so those
        ' stay untouched. The function still writes the shared LINHA, JSURL, JSON and RETCOD.
        Dim XNSERIE0 As String = CStr(Lvalue.Value)         '' Nserie
        Lvalue = CType(LList(1), TypedValue)
        Dim XXNVYY As String = CStr(Lvalue.Value)
        Dim vtemp As DateTime = Date.Now
        Dim VNDATA As String = vtemp.ToString("yyMMdd")
        Dim VNHORA As String = vtemp.ToString("HHmmss")

        Dim VNCMD As String = ""
        Dim VNTOT As String = ""

        RETCOD = 0

        Try
            ' Only the first two characters of the yyMMdd date, the two-digit year, are sent. The
            ' segments are the serial, the second argument and that year, joined by "&".
            LINHA = XNSERIE0 + "&" + XXNVYY + "&" + VNDATA.Substring(0, 2)
            JSURL = My.Settings.URLLICENCAS + "apiupdtxt/" + LINHA
            Dim httprequest As HttpWebRequest = TryCast(WebRequest.Create(JSURL), HttpWebRequest)
            httprequest.Timeout = 10000
            Dim httpResponse As HttpWebResponse = TryCast(httprequest.GetResponse(), HttpWebResponse)
            Dim dataStream As Stream = httpResponse.GetResponseStream()
            Dim reader As New StreamReader(dataStream)
            Dim responseFromServer As String = reader.ReadToEnd
            JSON = responseFromServer
            reader.Close()
            httpResponse.Close()

            If Len(JSON) > 0 Then
                Dim jsonData As Object = DirectCast(JObject.Parse(JSON), JObject)
                If jsonData.COUNT > 0 Then
                    VNCMD = jsonData.Item("ncmd").ToString()
                    VNTOT = jsonData.Item("ntot").ToString()
                    RETCOD = 1
                Else
                    RETCOD = 2
                End If
            Else
                RETCOD = 3
            End If
        Catch
            RETCOD = 0
        End Try

        ' Returns (status ncmd ntot). Both strings stay empty unless the status is 1.
        Return New ResultBuffer(
                         New TypedValue(5016),
                         New TypedValue(5003, RETCOD),
                         New TypedValue(CType(CStr(5005), Integer), VNCMD),
                         New TypedValue(CType(CStr(5005), Integer), VNTOT),
                         New TypedValue(5017))

    End Function

    <LispFunction("SELMENOATU")>
    Function SELMENOATU(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim LList As Array = rbfArgs.AsArray()
        Dim Lvalue As TypedValue
        Lvalue = CType(LList(0), TypedValue)
        ' Takes one argument, the serial. As in SELMENOTXT, the results are locals, so no shared V
        ' field changes.
        Dim XNSERIE0 As String = CStr(Lvalue.Value)         '' Nserie
        RETCOD = 0

        Dim VNVXXYY As String = ""
        Dim VNDATA As String = ""
        Dim VVXX As String = ""
        Try
            JSURL = My.Settings.URLLICENCAS + "apiconatu/" + XNSERIE0
            Dim httprequest As HttpWebRequest = TryCast(WebRequest.Create(JSURL), HttpWebRequest)
            httprequest.Timeout = 10000
            Dim httpResponse As HttpWebResponse = TryCast(httprequest.GetResponse(), HttpWebResponse)
            Dim dataStream As Stream = httpResponse.GetResponseStream()
            Dim reader As New StreamReader(dataStream)
            Dim responseFromServer As String = reader.ReadToEnd
            JSON = responseFromServer
            reader.Close()
            httpResponse.Close()

            If Len(JSON) > 0 Then
                Dim jsonData As Object = DirectCast(JObject.Parse(JSON), JObject)
                If jsonData.COUNT > 0 Then
                    VNVXXYY = jsonData.Item("nvxxyy").ToString()
                    VNDATA = jsonData.Item("ndata").ToString()
                    VVXX = jsonData.Item("vxx").ToString()
                    RETCOD = 1
                Else
                    RETCOD = 2
                End If
            Else
                RETCOD = 3
            End If
        Catch
            RETCOD = 0
        End Try

        ' The returned list is (status serial nvxxyy ndata vxx), with the serial echoed from the
        ' argument.
        Return New ResultBuffer(
                         New TypedValue(5016),
                         New TypedValue(5003, RETCOD),
                         New TypedValue(CType(CStr(5005), Integer), XNSERIE0),
                         New TypedValue(CType(CStr(5005), Integer), VNVXXYY),
                         New TypedValue(CType(CStr(5005), Integer), VNDATA),
                         New TypedValue(CType(CStr(5005), Integer), VVXX),
                         New TypedValue(5017))

    End Function

    <LispFunction("SELMENONREG")>
    Function SELMENONREG(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim LList As Array = rbfArgs.AsArray()
        Dim Lvalue As TypedValue

        Lvalue = CType(LList(0), TypedValue)
        XNSERIE0 = CStr(Lvalue.Value)         '' Nserie
        Lvalue = CType(LList(1), TypedValue)
        XUNAME = CStr(Lvalue.Value)           '' $UNAME DO AUTOCAD
        Lvalue = CType(LList(2), TypedValue)
        XCNAME = CStr(Lvalue.Value)           '' $CNAME DO AUTOCAD
        Lvalue = CType(LList(3), TypedValue)
        XNTIPO = CStr(Lvalue.Value)           '' $NTIPO TIPO

        Dim vtemp As DateTime = Date.Now
        Dim XNDATA As String = vtemp.ToString("yyMMdd")
        Dim XNHORA As String = vtemp.ToString("HHmmss")
        RETCOD = 0

        Try
            Dim JSON2 As String
            ' The body keys are nserie0, uname, cname, the current date and time, and ntipo from
            ' the fourth argument. Values are inserted without escaping, as in SELMENOINS.
            JSON2 = "{" _
             + Chr(34) + "nserie0" + Chr(34) + ": " + Chr(34) + XNSERIE0 + Chr(34) + "," _
             + Chr(34) + "uname" + Chr(34) + ": " + Chr(34) + XUNAME + Chr(34) + "," _
             + Chr(34) + "cname" + Chr(34) + ": " + Chr(34) + XCNAME + Chr(34) + "," _
             + Chr(34) + "ndata" + Chr(34) + ": " + Chr(34) + XNDATA + Chr(34) + "," _
             + Chr(34) + "nhora" + Chr(34) + ": " + Chr(34) + XNHORA + Chr(34) + "," _
             + Chr(34) + "ntipo" + Chr(34) + ": " + Chr(34) + XNTIPO + Chr(34) + "" _
             + "}"
            Dim postBytes() As Byte = System.Text.Encoding.UTF8.GetBytes(JSON2)

            Dim JSURL As String = My.Settings.URLLICENCAS + "apiupdnreg"

            Dim webRequest As HttpWebRequest = TryCast(WebRequest.Create(JSURL), HttpWebRequest)
            webRequest.Timeout = 10000
            webRequest.ContentLength = postBytes.Length
            webRequest.ContentType = "application/json"
            webRequest.Method = "PUT"

            Dim requestStream As Stream = webRequest.GetRequestStream()
            requestStream.Write(postBytes, 0, postBytes.Length)

            Dim responseStream As Stream = webRequest.GetResponse().GetResponseStream()
            Dim reader As StreamReader = New StreamReader(responseStream)
            Dim responseFromServer As String = reader.ReadToEnd()

            ' The reply is read and discarded, and the empty Catch swallows any error.
            requestStream.Close()
            reader.Close()

        Catch
        End Try

        ' Returns "OK" whether the PUT succeeded or failed, so the caller cannot tell whether the
        ' record reached the server.
        Return New ResultBuffer(
            New TypedValue(CType(CStr(5005), Integer), "OK"))

    End Function

    ''gerenciador de Instalações
    <CommandMethod("APIGERINS")>
    Public Sub NewCmdAPIGERINS()
        ' Unlike SELMENOGERINS, this command sets neither XNSERIE0 nor XIDI before showing the
        ' form, so they keep their previous values.
        Dim F01 As New FormGERINS
        Application.ShowModalDialog(F01)
        F01.Close()
    End Sub

    <LispFunction("SELMENOGERINS")>
    Function VALNEROFTPGERINS(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        Dim LList As Array = rbfArgs.AsArray()
        Dim Lvalue As TypedValue

        Lvalue = CType(LList(0), TypedValue)
        ' The serial and the second argument go into XNSERIE0 and XIDI before the same FormGERINS
        ' dialog opens.
        XNSERIE0 = CStr(Lvalue.Value)

        Lvalue = CType(LList(1), TypedValue)
        XIDI = CStr(Lvalue.Value)

        Dim F00 As New FormGERINS
        Application.ShowModalDialog(F00)
        F00.Close()

        Return New ResultBuffer(New TypedValue(CType(CStr(5005), Integer), "OKX"))
    End Function

    ''LISTA A INSTALAÇÃO ATUAL
    <LispFunction("SELMENOLISINS")>
    Function SELMENOLISINS(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim LList As Array = rbfArgs.AsArray()
        Dim Lvalue As TypedValue

        Lvalue = CType(LList(0), TypedValue)
        XNSERIE0 = CStr(Lvalue.Value)         '' Nserie

        Dim vtemp As DateTime = Date.Now
        Dim XNDATA As String = vtemp.ToString("yyMMdd")
        Dim XNHORA As String = vtemp.ToString("HHmmss")
        RETCOD = 0
        ' The result is built up step by step as a flat buffer rather than one list: a status
        ' short first, then one three-item sublist per installation.
        Dim ResBuffer As New ResultBuffer
        Try
            JSURL = My.Settings.URLLICENCAS + "apilisins/" + XNSERIE0
            Dim httprequest As HttpWebRequest = TryCast(WebRequest.Create(JSURL), HttpWebRequest)
            httprequest.Timeout = 10000
            Dim httpResponse As HttpWebResponse = TryCast(httprequest.GetResponse(), HttpWebResponse)
            Dim dataStream As Stream = httpResponse.GetResponseStream()
            Dim reader As New StreamReader(dataStream)
            Dim responseFromServer As String = reader.ReadToEnd
            reader.Close()
            httpResponse.Close()

            ' JsonConvert.DeserializeObject without a target type returns a JToken. The loop needs
            ' a JSON array of objects that have nserie0, uname and cname keys.
            Dim json_resonse As Object = JsonConvert.DeserializeObject(responseFromServer)
            If json_resonse.COUNT > 0 Then
                RETCOD = 1
                ResBuffer.Add(New TypedValue(5003, RETCOD))
                ' With two installations the result reads 1 ("A" "u1" "pc1") ("B" "u2" "pc2"),
                ' with no outer list around it. An empty array gives just 2.
                For Each asp As JObject In json_resonse
                    ResBuffer.Add(New TypedValue(5016))
                    ResBuffer.Add(New TypedValue(5005, asp("nserie0")))
                    ResBuffer.Add(New TypedValue(5005, asp("uname")))
                    ResBuffer.Add(New TypedValue(5005, asp("cname")))
                    ResBuffer.Add(New TypedValue(5017))
                Next
            Else
                RETCOD = 2
                ResBuffer.Add(New TypedValue(5003, RETCOD))
            End If

        Catch
            ' An exception after some entries were added appends 0 after them, so the buffer then
            ' starts with 1 and ends with 0. An exception before any entry leaves just 0.
            RETCOD = 0
            ResBuffer.Add(New TypedValue(5003, RETCOD))
        End Try

        Return ResBuffer

    End Function

    ''apagar instalação ou desinstalar em outro PC
    <LispFunction("SELMENODELINS")>
    Function SELMENODELINS(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        Dim LList As Array = rbfArgs.AsArray()
        Dim Lvalue As TypedValue
        Lvalue = CType(LList(0), TypedValue)
        XNSERIE0 = CStr(Lvalue.Value)         '' Nserie
        Lvalue = CType(LList(1), TypedValue)
        XUNAME = CStr(Lvalue.Value)           '' $UNAME DO AUTOCAD
        Lvalue = CType(LList(2), TypedValue)
        XCNAME = CStr(Lvalue.Value)           '' $CNAME DO AUTOCAD

        ' This function has no Try, so a network error or a non-numeric reply propagates to the
        ' AutoCAD caller.
        RETCOD = 0

        ' The serial is shown in a message box here, and the raw reply is shown later.
        MsgBox(XNSERIE0)

        Dim JSON2 As String
        JSON2 = "{" _
         + Chr(34) + "nserie0" + Chr(34) + ": " + Chr(34) + XNSERIE0 + Chr(34) + "," _
         + Chr(34) + "uname" + Chr(34) + ": " + Chr(34) + XUNAME + Chr(34) + "," _
         + Chr(34) + "cname" + Chr(34) + ": " + Chr(34) + XCNAME + Chr(34) + "" _
         + "}"
        Dim postBytes() As Byte = System.Text.Encoding.UTF8.GetBytes(JSON2)

        Dim JSURL As String = My.Settings.URLLICENCAS + "apidelins"

        Dim webRequest As HttpWebRequest = TryCast(WebRequest.Create(JSURL), HttpWebRequest)

        webRequest.Timeout = 10000
        webRequest.ContentLength = postBytes.Length
        webRequest.ContentType = "application/json"
        webRequest.Method = "PUT"

        Dim requestStream As Stream = webRequest.GetRequestStream()
        requestStream.Write(postBytes, 0, postBytes.Length)

        Dim responseStream As Stream = webRequest.GetResponse().GetResponseStream()
        Dim reader As StreamReader = New StreamReader(responseStream)
        Dim responseFromServer As String = reader.ReadToEnd()

        requestStream.Close()
        reader.Close()
        MsgBox(responseFromServer)
        ' With Option Strict off, the string reply is compared numerically with 1, and a reply of
        ' 1 brings up the found-and-deleted message.
        If responseFromServer = 1 Then
            MsgBox(XNSERIE0 + " * ENCONTRADO E DELETADO.")
        End If

        ' The status is the reply converted with CShort. This function does not set the three V
        ' values, so they carry whatever earlier calls stored.
        Return New ResultBuffer(
                         New TypedValue(5016),
                         New TypedValue(5003, CShort(responseFromServer)),
                         New TypedValue(CType(CStr(5005), Integer), VNSERIE0),                                '' VNSERIE0  
                         New TypedValue(CType(CStr(5005), Integer), VUNAME),                                  '' VUNAME                        
                         New TypedValue(CType(CStr(5005), Integer), VCNAME),                                  '' VCNAME   
                         New TypedValue(5017)
        )
    End Function

    <CommandMethod("TESTEAPI")>
    Public Sub NewCmdATESTEAPI()
        ' Fetches the base licence URL with a 5-second timeout and shows the body. Nothing catches
        ' an error, so a failure surfaces as an exception in AutoCAD.
        Dim webAddress00 As String = My.Settings.URLLICENCAS
        Dim WebRequest As HttpWebRequest
        WebRequest = CType(HttpWebRequest.Create(webAddress00), HttpWebRequest)
        WebRequest.Timeout = 5000
        Dim Response As HttpWebResponse = CType(WebRequest.GetResponse(), HttpWebResponse)
        Dim webStream As Stream = Response.GetResponseStream()
        Dim reader As New StreamReader(webStream)
        Dim responseReader As String = reader.ReadToEnd()
        MsgBox(responseReader)
        reader.Close()
        Response.Close()
    End Sub

    '' Firewall
    <CommandMethod("FIREWALLAPI")>
    Public Sub NewfirewallAPI()
        Dim regkeytot00 As Microsoft.Win32.RegistryKey
        ' The same four registry values as the SELMENO command are loaded before the firewall
        ' dialog opens. The key must exist.
        regkeytot00 = Registry.CurrentUser.OpenSubKey("Software\VALNERO")
        XIDVE = regkeytot00.GetValue("IDVE")
        XUNAME = regkeytot00.GetValue("UNAME")
        XCNAME = regkeytot00.GetValue("CNAME")
        XNSERIE = regkeytot00.GetValue("NSERIE")
        regkeytot00.Close()

        Dim F01 As New FormFireWall
        Application.ShowModalDialog(F01)
        F01.Close()
    End Sub

    <LispFunction("VALNEROEXEINS000")>
    Function VALNEROEXEINS000(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        ' ENVIA DADOS E PESQUISA A LINHA DA CHAVE
        Dim LList As Array = rbfArgs.AsArray()
        Dim Lvalue As TypedValue
        Lvalue = CType(LList(0), TypedValue)
        ' The three arguments are typed as Object but hold strings, so SetValue stores them as
        ' string values.
        Dim IDVEX As Object = CStr(Lvalue.Value)
        Lvalue = CType(LList(1), TypedValue)
        Dim UNAME As Object = CStr(Lvalue.Value)
        Lvalue = CType(LList(2), TypedValue)
        Dim CNAME As Object = CStr(Lvalue.Value)
        Dim regkeytot00 As Microsoft.Win32.RegistryKey
        ' CreateSubKey opens the handoff key with write access and creates it if needed. The
        ' handle stays open while the helper runs, so the helper's outputs are read back through
        ' it.
        regkeytot00 = Registry.CurrentUser.CreateSubKey("Software\\Valnero\\APIEXEINS000", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
        regkeytot00.SetValue("IDVE", IDVEX)
        regkeytot00.SetValue("UNAME", UNAME)
        regkeytot00.SetValue("CNAME", CNAME)
        Dim startInfo01 As New ProcessStartInfo("APIEXEINS000.EXE")
        startInfo01.Verb = "runas"
        startInfo01.CreateNoWindow = True
        startInfo01.WindowStyle = ProcessWindowStyle.Hidden
        ' The helper starts elevated and hidden, and this call blocks until it exits. The reads
        ' below depend on the helper having written XRETCOD and the X-prefixed values to this key.
        Dim Processes01 As Process = Process.Start(startInfo01)
        Processes01.WaitForExit()
        ' XRETCOD is read without conversion, so the status keeps the registry type the helper
        ' wrote. Each of the other values must exist: a missing one makes ToString throw, and
        ' nothing catches it.
        Dim vRetcod As Object = regkeytot00.GetValue("XRETCOD")
        XIDVE = regkeytot00.GetValue("XIDVE").ToString()
        XUNAME = regkeytot00.GetValue("XUNAME").ToString()
        XCNAME = regkeytot00.GetValue("XCNAME").ToString()
        XNDATA = regkeytot00.GetValue("XVNDATA").ToString()
        Dim vUdata As Object = regkeytot00.GetValue("XVUDATA").ToString()
        Dim vTotd As Object = regkeytot00.GetValue("XVTOTD").ToString()
        regkeytot00.Close()
        ' Returns (status IDVE user computer ndata udata totd) as the helper wrote them.
        Return New ResultBuffer(
            New TypedValue(5016),
            New TypedValue(5003, vRetcod),                                                       '' retcod
            New TypedValue(CType(CStr(5005), Integer), XIDVE),                                   '' nvxx
            New TypedValue(CType(CStr(5005), Integer), XUNAME),                                  '' uname
            New TypedValue(CType(CStr(5005), Integer), XCNAME),                                  '' cname
            New TypedValue(CType(CStr(5005), Integer), XNDATA),                                  '' ndata
            New TypedValue(CType(CStr(5005), Integer), vUdata),                                  '' udata
            New TypedValue(CType(CStr(5005), Integer), vTotd),                                   '' totd
            New TypedValue(5017)
        )
    End Function

    <LispFunction("VALNEROEXEDTH")>
    Function VALNEROEXEDTH(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        ' ENVIA DADOS E PESQUISA A LINHA DA CHAVE
        Dim LList As Array = rbfArgs.AsArray()
        Dim Lvalue As TypedValue
        Lvalue = CType(LList(0), TypedValue)
        XNSERIE0 = CStr(Lvalue.Value)
        Lvalue = CType(LList(1), TypedValue)
        XUNAME = CStr(Lvalue.Value)
        Lvalue = CType(LList(2), TypedValue)
        XCNAME = CStr(Lvalue.Value)

        Dim regkeytot00 As Microsoft.Win32.RegistryKey
        ' The same registry handoff, under the APIEXEDTH subkey. Inputs are NSERIE0, UNAME and
        ' CNAME; outputs are XRETCOD, XNSERIE0, XUNAME and XCNAME.
        regkeytot00 = Registry.CurrentUser.CreateSubKey("Software\\Valnero\\APIEXEDTH", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
        regkeytot00.SetValue("NSERIE0", XNSERIE0)
        regkeytot00.SetValue("UNAME", XUNAME)
        regkeytot00.SetValue("CNAME", XCNAME)
        Dim startInfo01 As New ProcessStartInfo("APIEXEDTH.EXE")
        startInfo01.Verb = "runas"
        startInfo01.CreateNoWindow = True
        startInfo01.WindowStyle = ProcessWindowStyle.Hidden
        Dim Processes01 As Process = Process.Start(startInfo01)
        Processes01.WaitForExit()
        Dim vRetcod As Object = regkeytot00.GetValue("XRETCOD")
        VNSERIE0 = regkeytot00.GetValue("XNSERIE0").ToString()
        VUNAME = regkeytot00.GetValue("XUNAME").ToString()
        VCNAME = regkeytot00.GetValue("XCNAME").ToString()
        regkeytot00.Close()
        ' The helper's outputs are stored in the shared VNSERIE0, VUNAME and VCNAME, so later
        ' functions that return those fields report these values.
        Return New ResultBuffer(
            New TypedValue(5016),
            New TypedValue(5003, vRetcod),                                                       '' retcod
            New TypedValue(CType(CStr(5005), Integer), VNSERIE0),                                '' VNSERIE0  
            New TypedValue(CType(CStr(5005), Integer), VUNAME),                                  '' VUNAME                        
            New TypedValue(CType(CStr(5005), Integer), VCNAME),                                  '' VCNAME
            New TypedValue(5017)
        )
    End Function

    <LispFunction("VALNEROEXEINS")>
    Function VALNEROEXEINS(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        ' ENVIA DADOS E PESQUISA A LINHA DA CHAVE
        Dim LList As Array = rbfArgs.AsArray()
        Dim Lvalue As TypedValue
        Lvalue = CType(LList(0), TypedValue)
        XNSERIE0 = CStr(Lvalue.Value)         '' Nserie
        Lvalue = CType(LList(1), TypedValue)
        XUNAME = CStr(Lvalue.Value)           '' $UNAME DO AUTOCAD
        Lvalue = CType(LList(2), TypedValue)
        XCNAME = CStr(Lvalue.Value)           '' $CNAME DO AUTOCAD
        Lvalue = CType(LList(3), TypedValue)
        XTIPO = CStr(Lvalue.Value)            '' XTIPO INSTALAÇÃO

        Dim regkeytot00 As Microsoft.Win32.RegistryKey
        ' The same handoff again, under the APIEXEINS subkey, with TIPO as an extra input and
        ' XTIPO and XTOTINS as extra outputs. The key persists between runs, so any value the
        ' helper does not overwrite is read as left by an earlier run.
        regkeytot00 = Registry.CurrentUser.CreateSubKey("Software\\Valnero\\APIEXEINS", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
        regkeytot00.SetValue("NSERIE0", XNSERIE0)
        regkeytot00.SetValue("UNAME", XUNAME)
        regkeytot00.SetValue("CNAME", XCNAME)
        regkeytot00.SetValue("TIPO", XTIPO)
        Dim startInfo01 As New ProcessStartInfo("APIEXEINS.EXE")
        startInfo01.Verb = "runas"
        startInfo01.CreateNoWindow = True
        startInfo01.WindowStyle = ProcessWindowStyle.Hidden
        Dim Processes01 As Process = Process.Start(startInfo01)
        Processes01.WaitForExit()
        Dim vRetcod As Object = regkeytot00.GetValue("XRETCOD")
        VNSERIE0 = regkeytot00.GetValue("XNSERIE0").ToString()
        VUNAME = regkeytot00.GetValue("XUNAME").ToString()
        VCNAME = regkeytot00.GetValue("XCNAME").ToString()
        VTIPO = regkeytot00.GetValue("XTIPO").ToString()
        Dim vTotins As Object = regkeytot00.GetValue("XTOTINS").ToString()
        regkeytot00.Close()
        ' Returns the serial, user and computer that were passed in rather than the helper's
        ' XNSERIE0, XUNAME and XCNAME, together with the helper's type and total.
        Return New ResultBuffer(
            New TypedValue(5016),
            New TypedValue(5003, vRetcod),                                                       '' retcod
            New TypedValue(CType(CStr(5005), Integer), XNSERIE0),
            New TypedValue(CType(CStr(5005), Integer), XUNAME),
            New TypedValue(CType(CStr(5005), Integer), XCNAME),
            New TypedValue(CType(CStr(5005), Integer), VTIPO),
            New TypedValue(CType(CStr(5005), Integer), vTotins),
            New TypedValue(5017)
        )
    End Function
End Class
