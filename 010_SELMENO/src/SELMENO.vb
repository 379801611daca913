' Connects a CAD add-in's licence and installation checks to the host's LISP and command line.
' Each LispFunction reads its arguments from a ResultBuffer, does one job, and answers with a LISP
' value built from TypedValues: 5016 and 5017 open and close a list, 5003 carries a short integer
' and 5005 a string. The jobs fall into four groups: drive-serial lookups through the Win32 volume
' API, HTTP GET or JSON PUT calls to a licence server, modal dialogs, and elevated helper programs
' that exchange data through subkeys under HKCU\Software. Inputs and results pass through shared
' Module1 variables (RETCOD, JSURL, LINHA, the X* inputs and V* outputs), so a dialog or helper
' sees what the calling method stored just before it. A method that does not reset a V* value can
' return whatever an earlier call left there. Most network functions report 1 when data is found,
' 2 when the reply is an empty JSON object, 3 when the body is empty and 0 on any exception.
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Net
Imports System.IO

Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Imports Teigha.Runtime
Imports Teigha.DatabaseServices

Imports IntelliCAD.ApplicationServices

''' <summary>
''' Implementing IExtensionApplication is what lets the host load this class as an extension; the
''' attributed methods below are the entry points LISP code and the command line call.
''' </summary>
Public Class SELMENO
	Implements IExtensionApplication


       ' OBTÉM O NUMERO DE SERIE DO DISPOSITIVO
       Private Declare Function GetVolumeInformation Lib "kernel32" _
      Alias "GetVolumeInformationA" (ByVal lpRootPathName As String, _
      ByVal lpVolumeNameBuffer As String, ByVal nVolumeNameSize As Integer, _
      ByRef lpVolumeSerialNumber As Integer, ByRef lpMaximumComponentLength As Integer, _
      ByRef lpFileSystemFlags As Integer, ByVal lpFileSystemNameBuffer As _
      String, ByVal nFileSystemNameSize As Integer) As Integer

       Private Declare Function SetVolumeLabel Lib "kernel32" _
       Alias "SetVolumeLabelA" (ByVal lpRootPathName As String, _
       ByVal lpVolumeName As String) As Long

       ''' <summary>
       ''' Runs once when the host loads the assembly; nothing is prepared here, so every command
       ''' and LISP function gathers its own inputs from arguments, the registry or the network each
       ''' time it runs.
       ''' </summary>
       Private Sub IExtensionApplication_Initialize() Implements IExtensionApplication.Initialize

       End Sub

       ''' <summary>
       ''' Runs when the host unloads the extension; no shared state is released here.
       ''' </summary>
       Private Sub IExtensionApplication_Terminate() Implements IExtensionApplication.Terminate

       End Sub

       ''' <summary>
       ''' Removes the product's whole subkey under HKCU\Software and reports the outcome only
       ''' through message boxes.
       ''' </summary>
       <LispFunction("VALNERO-DESABILITA")> _
       Public Function VALNERODESABILITA(ByVal rbfArgs As ResultBuffer) As ResultBuffer

           ' Any failure while opening or deleting the key lands in the Catch, which reports it
           ' and then joins the normal exit, so the LISP caller gets "OKX" back on every path.
           Try
               Dim aKey As Microsoft.Win32.RegistryKey
               ' Opened read-only and only to test for existence; OpenSubKey returns Nothing when
               ' the subkey is absent, which is taken to mean it was already removed.
               aKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Valnero")

               ' VERIFICA SE JA ESTA DESABILITADO

               If aKey Is Nothing Then
                   MsgBox("*** TOPOCAD2000 JÁ DESABILITADO. ***")
                   GoTo Fim
               End If

               ' EXECUTANDO DESINSTALALAÇÃO E DESABILITANDO O TOPOCAD2000 NO REGISTRO DO WINDOWS

               Dim regKey As Microsoft.Win32.RegistryKey
               ' The parent "Software" key is opened writable because deleting a subkey needs
               ' write access on its parent, not on the subkey itself.
               regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software", True)
               ' DeleteSubKeyTree removes the subkey with every value and nested subkey under it,
               ' including the APIEXE* exchange subkeys that the registry hand-off functions
               ' further down create.
               regKey.DeleteSubKeyTree("Valnero")
               regKey.Close()
               MsgBox("TOPOCAD2000 DESABILITADO COM SUCESSO!")
           Catch
               MsgBox("*** NÃO FOI POSSIVEL DESABILITAR O TOPOCAD2000.***")
               GoTo Fim
           End Try
' Both the success path and the Catch arrive here, so the return value carries no status.
Fim:
           Dim LISPsaida As ResultBuffer
           LISPsaida = New ResultBuffer(New TypedValue(5005, "OKX"))

           Return LISPsaida

       End Function

       ''' <summary>
       ''' Command that only shows FormCHAVEX; the form is created per call and shown modally, so
       ''' the command blocks until the user closes it, and Close runs after the modal call has
       ''' returned.
       ''' </summary>
       <CommandMethod("VALNEROCHAVEX")> _
       Public Sub NewCmdMCX()

           Dim MyDialog2 As New FormCHAVEX
           Application.ShowModalDialog(MyDialog2)
           MyDialog2.Close()
       End Sub

       ''' <summary>
       ''' Scans the machine's drives for an executable whose name matches the product prefix and
       ''' the version tag, and returns the formatted volume serial of the drive that has one.
       ''' </summary>
       <LispFunction("VALNEROINFONCHAVEX")> _
       Public Function VALNEROINFONCHAVEX(ByVal rbfArgs As ResultBuffer) As ResultBuffer

           ' LE ARGUMENTOS
           Dim aryArgs As Array = rbfArgs.AsArray()
           ' Argument 0 is a version tag compared below with "V5", "V6" and "V7"; with no argument
           ' GetValue throws, and nothing in this function catches it.
           Dim tvArg As TypedValue = aryArgs.GetValue(0) ' 1o ARGUMENTO A RECEBER
           Dim XL As String = tvArg.Value                ' NOME DA LETRA A SER USADA
           Dim DRV, VOLN, FSF, NSER, NXSER, XSER As String
           Dim LMAX, LFS, NSE As Integer

           ' VARIAVEIS
           Dim LS As String
           Dim NNSER As String
           Dim TIPO As String
           Dim SROOT As String

           ' LS is the file-name prefix searched for. The default prefix is used unless the tag is
           ' V5, V6 or V7, which select the second prefix. Example: tag "V6" gives the pattern
           ' second-prefix + "V6*.exe", while tag "V4" gives default-prefix + "V4*.exe".
           LS = "TOPOCAD2000"
           If XL = "V5" Then LS = "MEMORIALCAD"
           If XL = "V6" Then LS = "MEMORIALCAD"
           If XL = "V7" Then LS = "MEMORIALCAD"

           ' Empty means no drive matched. A later matching drive overwrites an earlier match, and
           ' a drive whose volume query fails resets the value to empty, so the result depends on
           ' the order in which drives are listed.
           NNSER = ""

           For Each Drive As System.IO.DriveInfo In My.Computer.FileSystem.Drives

               ' Only ready drives that are removable or fixed are examined; network, optical and
               ' RAM drives are ignored. The system drive is skipped by name, and Drive.Name has
               ' the form "C:\", so the comparison is against the exact root text.
               If ((Drive.IsReady = True) And ((Drive.DriveType = System.IO.DriveType.Removable) Or (Drive.DriveType = System.IO.DriveType.Fixed)) And (Drive.Name <> "C:\")) Then

                   DRV = Drive.Name                       ' LETRA DO DRIVE X:\ A SER TRABALHADA

                   ' GetVolumeInformationA writes the volume name and file-system name into these
                   ' strings, so they are pre-filled with 1024 spaces to give the call a buffer of
                   ' the size passed beside each one; the serial number comes back through the
                   ' ByRef NSE.
                   VOLN = Space(1024)                      ' NOME DO VOLUME
                   FSF = Space(1024)                       ' NOME DO SISTEMA DE ARQUIVOS

                   ' LE NUMERO DE SERIE
                   If GetVolumeInformation(DRV, VOLN, LEN(VOLN), NSE, LMAX, LFS, FSF, LEN(FSF)) = 0 Then
                       ' A zero return means the query failed; the match so far is cleared and the
                       ' jump to FIM moves on to the next drive.
                       NNSER = ""
                       GoTo FIM
                   End If

                   NSER = NSE.ToString
                   ' Hex renders the serial in hexadecimal. Example: serial 305419896 gives
                   ' "12345678", which becomes "1234-5678"; serial 180150001 gives the seven
                   ' digits "ABCDEF1", which is padded to "0ABCDEF1" and split into "0ABC-DEF1".
                   NXSER = Hex(NSE.ToString)
                   If Len(NXSER) < 8 Then NXSER = "0" + NXSER
                   ' Mid is 1-based: the result is the first four characters, a hyphen, then
                   ' characters five to eight.
                   XSER = Mid(NXSER, 1, 4) + "-" + Mid(NXSER, 5, 4)

                   ' PROCURA POR ARQUIVOS EXECUTAVEIS

                   SROOT = DRV
                   ' The pattern uses the wildcard, so any text may follow prefix and tag before
                   ' ".exe".
                   TIPO = LS + XL + "*.exe"

                   ' GetFiles with a pattern searches only the drive root, not subfolders; any hit
                   ' makes this drive's formatted serial the answer.
                   Dim flist() As String = Directory.GetFiles(SROOT, TIPO)

                   If flist.Length > 0 Then
                       NNSER = XSER
                   End If
               End If
' The label sits just before Next, so GoTo FIM acts as a continue to the next drive rather than
' leaving the loop.
FIM:
           Next

           Dim LISPsaida As ResultBuffer
           ' Returned as a single string: the XXXX-XXXX serial of the selected drive, or empty.
           LISPsaida = New ResultBuffer(New TypedValue(5005, NNSER))

           Return LISPsaida

       End Function

       ''' <summary>
       ''' Returns the serial of the drive whose letter is passed, formatted XXXX-XXXX as in
       ''' VALNEROINFONCHAVEX. Expects a bare letter such as "E"; the colon and backslash are
       ''' added here.
       ''' </summary>
       <LispFunction("VALNEROINFOCHAVEX")> _
       Public Function VALNEROINFOCHAVEX(ByVal rbfArgs As ResultBuffer) As ResultBuffer

           ' LE ARGUMENTOS
           Dim aryArgs As Array = rbfArgs.AsArray()
           ' The argument is used bare. Passing "E" queries "E:\", while passing "E:" would build
           ' "E::\".
           Dim tvArg As TypedValue = aryArgs.GetValue(0) ' 1o ARGUMENTO A RECEBER
           Dim XL As String = tvArg.Value                ' NOME DA LETRA A SER USADA
           Dim DRV, VOLN, FSF, NSER, NXSER, XSER As String
           Dim LMAX, LFS, NSE As Integer

           ' VARIAVEIS

           XSER = ""

           DRV = XL + ":\"                     ' LETRA DO DRIVE X:\ A SER TRABALHADA

           VOLN = Space(1024)                      ' NOME DO VOLUME
           FSF = Space(1024)                       ' NOME DO SISTEMA DE ARQUIVOS

           ' LE NUMERO DE SERIE

           If (GetVolumeInformation(DRV, VOLN, Len(VOLN), NSE, LMAX, LFS, FSF, Len(FSF)) = 0) Then
               ' The warning does not end the function; the formatting below runs either way on
               ' whatever NSE holds.
               MessageBox.Show("Erro, não foi possivel conseguir dados para a chave.", "Erro ao conseguir dados para a chave.", _
               MessageBoxButtons.OK, MessageBoxIcon.Warning)
           End If

           NSER = NSE.ToString
           ' Same conversion as in VALNEROINFONCHAVEX, so both functions return identical text for
           ' the same volume.
           NXSER = Hex(NSE.ToString)
           If Len(NXSER) < 8 Then NXSER = "0" + NXSER
           XSER = Mid(NXSER, 1, 4) + "-" + Mid(NXSER, 5, 4)

           Dim LISPsaida As ResultBuffer
           LISPsaida = New ResultBuffer(New TypedValue(5005, XSER))

           Return LISPsaida

       End Function

       ' TESTES

       <LispFunction("LFTESTE1")> _
       Public Function LFTESTE1(ByVal rbfArgs As ResultBuffer) As ResultBuffer

           ' Echo function: the first argument is returned inside a fixed list, so it exercises
           ' the ResultBuffer round trip without any lookup.
           Dim aryArgs As Array = rbfArgs.AsArray()
           Dim tvArg As TypedValue = aryArgs.GetValue(0) ' 1o ARGUMENTO
           Dim XNSERIE As String = tvArg.Value
           Dim RETCOD As Integer
           Dim MENSAGEM As String

           ' Fixed values. Example: the argument "ABC" gives the LISP list (1 "ABC" "OK").
           RETCOD = 1
           MENSAGEM = "OK"

           Dim LISPsaida As ResultBuffer

           LISPsaida = New ResultBuffer()

           ' 5016 opens the list and 5017 closes it; 5003 marks the integer item and 5005 the
           ' string items.
           LISPsaida.Add(New TypedValue(5016))
           LISPsaida.Add(New TypedValue(5003, RETCOD))
           LISPsaida.Add(New TypedValue(5005, XNSERIE))
           LISPsaida.Add(New TypedValue(5005, MENSAGEM))
           LISPsaida.Add(New TypedValue(5017))

           Return LISPsaida

       End Function

       ''' <summary>
       ''' Identical to LFTESTE1 under another LISP name, returning (1 serial "OK") for any
       ''' argument.
       ''' </summary>
       <LispFunction("LFTESTE2")> _
       Public Function LFTESTE2(ByVal rbfArgs As ResultBuffer) As ResultBuffer

           Dim aryArgs As Array = rbfArgs.AsArray()
           Dim tvArg As TypedValue = aryArgs.GetValue(0) ' 1o ARGUMENTO
           Dim XNSERIE As String = tvArg.Value
           Dim RETCOD As Integer
           Dim MENSAGEM As String

           RETCOD = 1
           MENSAGEM = "OK"

           Dim LISPsaida As ResultBuffer

           LISPsaida = New ResultBuffer()

           LISPsaida.Add(New TypedValue(5016))
           LISPsaida.Add(New TypedValue(5003, RETCOD))
           LISPsaida.Add(New TypedValue(5005, XNSERIE))
           LISPsaida.Add(New TypedValue(5005, MENSAGEM))
           LISPsaida.Add(New TypedValue(5017))

           Return LISPsaida

       End Function

       'END TESTES

       <CommandMethod("APIGRHKEYLM")> _
       Public Sub NewCmdAPIGRHKEYLM()

           ' The helper is located by name through the shell. "runas" asks Windows for elevation,
           ' which goes through ShellExecute, the .NET Framework default for UseShellExecute.
           ' WaitForExit blocks the command until the helper ends, and if the user declines
           ' elevation Process.Start throws, with no Catch here.
           Dim executar As ProcessStartInfo = New ProcessStartInfo("GRHKEYLM.EXE")
           executar.Verb = "runas"       ' COM ADMIN
           executar.CreateNoWindow = True
           executar.WindowStyle = ProcessWindowStyle.Hidden
           Process.Start(executar).WaitForExit()

       End Sub

       ''' <summary>
       ''' Hands its argument to FormCAPTCHA through the shared XIMG, waits for the modal form, then
       ''' returns the value held in Module1.XTXT. The LISP result is a plain string rather than a
       ''' ResultBuffer list.
       ''' </summary>
       <LispFunction("LFCAPTCHA")> _
       Public Function LFCAPTCHA(ByVal rbfArgs As _
       ResultBuffer) As String

           Dim aArgs As Array = rbfArgs.AsArray()
           Dim tArg As TypedValue = aArgs.GetValue(0) ' CARACTERES DO RODAPE DO CAPTCHA
           ' XIMG must be set before the form is created so that it is in place when the form
           ' opens.
           XIMG = tArg.Value

           Dim MyDialog2 As New FormCAPTCHA
           Application.ShowModalDialog(MyDialog2)
           MyDialog2.Close()

           ' Read only after ShowModalDialog has returned, that is, after the user has closed the
           ' form.
           LFCAPTCHA = Module1.XTXT

       End Function

       ''' <summary>
       ''' Loads the four identification values from the registry into shared variables and then
       ''' opens FormSOLICITA.
       ''' </summary>
       <CommandMethod("SELMENOSOLICITA")> _
       Public Sub NewCmdAPISOLICITA()

           ' OpenSubKey returns Nothing when the key is missing, and GetValue on Nothing throws,
           ' so this command requires the key to exist. Values missing from an existing key come
           ' back as Nothing.
           Dim aKey As Microsoft.Win32.RegistryKey
           aKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\VALNERO")

           ' The four values are stored before the form is created, so they are in place when it
           ' opens.
           XIDVE = aKey.GetValue("IDVE")
           XUNAME = aKey.GetValue("UNAME")
           XCNAME = aKey.GetValue("CNAME")
           XNSERIE = aKey.GetValue("NSERIE")
           aKey.Close()

           Dim MyDialog2 As New FormSOLICITA
           Application.ShowModalDialog(MyDialog2)
           MyDialog2.Close()
       End Sub

       ''' <summary>
       ''' Reports the registered identity to the licence server and leaves the outcome only in the
       ''' shared RETCOD; nothing is shown to the user.
       ''' </summary>
       <CommandMethod("SELMENO")> _
       Public Sub NewCmdAPI()

           Dim aKey As Microsoft.Win32.RegistryKey
           aKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\VALNERO")

           XIDVE = aKey.GetValue("IDVE")
           XUNAME = aKey.GetValue("UNAME")
           XCNAME = aKey.GetValue("CNAME")
           XNSERIE = aKey.GetValue("NSERIE")
           aKey.Close()

           ' Substring(4) is everything from the fifth character on. A serial whose tail is "000"
           ' or "0000", such as "1234000" or "12340000", is replaced in the request by the IDVE
           ' value. A serial shorter than four characters makes Substring throw, and this happens
           ' before the Try.
           If XNSERIE.Substring(4) = "000" Or XNSERIE.Substring(4) = "0000" Then
               ' LINHA becomes a single path segment of three fields joined with "&", for example
               ' id&user&computer; the fields are not URL-encoded.
               LINHA = XIDVE + "&" + XUNAME + "&" + XCNAME
           Else
               LINHA = XNSERIE + "&" + XUNAME + "&" + XCNAME
           End If

           Try

               JSURL = "https://licencas.example/apivalnero/" + LINHA

               Dim wc As New WebClient()
               ' DownloadString throws on a network failure or an HTTP error status, and the Catch
               ' maps that to 0.
               Dim RESPOSTA As String = wc.DownloadString(JSURL)
               wc.Dispose()

               ' The server answers with a JSON string literal, so success is the text ok wrapped
               ' in its double quotes; any other body gives 2.
               If RESPOSTA = """ok""" Then
                   'COMANDO EXECUTADO COM SUCESSO
                   RETCOD = 1
               Else
                   ' PROBLEMAS COM O COMANDO

                   RETCOD = 2
               End If

           Catch
               ' SEM CONECÇÃO COM A INTERNET
               RETCOD = 0

           End Try


       End Sub


       ''' <summary>
       ''' Probes the licence server. When it can't be reached, this function runs the APIEXE helper
       ''' with the LISP argument, shows a diagnostic message, and opens the firewall console and an
       ''' instructions video.
       ''' </summary>
       <LispFunction("SELMENOEXE")> _
       Public Function SELMENOEXE(ByVal rbfArgs As ResultBuffer) As ResultBuffer


           ' CONSULTA
           Dim aryArgs As Array = rbfArgs.AsArray()
           ' COMANDO is forwarded unchanged as the command-line argument of the helper below.
           Dim tvArg As TypedValue = aryArgs.GetValue(0) ' 1o ARGUMENTO
           Dim COMANDO As String = tvArg.Value


           Dim REGISTRO As String
           ' Registry.GetValue takes a full path that includes the hive name. It returns the
           ' default "" when a value is missing, and Nothing when the key itself does not exist.
           REGISTRO = "HKEY_CURRENT_USER\Software\Valnero"

           ' LE REGISTRO

           XUNAME = Microsoft.Win32.Registry.GetValue(REGISTRO, "UNAME", "")
           XCNAME = Microsoft.Win32.Registry.GetValue(REGISTRO, "CNAME", "")
           XNSERIE = Microsoft.Win32.Registry.GetValue(REGISTRO, "NSERIE", "")


           'COLOCADO AQUI PARA TESTES NA INTERNET
           Try

               ' Reachability probe: only whether the download succeeds matters, and the body is
               ' discarded. On success the function goes straight to returning "OK".
               JSURL = "https://licencas.example/"

               Dim wc As New WebClient()
               Dim RESPOSTA As String
               RESPOSTA = wc.DownloadString(JSURL)
               wc.Dispose()

           Catch
               ' NAO CONECTADO COM A INTERNET
               Dim executar As ProcessStartInfo = New ProcessStartInfo("APIEXE.EXE", COMANDO)
               ' Offline path: the helper runs elevated with the command and is waited for before
               ' the message is built, so its work is finished by the time the user reads it.
               executar.Verb = "runas"       ' COM ADMIN
               executar.CreateNoWindow = True
               executar.WindowStyle = ProcessWindowStyle.Hidden
               Process.Start(executar).WaitForExit()

               Dim TXT As Object
               ' TXT is one identification line: serial * user * computer * command.
               TXT = XNSERIE + " * " + XUNAME + " * " + XCNAME + " * " + COMANDO + vbNewLine

               ' For the three computer names listed here the identification line is blanked, so
               ' the message shows no such line on those machines.
               If XCNAME = "XXXXX-PC0" Or XCNAME = "XXXXX-PC1" Or XCNAME = "XXXXX-PC2" Then
                   TXT = ""
               End If

               ' The message appends the blocking firewall rules found by LISTA_REGRAS.
               ' MessageBox.Show blocks until the user clicks OK, so the firewall console and the
               ' video open only afterwards.
               MessageBox.Show("NÃO FOI POSSIVEL CONECTAR AO SERVIDOR." + vbNewLine + "COMANDO PODE NÃO FUNCIONAR CORRETAMENTE." + vbNewLine + TXT + LISTA_REGRAS() + vbNewLine + vbNewLine + "A SEGUIR O ""WINDOWS DEFENDER FIREWALL"" SERÁ ABERTO" + vbNewLine + "E UM VIDEO COM AS INSTRUÇÕES SERÁ APRESENTADO." + vbNewLine + "OU" + vbNewLine + "SOLICITE SUPORTE PELO EMAIL: contato@suporte.example" + vbNewLine + "ENVIE ESTA IMAGEM SE FOR POSSIVEL." + vbNewLine + vbNewLine + "CLIQUE EM ""OK"" PARA PROSSEGUIR.")

               ' WF.MSC is the Windows Defender Firewall console snap-in, opened through the shell
               ' with elevation; unlike the helper, it is not waited for.
               Dim executawf As ProcessStartInfo = New ProcessStartInfo("WF.MSC")
               executawf.Verb = "runas"       ' COM ADMIN
               executawf.CreateNoWindow = True
               executawf.WindowStyle = ProcessWindowStyle.Hidden
               Process.Start(executawf)

               ' Process.Start with a URL hands it to the default browser through the shell.
               Process.Start("https://video.example/instrucoes-firewall")

           End Try

           Dim LISPsaida As ResultBuffer
           ' The return is "OK" on both paths, so the LISP side cannot tell whether the server was
           ' reached.
           LISPsaida = New ResultBuffer(New TypedValue(5005, "OK"))

           Return LISPsaida

       End Function

       ''' <summary>
       ''' Runs netsh under cmd /C to list every firewall rule in verbose form. For each rule that
       ''' blocks the searched executable it returns a newline + rule name + "=" + program path; the
       ''' result is empty when there are none.
       ''' </summary>
       Private Function LISTA_REGRAS() As String

           ' /C makes cmd exit once netsh finishes, which lets ReadToEnd below return.
           Dim arguments = "/C netsh advfirewall firewall show rule name=all verbose"

           Dim processInfo As New System.Diagnostics.ProcessStartInfo("cmd")

           processInfo.WindowStyle = System.Diagnostics.ProcessWindowStyle.Minimized
           processInfo.Arguments = arguments
           ' RedirectStandardOutput requires UseShellExecute = False. ReadToEnd then collects the
           ' whole listing before the process handle is closed.
           processInfo.RedirectStandardOutput = True
           processInfo.UseShellExecute = False
           processInfo.CreateNoWindow = True

           Dim process = System.Diagnostics.Process.Start(processInfo)

           Dim LISTA = process.StandardOutput.ReadToEnd()

           process.Close()

           Dim RETORNO As String = ""

           ' Parsing is skipped entirely when the searched executable name appears nowhere in the
           ' output.
           If LISTA.Contains("acad.exe") Then

               Dim XPROGRAMA As String = ""
               Dim XNOMEREGRA As String = ""

               ' The output is split on carriage return only, so each piece after the first may
               ' begin with a line feed; Contains is unaffected, and Trim below removes it from
               ' the extracted values.
               Dim arr() As String = Regex.Split(LISTA, vbCr)
               For Each line As String In arr
                   ' "Nome da Regra:" and "Bloquear" are labels from the Portuguese netsh output.
                   ' On a Windows in another display language nothing matches and the result stays
                   ' empty.
                   If line.Contains("Nome da Regra:") Then
                       ' IndexOf(": ") + 1 points at the space after the colon, and Trim drops it.
                       ' Example: "Nome da Regra:   Rule A" yields "Rule A". When the line lacks
                       ' ": ", IndexOf gives -1, the start becomes 0, and the whole trimmed line
                       ' is kept.
                       XNOMEREGRA = line.Substring(line.IndexOf(": ") + 1).Trim()
                   End If
                   If line.Contains("acad.exe") Then
                       XPROGRAMA = line.Substring(line.IndexOf(": ") + 1).Trim()
                   End If
                   If line.Contains("Bloquear") Then
                       ' A pair is reported only when both a rule name and a matching program have
                       ' been seen before the blocking line; both are then cleared so the next
                       ' rule starts empty. A rule name seen without a matching program is
                       ' overwritten by the next rule's name.
                       If XNOMEREGRA <> "" And XPROGRAMA <> "" Then

                           ' Example: the name "Rule A" with program "D:\x\target.exe" appends a
                           ' newline and then "Rule A=D:\x\target.exe".
                           RETORNO = RETORNO + vbNewLine + XNOMEREGRA + "=" + XPROGRAMA

                           XNOMEREGRA = ""
                           XPROGRAMA = ""

                       End If
                   End If
               Next

           End If

           Return RETORNO

       End Function

       ''' <summary>
       ''' Passes three arguments to FormCHAVEVIRTUAL through shared variables and returns the
       ''' licence fields left in the shared V* variables after the form closes.
       ''' </summary>
       <LispFunction("SELMENOCHAVEVIRTUAL")> _
       Public Function SELMENOCHAVEVIRTUAL(ByVal rbfArgs As ResultBuffer) As ResultBuffer

           Dim aryArgs As Array = rbfArgs.AsArray()
           Dim tvArg As TypedValue = aryArgs.GetValue(0) ' 1o ARGUMENTO
           ' With fewer than three arguments GetValue throws before the form is shown.
           XIDS = tvArg.Value

           tvArg = aryArgs.GetValue(1) ' 2o ARGUMENTO
           XIVE = tvArg.Value

           tvArg = aryArgs.GetValue(2) ' 3o ARGUMENTO
           XIDI = tvArg.Value

           ' The form is modal, so the list below is built only after the user has closed it.
           Dim MyDialog2 As New FormCHAVEVIRTUAL
           Application.ShowModalDialog(MyDialog2)
           MyDialog2.Close()

           Dim LISPsaida As ResultBuffer

           LISPsaida = New ResultBuffer()

           ' Returns (serial tipo versao cliente uf cgc email). Nothing here clears these shared
           ' values first, so whatever an earlier call left remains unless something sets them in
           ' between.
           LISPsaida.Add(New TypedValue(5016))
           LISPsaida.Add(New TypedValue(5005, VNSERIE))
           LISPsaida.Add(New TypedValue(5005, VTIPO))
           LISPsaida.Add(New TypedValue(5005, VVERSAO))
           LISPsaida.Add(New TypedValue(5005, VCLIENTE))
           LISPsaida.Add(New TypedValue(5005, VUF))
           LISPsaida.Add(New TypedValue(5005, VCGC))
           LISPsaida.Add(New TypedValue(5005, VEMAIL))
           LISPsaida.Add(New TypedValue(5017))

           Return LISPsaida

       End Function


       ' NOVA API COM METODO UTILIZANDO ""NSERIE0""

       <LispFunction("SELMENOVERINSE")> _
       Public Function SELMENOVERINSE(ByVal rbfArgs As ResultBuffer) As ResultBuffer

           ' LE ARGUMENTOS

           Dim aryArgs As Array = rbfArgs.AsArray()
           ' Looks up a serial's registration on the licence server and returns its fields as one
           ' list; the empty-object and empty-body cases also call SUBCONREGISTROVA.
           Dim tvArg As TypedValue = aryArgs.GetValue(0) ' 1o ARGUMENTO
           XNSERIE = tvArg.Value

           ' Every returned field is reset first because the V* variables are shared; without this
           ' a failed lookup would hand back the previous serial's data.
           RETCOD = 0

           VNSERIE0 = ""   ' NSERIE0 
           VTIPO = ""      ' TIPO (C OU A)
           VVERSAO = ""    ' VERSÃO
           VCLIENTE = ""   ' CLIENTE
           VUF = ""        ' UF
           VCGC = ""       ' CNPJ
           VEMAIL = ""     ' EMAIL
           VSERIAL = ""    ' NSERÇAO COM HIFEN
           VVERANT = ""    ' ANT - VERSÃO ANTERIOR
           VNDATA = ""     ' DATA DA NOVA CHAVE
           VNN = ""        ' DATA RENOVAÇÃO
           VPP = ""        ' PROMOCIONAL


           Try

               ' The serial is appended as a path segment without encoding, so it must consist of
               ' URL-safe characters.
               Dim JSURL As String = "https://licencas.example/apiconregistro/" + XNSERIE

               Dim request As HttpWebRequest = TryCast(HttpWebRequest.Create(JSURL), HttpWebRequest)
               ' Timeout is in milliseconds and covers GetResponse: after 10 seconds the attempt
               ' fails into the Catch with code 0.
               request.Timeout = 10000

               ' GetResponse throws on HTTP error statuses as well as network failures, so only a
               ' successful response reaches the parsing.
               Dim response As HttpWebResponse = TryCast(request.GetResponse(), HttpWebResponse)
               Dim stream As Stream = response.GetResponseStream()
               Dim streamReader As New StreamReader(stream)
               Dim responseString As String = streamReader.ReadToEnd()

               JSON = responseString
               streamReader.Close()
               response.Close()

               ' An empty body gives code 3 and a JSON object with no properties gives code 2. A
               ' reply that is not a JSON object fails JObject.Parse and becomes 0.
               If Len(JSON) > 0 Then

                   ' LE DADOS DO REGISTRO

                   Dim LDADOS = JObject.Parse(JSON)
                   If LDADOS.COUNT > 0 Then

                       VNSERIE = LDADOS.Item("nserie").ToString
                       VTIPO = LDADOS.Item("tipo").ToString
                       ' NSERIE0 is the serial with the type letter appended. Example: nserie
                       ' "12345" and tipo "C" give "12345C"; this combined value is the first
                       ' string returned.
                       VNSERIE0 = VNSERIE + VTIPO    ' NSERIE0 COM LETRA NO FIM
                       VVERSAO = LDADOS.Item("versao").ToString
                       VCLIENTE = LDADOS.Item("cliente").ToString.Trim()
                       VCIDADE = LDADOS.Item("cidade").ToString

                       VUF = LDADOS.Item("uf").ToString
                       VCGC = SomenteNumeros(LDADOS.Item("cgc").ToString)
                       VEMAIL = LDADOS.Item("email").ToString
                       VSERIAL = LDADOS.Item("serial").ToString
                       VNSEANT = LDADOS.Item("nseant").ToString
                       VVERANT = LDADOS.Item("verant").ToString
                       VNDATA = LDADOS.Item("ndata").ToString
                       VNN = LDADOS.Item("nn").ToString
                       VPP = LDADOS.Item("pp").ToString

                       RETCOD = 1

                   Else

                       ' SERIE NAO CADASTRADA OU INVALIDA
                       RETCOD = 2
                       ' XXNSERIE is loaded with the queried serial right before SUBCONREGISTROVA
                       ' runs; RETCOD is already 2 at that point.
                       XXNSERIE = XNSERIE
                       SUBCONREGISTROVA()

                   End If

               Else

                   ' SERIE SEM LIGAÇÃO COM A INTERNET
                   RETCOD = 3
                   ' Same hand-off as the empty-object branch, with RETCOD at 3.
                   XXNSERIE = XNSERIE
                   SUBCONREGISTROVA()

               End If

           Catch
               ' TRATAMENTO DE UM ERRO
               RETCOD = 0
           End Try

           Dim LISPsaida As ResultBuffer

           LISPsaida = New ResultBuffer()

           ' Returned list: (code nserie0 tipo versao cliente uf cgc email serial verant nn pp).
           ' cidade, nseant and ndata are read into shared variables but are not part of the list.
           LISPsaida.Add(New TypedValue(5016))
           LISPsaida.Add(New TypedValue(5003, RETCOD))
           LISPsaida.Add(New TypedValue(5005, VNSERIE0))   ' ENVIA NSERIE0 COM LETRA NO FIM
           LISPsaida.Add(New TypedValue(5005, VTIPO))
           LISPsaida.Add(New TypedValue(5005, VVERSAO))
           LISPsaida.Add(New TypedValue(5005, VCLIENTE))   ' NOME
           LISPsaida.Add(New TypedValue(5005, VUF))
           LISPsaida.Add(New TypedValue(5005, VCGC))
           LISPsaida.Add(New TypedValue(5005, VEMAIL))     ' EMAIL
           LISPsaida.Add(New TypedValue(5005, VSERIAL))   ' NOVO NÚMERO DE SERIE COM HIFEN
           LISPsaida.Add(New TypedValue(5005, VVERANT))
           LISPsaida.Add(New TypedValue(5005, VNN))
           LISPsaida.Add(New TypedValue(5005, VPP))
           LISPsaida.Add(New TypedValue(5017))

           Return LISPsaida

       End Function


       '   SELMENOUSU

       <LispFunction("SELMENOUSU")> _
       Public Function SELMENOUSU(ByVal rbfArgs As ResultBuffer) As ResultBuffer

           ' LE ARGUMENTOS

           Dim aryArgs As Array = rbfArgs.AsArray()
           ' The three arguments overwrite the shared XNSERIE0, XUNAME and XCNAME, which other
           ' functions also use.
           Dim tvArg As TypedValue = aryArgs.GetValue(0) ' 1o ARGUMENTO
           XNSERIE0 = tvArg.Value

           tvArg = aryArgs.GetValue(1) ' 2o ARGUMENTO
           XUNAME = tvArg.Value

           tvArg = aryArgs.GetValue(2) ' 3o ARGUMENTO
           XCNAME = tvArg.Value

           Dim HOJE As DateTime = DateTime.Now
           Dim XNDATA = HOJE.ToString("yyMMdd")    ' DATA DE HOJE YYMMDD
           Dim XNHORA = HOJE.ToString("HHmmss")    ' HORA ATUAL


           RETCOD = 0
           ' Defaults returned when the call fails or the reply object is empty: code 0 and the
           ' message "NÃO OK".
           VMSG = "NÃO OK"

           Try

               ' Sent as a query string rather than as path segments, for example
               ' ?nserie0=12345C&uname=user1&cname=pc1. Values are not URL-encoded, so a space or
               ' "&" inside a name changes the query.
               LINHA = "?nserie0=" + XNSERIE0 + "&uname=" + XUNAME + "&cname=" + XCNAME

               ' The query string is appended directly to the endpoint name, with no slash in
               ' between.
               JSURL = "https://licencas.example/apivalnerousu" + LINHA

               Dim request As HttpWebRequest = TryCast(HttpWebRequest.Create(JSURL), HttpWebRequest)
               request.Timeout = 10000

               Dim response As HttpWebResponse = TryCast(request.GetResponse(), HttpWebResponse)
               Dim stream As Stream = response.GetResponseStream()
               Dim streamReader As New StreamReader(stream)
               Dim responseString As String = streamReader.ReadToEnd()

               JSON = responseString
               streamReader.Close()
               response.Close()

               If Len(JSON) > 0 Then

                   ' LE DADOS DO REGISTRO

                   Dim LDADOS = JObject.Parse(JSON)
                   If LDADOS.COUNT > 0 Then

                       ' Both code and message come from the server; this function assigns no 2 or
                       ' 3 of its own, and every local failure is reported as 0.
                       RETCOD = LDADOS.Item("cod").ToString
                       VMSG = LDADOS.Item("msg").ToString

                   Else

                       RETCOD = 0

                   End If

               Else

                   ' SERIE SEM LIGAÇÃO COM A INTERNET
                   RETCOD = 0


               End If

           Catch
               ' TRATAMENTO DE UM ERRO
               RETCOD = 0
           End Try


           Dim LISPsaida As ResultBuffer

           LISPsaida = New ResultBuffer()

           ' Returns (code msg).
           LISPsaida.Add(New TypedValue(5016))
           LISPsaida.Add(New TypedValue(5003, RETCOD))
           LISPsaida.Add(New TypedValue(5005, VMSG))
           LISPsaida.Add(New TypedValue(5017))

           Return LISPsaida

       End Function

       '   SELMENODTH

       <LispFunction("SELMENODTH")> _
       Public Function SELMENODTH(ByVal rbfArgs As ResultBuffer) As ResultBuffer

           ' LE ARGUMENTOS
           Dim aryArgs As Array = rbfArgs.AsArray()
           ' Sends serial, user and computer with the current date and time, and returns the
           ' server's record for that serial.
           Dim tvArg As TypedValue = aryArgs.GetValue(0) ' 1o ARGUMENTO
           XNSERIE0 = tvArg.Value

           tvArg = aryArgs.GetValue(1) ' 2o ARGUMENTO
           XUNAME = tvArg.Value

           tvArg = aryArgs.GetValue(2) ' 3o ARGUMENTO
           XCNAME = tvArg.Value

           Dim HOJE As DateTime = DateTime.Now
           Dim XNDATA = HOJE.ToString("yyMMdd")    ' DATA DE HOJE YYMMDD
           Dim XNHORA = HOJE.ToString("HHmmss")    ' HORA ATUAL


           RETCOD = 0
           ' Only the name fields are reset; VNSERIE0 keeps its earlier value unless the reply
           ' sets it.
           VUNAME = ""
           VCNAME = ""

           Try

               ' Five "&"-joined path fields: serial, user, computer, date as yyMMdd and time as
               ' HHmmss. Example: a time of 14:05:09 is sent as "140509".
               LINHA = XNSERIE0 + "&" + XUNAME + "&" + XCNAME + "&" + XNDATA + "&" + XNHORA

               JSURL = "https://licencas.example/apiupddth/" + LINHA

               Dim request As HttpWebRequest = TryCast(HttpWebRequest.Create(JSURL), HttpWebRequest)

               ' Specify a timeout of 10 seconds
               request.Timeout = 10000

               Dim response As HttpWebResponse = TryCast(request.GetResponse(), HttpWebResponse)
               Dim stream As Stream = response.GetResponseStream()
               Dim streamReader As New StreamReader(stream)
               Dim responseString As String = streamReader.ReadToEnd()

               JSON = responseString
               streamReader.Close()
               response.Close()

               If Len(JSON) > 0 Then

                   ' LE DADOS DO REGISTRO
                   Dim LDADOS = JObject.Parse(JSON)
                   If LDADOS.COUNT > 0 Then
                       ' With code 1 the list carries the server's copy of the three fields, not
                       ' the arguments.
                       VNSERIE0 = LDADOS.Item("nserie0").ToString
                       VUNAME = LDADOS.Item("uname").ToString
                       VCNAME = LDADOS.Item("cname").ToString
                       RETCOD = 1 ' SERIE LOCALIZADA - ATUALIZADO OK
                   Else
                       RETCOD = 2 ' SERIE NÃO LOCALIZADA
                   End If
               Else
                   RETCOD = 3 ' ERRO DE CONEXÃO COM O SERVIDOR
               End If

           Catch
               ' SEM CONECÇÃO COM A INTERNET OU ERRO NA PAGINA DA API
               RETCOD = 0
           End Try

           Dim LISPsaida As ResultBuffer

           LISPsaida = New ResultBuffer()

           ' Returns (code nserie0 uname cname).
           LISPsaida.Add(New TypedValue(5016))
           LISPsaida.Add(New TypedValue(5003, RETCOD))
           LISPsaida.Add(New TypedValue(5005, VNSERIE0))
           LISPsaida.Add(New TypedValue(5005, VUNAME))
           LISPsaida.Add(New TypedValue(5005, VCNAME))
           LISPsaida.Add(New TypedValue(5017))

           Return LISPsaida

       End Function

       ' VERSÃO INS

       <LispFunction("SELMENOINS")> _
       Public Function SELMENOINS(ByVal rbfArgs As ResultBuffer) As ResultBuffer

           ' LE ARGUMENTOS
           Dim aryArgs As Array = rbfArgs.AsArray()
           ' Registers an installation with a JSON PUT and returns (code NSERIE0 uname cname
           ' chave nvyy cadv). The first three items echo the caller's arguments and the last
           ' three come from the reply. Codes are as in SELMENODTH.
           Dim tvArg As TypedValue = aryArgs.GetValue(0) ' 1o ARGUMENTO
           ' Six arguments are required; a shorter call throws at GetValue before any request is
           ' made.
           XNSERIE0 = tvArg.Value

           tvArg = aryArgs.GetValue(1) ' 2o ARGUMENTO
           XUNAME = tvArg.Value

           tvArg = aryArgs.GetValue(2) ' 3o ARGUMENTO
           XCNAME = tvArg.Value

           tvArg = aryArgs.GetValue(3) ' 4o ARGUMENTO
           ' Argument 3 is sent to the server under the key "chave", and arguments 4 and 5 as nvyy
           ' and cadv.
           XTIPO = tvArg.Value

           tvArg = aryArgs.GetValue(4) ' 5o ARGUMENTO
           XNVYY = tvArg.Value

           tvArg = aryArgs.GetValue(5) ' 6o ARGUMENTO
           XCADV = tvArg.Value

           Dim HOJE As DateTime = DateTime.Now
           Dim XNDATA = HOJE.ToString("yyMMdd")    ' DATA DE HOJE YYMMDD
           Dim XNHORA = HOJE.ToString("HHmmss")    ' HORA ATUAL


           ' Only the name and type fields are reset. VNVYY and VCADV keep their earlier values
           ' unless the reply sets them, and both are returned.
           RETCOD = 0
           VUNAME = ""
           VCNAME = ""
           VTIPO = ""

           Try

               ' JSON COM OS DADOS A ENVIAR PARA A API (SOLICITAÇÃO DE INSTALAÇÃO)

               Dim DADOS As String = New JObject( _
                   New JProperty("nserie0", XNSERIE0), _
                   New JProperty("uname", XUNAME), _
                   New JProperty("cname", XCNAME), _
                   New JProperty("ndata", XNDATA), _
                   New JProperty("nhora", XNHORA), _
                   New JProperty("chave", XTIPO), _
                   New JProperty("nvyy", XNVYY), _
                   New JProperty("cadv", XCADV)).ToString(Formatting.None)

               ' The body is the compact JSON object encoded as UTF-8. ContentLength must equal
               ' this byte count, not the character count; the two differ when a name has accented
               ' letters, for example "São" is 3 characters but 4 bytes.
               Dim buffer As Byte() = Encoding.UTF8.GetBytes(DADOS)
               'TRATAMENTO COM PROTOCOLO HTTP PUT
               Dim request As HttpWebRequest = DirectCast(WebRequest.Create("https://licencas.example/apiupdins"), HttpWebRequest)

               ' Specify a timeout of 10 seconds
               request.Timeout = 10000

               ' Length, content type and method are set before GetRequestStream, because the
               ' headers can't change once the body stream is open.
               request.ContentLength = buffer.Length
               request.ContentType = "application/json"
               request.Method = "PUT"

               ' Exactly ContentLength bytes are written, which completes the body so GetResponse
               ' can send it.
               Dim postData As Stream = request.GetRequestStream()
               postData.Write(buffer, 0, buffer.Length)

               ' GetResponse sends the request and waits up to the timeout; postData is closed
               ' only after the reply has been read.
               Dim responseStream As Stream = request.GetResponse().GetResponseStream()
               Dim reader As System.IO.StreamReader = New System.IO.StreamReader(responseStream)
               Dim responseString As String = reader.ReadToEnd()

               postData.Close()
               reader.Close()

               ' Parsing then follows the same code scheme as SELMENODTH.
               JSON = responseString

               If Len(JSON) > 0 Then
                   ' LE DADOS DO REGISTRO
                   Dim LDADOS = JObject.Parse(JSON)
                   If LDADOS.COUNT > 0 Then
                       VNSERIE0 = LDADOS.Item("nserie0").ToString
                       VUNAME = LDADOS.Item("uname").ToString
                       VCNAME = LDADOS.Item("cname").ToString
                       VTIPO = LDADOS.Item("chave").ToString
                       VNVYY = LDADOS.Item("nvyy").ToString
                       VCADV = LDADOS.Item("cadv").ToString

                       RETCOD = 1 ' SERIE LOCALIZADA - ATUALIZADO OK
                   Else
                       RETCOD = 2 ' SERIE NÃO LOCALIZADA
                   End If
               Else
                   RETCOD = 3 ' ERRO DE CONEXÃO COM O SERVIDOR
               End If

           Catch
               ' SEM CONECÇÃO COM A INTERNET OU ERRO NA PAGINA DA API
               RETCOD = 0
           End Try

           Dim LISPsaida As ResultBuffer

           LISPsaida = New ResultBuffer()

           LISPsaida.Add(New TypedValue(5016))
           LISPsaida.Add(New TypedValue(5003, RETCOD))
           ' The first three strings echo the arguments; VNSERIE0, VUNAME and VCNAME from the
           ' reply are stored in shared variables but not returned.
           LISPsaida.Add(New TypedValue(5005, XNSERIE0))
           LISPsaida.Add(New TypedValue(5005, XUNAME))
           LISPsaida.Add(New TypedValue(5005, XCNAME))
           LISPsaida.Add(New TypedValue(5005, VTIPO))
           LISPsaida.Add(New TypedValue(5005, VNVYY))
           LISPsaida.Add(New TypedValue(5005, VCADV))
           LISPsaida.Add(New TypedValue(5017))

           Return LISPsaida

       End Function

       '   SELMENOTOTINS - NUMERO DE COMANDOS

       <LispFunction("SELMENOTOTINS")> _
       Public Function SELMENOTOTINS(ByVal rbfArgs As ResultBuffer) As ResultBuffer

           ' LE ARGUMENTOS
           Dim aryArgs As Array = rbfArgs.AsArray()
           Dim tvArg As TypedValue = aryArgs.GetValue(0) ' 1o ARGUMENTO
           ' Declared locally, so the shared XNSERIE is not changed by this function.
           Dim XNSERIE As String = tvArg.Value

           Dim XRET As String

           ' Stays 0 when the request or the conversion below fails.
           RETCOD = 0
           Try

               ' The serial is a path segment, and the reply body is expected to be a bare number.
               JSURL = "https://licencas.example/apitotins/" + XNSERIE

               Dim request As HttpWebRequest = TryCast(HttpWebRequest.Create(JSURL), HttpWebRequest)

               ' Specify a timeout of 10 seconds
               request.Timeout = 10000

               Dim response As HttpWebResponse = TryCast(request.GetResponse(), HttpWebResponse)
               Dim stream As Stream = response.GetResponseStream()
               Dim streamReader As New StreamReader(stream)
               XRET = streamReader.ReadToEnd()

               streamReader.Close()
               response.Close()

               ' The body text is assigned to RETCOD and returned as the 5003 short; if this
               ' assignment throws, the Catch leaves RETCOD at 0.
               RETCOD = XRET

           Catch
               ' SEM CONECÇÃO COM A INTERNET

           End Try


           Dim LISPsaida As ResultBuffer

           LISPsaida = New ResultBuffer()

           ' Returns a one-element list, (count).
           LISPsaida.Add(New TypedValue(5016))
           LISPsaida.Add(New TypedValue(5003, RETCOD))
           LISPsaida.Add(New TypedValue(5017))

           Return LISPsaida

       End Function

       ' VALNEROINS000 - SOLICITAÇÃO DE INSTALAÇÃO 000

       <LispFunction("SELMENOINS000")> _
       Public Function SELMENOINS000(ByVal rbfArgs As ResultBuffer) As ResultBuffer

           ' LE ARGUMENTOS
           Dim aryArgs As Array = rbfArgs.AsArray()
           ' Same PUT pattern as SELMENOINS against the 000 endpoint, keyed by nvxx. Returns
           ' (code nvxx uname cname ndata udata totd nvyy cadv). nvxx, uname, cname, nvyy and
           ' cadv echo the arguments; ndata, udata and totd come from the reply.
           Dim tvArg As TypedValue = aryArgs.GetValue(0) ' 1o ARGUMENTO
           ' Argument 0 is stored in XVXX and sent as nvxx.
           XVXX = tvArg.Value

           tvArg = aryArgs.GetValue(1) ' 2o ARGUMENTO
           XUNAME = tvArg.Value

           tvArg = aryArgs.GetValue(2) ' 3o ARGUMENTO
           XCNAME = tvArg.Value

           tvArg = aryArgs.GetValue(3) ' 4o ARGUMENTO
           XNVYY = tvArg.Value

           tvArg = aryArgs.GetValue(4) ' 5o ARGUMENTO
           XCADV = tvArg.Value

           Dim HOJE As DateTime = DateTime.Now
           Dim XNDATA = HOJE.ToString("yyMMdd")    ' DATA DE HOJE YYMMDD
           Dim XNHORA = HOJE.ToString("HHmmss")    ' HORA ATUAL


           ' Only these four reply fields are reset; VTOTD is not, so it keeps an earlier value
           ' when the reply does not set it.
           RETCOD = 0
           VUNAME = ""
           VCNAME = ""
           VNDATA = ""
           VUDATA = ""

           Try

               ' JSON COM OS DADOS A ENVIAR PARA A API (SOLICITAÇÃO DE INSTALAÇÃO)

               Dim DADOS As String = New JObject( _
                   New JProperty("nvxx", XVXX), _
                   New JProperty("uname", XUNAME), _
                   New JProperty("cname", XCNAME), _
                   New JProperty("ndata", XNDATA), _
                   New JProperty("nhora", XNHORA), _
                   New JProperty("nvyy", XNVYY), _
                   New JProperty("cadv", XCADV)).ToString(Formatting.None)

               Dim buffer As Byte() = Encoding.UTF8.GetBytes(DADOS)
               'TRATAMENTO COM PROTOCOLO HTTP PUT
               Dim request As HttpWebRequest = DirectCast(WebRequest.Create("https://licencas.example/apiupdins000"), HttpWebRequest)
               request.ContentLength = buffer.Length
               request.ContentType = "application/json"
               request.Method = "PUT"

               Dim postData As Stream = request.GetRequestStream()
               postData.Write(buffer, 0, buffer.Length)

               Dim responseStream As Stream = request.GetResponse().GetResponseStream()
               Dim reader As System.IO.StreamReader = New System.IO.StreamReader(responseStream)
               Dim responseString As String = reader.ReadToEnd()

               postData.Close()
               reader.Close()

               JSON = responseString

               ' Same code scheme as SELMENOINS: 1 for a filled object, 2 for an empty one, 3 for
               ' an empty body, 0 for any exception.
               If Len(JSON) > 0 Then

                   ' LE DADOS DO REGISTRO
                   Dim LDADOS = JObject.Parse(JSON)
                   If LDADOS.COUNT > 0 Then
                       ' VVXX, VNVYY and VCADV from the reply are kept only in shared variables;
                       ' the list returns the argument values for those fields.
                       VVXX = LDADOS.Item("nvxx").ToString
                       VUNAME = LDADOS.Item("uname").ToString
                       VCNAME = LDADOS.Item("cname").ToString
                       VNDATA = LDADOS.Item("ndata").ToString
                       VUDATA = LDADOS.Item("udata").ToString
                       VTOTD = LDADOS.Item("totd").ToString
                       VNVYY = LDADOS.Item("nvyy").ToString
                       VCADV = LDADOS.Item("cadv").ToString

                       RETCOD = 1 ' SERIE LOCALIZADA - ATUALIZADO OK
                   Else
                       RETCOD = 2 ' SERIE NÃO LOCALIZADA
                   End If
               Else
                   RETCOD = 3 ' ERRO DE CONEXÃO COM O SERVIDOR
               End If

           Catch
               ' SEM CONECÇÃO COM A INTERNET OU ERRO NA PAGINA DA API
               RETCOD = 0
           End Try

           Dim LISPsaida As ResultBuffer

           LISPsaida = New ResultBuffer()

           ' Built on every path, so the echoed arguments come back even when the code is 0.
           LISPsaida.Add(New TypedValue(5016))
           LISPsaida.Add(New TypedValue(5003, RETCOD))
           LISPsaida.Add(New TypedValue(5005, XVXX))
           LISPsaida.Add(New TypedValue(5005, XUNAME))
           LISPsaida.Add(New TypedValue(5005, XCNAME))
           LISPsaida.Add(New TypedValue(5005, VNDATA))
           LISPsaida.Add(New TypedValue(5005, VUDATA))
           LISPsaida.Add(New TypedValue(5005, VTOTD))
           LISPsaida.Add(New TypedValue(5005, XNVYY))
           LISPsaida.Add(New TypedValue(5005, XCADV))
           LISPsaida.Add(New TypedValue(5017))

           Return LISPsaida

       End Function

       ' TIPO DA VERSÃO

       <LispFunction("SELMENOTXT")> _
       Public Function SELMENOTXT(ByVal rbfArgs As ResultBuffer) As ResultBuffer

           ' LE ARGUMENTOS
           Dim aryArgs As Array = rbfArgs.AsArray()
           ' Returns (code ncmd ntot) for a user and computer name. Codes are as in SELMENODTH.
           Dim tvArg As TypedValue = aryArgs.GetValue(0) ' 1o ARGUMENTO

           ' Declared locally, so these shadow the shared XUNAME and XCNAME, which this function
           ' leaves untouched.
           Dim XUNAME As String = tvArg.Value
           tvArg = aryArgs.GetValue(1) ' 2o ARGUMENTO
           Dim XCNAME As String = tvArg.Value

           Dim HOJE As DateTime = DateTime.Now
           Dim XNDATA As String = HOJE.ToString("yyMMdd")    ' DATA DE HOJE YYMMDD
           Dim XNHORA As String = HOJE.ToString("HHmmss")    ' HORA ATUAL
           Dim LMSGTXT, LMSGEXT As String
           LMSGTXT = ""
           LMSGEXT = ""

           RETCOD = 0

           Try

               ' XNDATA.Substring(0, 2) is the two-digit year taken from yyMMdd, so only the year
               ' is sent with the user and computer.
               LINHA = XUNAME + "&" + XCNAME + "&" + XNDATA.Substring(0, 2)

               JSURL = "https://licencas.example/apiupdtxt/" + LINHA

               Dim request As HttpWebRequest = TryCast(HttpWebRequest.Create(JSURL), HttpWebRequest)

               ' Specify a timeout of 10 seconds
               request.Timeout = 10000

               Dim response As HttpWebResponse = TryCast(request.GetResponse(), HttpWebResponse)
               Dim stream As Stream = response.GetResponseStream()
               Dim streamReader As New StreamReader(stream)
               Dim responseString As String = streamReader.ReadToEnd()

               JSON = responseString
               streamReader.Close()
               response.Close()

               If Len(JSON) > 0 Then

                   ' LE DADOS DO REGISTRO
                   Dim LDADOS = JObject.Parse(JSON)
                   If LDADOS.COUNT > 0 Then

                       ' ncmd and ntot are returned as text exactly as the server sent them.
                       LMSGTXT = LDADOS.Item("ncmd").ToString
                       LMSGEXT = LDADOS.Item("ntot").ToString

                       RETCOD = 1 ' SERIE LOCALIZADA - ATUALIZADO OK
                   Else
                       RETCOD = 2 ' SERIE NÃO LOCALIZADA
                   End If
               Else
                   RETCOD = 3 ' ERRO DE CONEXÃO COM O SERVIDOR
               End If

           Catch
               ' SEM CONECÇÃO COM A INTERNET OU ERRO NA PAGINA DA API
               RETCOD = 0
           End Try


           Dim LISPsaida As ResultBuffer

           LISPsaida = New ResultBuffer()

           ' Returns (code ncmd ntot); both strings stay empty unless the code is 1.
           LISPsaida.Add(New TypedValue(5016))
           LISPsaida.Add(New TypedValue(5003, RETCOD))
           LISPsaida.Add(New TypedValue(5005, LMSGTXT))
           LISPsaida.Add(New TypedValue(5005, LMSGEXT))
           LISPsaida.Add(New TypedValue(5017))

           Return LISPsaida

       End Function


       ''' <summary>
       ''' Asks the server about a version key and returns what it records for it, together with the
       ''' key that was sent.
       ''' </summary>
       <LispFunction("SELMENOATU")> _
       Public Function SELMENOATU(ByVal rbfArgs As ResultBuffer) As ResultBuffer

           ' LE ARGUMENTOS
           Dim aryArgs As Array = rbfArgs.AsArray()
           Dim tvArg As TypedValue = aryArgs.GetValue(0) ' 1o ARGUMENTO
           ' Declared locally, so the shared XVXX is not changed by this function.
           Dim XVXX As String = tvArg.Value

           ' DADOS A RECEBER
           RETCOD = 0
           ' These locals are the defaults returned when the lookup fails.
           Dim XNVXXYY As String = ""
           Dim XNDATA As String = ""
           Dim XVXXZZ As String = ""

           Try

               ' The key is appended as a path segment without encoding.
               JSURL = "https://licencas.example/apiconatu/" + XVXX

               Dim request As HttpWebRequest = TryCast(HttpWebRequest.Create(JSURL), HttpWebRequest)
               request.Timeout = 10000

               Dim response As HttpWebResponse = TryCast(request.GetResponse(), HttpWebResponse)
               Dim stream As Stream = response.GetResponseStream()
               Dim streamReader As New StreamReader(stream)
               Dim responseString As String = streamReader.ReadToEnd()

               JSON = responseString
               streamReader.Close()
               response.Close()

               If Len(JSON) > 0 Then

                   ' LE DADOS DO REGISTRO

                   Dim LDADOS = JObject.Parse(JSON)
                   If LDADOS.COUNT > 0 Then
                       ' vxx from the reply is kept apart from the argument, so the list carries
                       ' both: (code vxx-sent nvxxyy ndata vxx-received).
                       XNVXXYY = LDADOS.Item("nvxxyy").ToString
                       XNDATA = LDADOS.Item("ndata").ToString
                       XVXXZZ = LDADOS.Item("vxx").ToString

                       RETCOD = 1
                   Else

                       ' SERIE NAO CADASTRADA OU INVALIDA
                       RETCOD = 2

                   End If

               Else

                   ' SERIE SEM LIGAÇÃO COM A INTERNET
                   RETCOD = 3

               End If

           Catch
               ' TRATAMENTO DE UM ERRO
               RETCOD = 0
           End Try

           Dim LISPsaida As ResultBuffer

           LISPsaida = New ResultBuffer()

           ' Code meanings are as in SELMENOVERINSE: 1 found, 2 empty object, 3 empty body, 0
           ' error.
           LISPsaida.Add(New TypedValue(5016))
           LISPsaida.Add(New TypedValue(5003, RETCOD))
           LISPsaida.Add(New TypedValue(5005, XVXX))
           LISPsaida.Add(New TypedValue(5005, XNVXXYY))
           LISPsaida.Add(New TypedValue(5005, XNDATA))
           LISPsaida.Add(New TypedValue(5005, XVXXZZ))
           LISPsaida.Add(New TypedValue(5017))

           Return LISPsaida

       End Function


       '   SELMENONREG
       ' REGISTRA O TIPO VÁLIDO PARA A CHAVE BAIXADA

       <LispFunction("SELMENONREG")> _
       Public Function SELMENONREG(ByVal rbfArgs As ResultBuffer) As ResultBuffer

           ' LE ARGUMENTOS
           Dim aryArgs As Array = rbfArgs.AsArray()
           Dim tvArg As TypedValue = aryArgs.GetValue(0) ' 1o ARGUMENTO
           ' The four arguments overwrite shared X* variables that other functions also read.
           XNSERIE0 = tvArg.Value

           tvArg = aryArgs.GetValue(1) ' 2o ARGUMENTO
           XUNAME = tvArg.Value

           tvArg = aryArgs.GetValue(2) ' 3o ARGUMENTO
           XCNAME = tvArg.Value

           tvArg = aryArgs.GetValue(3) ' 4o ARGUMENTO
           ' Argument 3 is sent to the server as ntipo.
           XNTIPO = tvArg.Value

           Dim HOJE As DateTime = DateTime.Now
           Dim XNDATA = HOJE.ToString("yyMMdd")    ' DATA DE HOJE YYMMDD
           Dim XNHORA = HOJE.ToString("HHmmss")    ' HORA ATUAL

           ' RETCOD is set here but never changed again; the function returns "OK" as a single
           ' string whatever the server answers and whether or not it is reached.
           RETCOD = 0

           Try

               ' JSON COM OS DADOS A ENVIAR PARA A API (SOLICITAÇÃO DE DOWNLAOD)

               Dim DADOS As String = New JObject( _
                 New JProperty("nserie0", XNSERIE0), _
                 New JProperty("uname", XUNAME), _
                 New JProperty("cname", XCNAME), _
                 New JProperty("ndata", XNDATA), _
                 New JProperty("nhora", XNHORA), _
                 New JProperty("ntipo", XNTIPO)).ToString(Formatting.None)

               ' The same PUT sequence as SELMENOINS: the UTF-8 byte count goes into ContentLength
               ' before the body stream is opened.
               Dim buffer As Byte() = Encoding.UTF8.GetBytes(DADOS)
               'TRATAMENTO COM PROTOCOLO HTTP PUT
               Dim request As HttpWebRequest = DirectCast(WebRequest.Create("https://licencas.example/apiupdnreg"), HttpWebRequest)

               ' Specify a timeout of 10 seconds
               request.Timeout = 10000

               request.ContentLength = buffer.Length
               request.ContentType = "application/json"
               request.Method = "PUT"

               Dim postData As Stream = request.GetRequestStream()
               postData.Write(buffer, 0, buffer.Length)

               Dim responseStream As Stream = request.GetResponse().GetResponseStream()
               Dim reader As System.IO.StreamReader = New System.IO.StreamReader(responseStream)
               Dim responseString As String = reader.ReadToEnd()

               ' The reply is read but not used, and every exception, including a refused
               ' connection, is swallowed by the empty Catch below.
               postData.Close()
               reader.Close()

           Catch

           End Try

           Dim LISPsaida As ResultBuffer

           LISPsaida = New ResultBuffer()

           ' A single string, not a list.
           LISPsaida.Add(New TypedValue(5005, "OK"))

           Return LISPsaida

       End Function

       '    VALNEROFTPGERINS
       <LispFunction("SELMENOGERINS")> _
       Public Function VALNEROFTPGERINS(ByVal rbfArgs As ResultBuffer) As ResultBuffer

           Dim aryArgs As Array = rbfArgs.AsArray()
           Dim tvArg As TypedValue = aryArgs.GetValue(0) ' 1o ARGUMENTO
           ' Both arguments are stored in shared variables before FormGERINS is created, so they
           ' are in place when it opens.
           XNSERIE0 = tvArg.Value

           tvArg = aryArgs.GetValue(1) ' 2O ARGUMENTO
           ' With fewer than two arguments GetValue throws before the form is shown.
           XIDI = tvArg.Value

           Dim MyDialog2 As New FormGERINS
           Application.ShowModalDialog(MyDialog2)
           MyDialog2.Close()

           Dim LISPsaida As ResultBuffer

           LISPsaida = New ResultBuffer()

           ' Fixed reply returned after the modal form has closed.
           LISPsaida.Add(New TypedValue(5005, "OKX"))

           Return LISPsaida

       End Function

       ''' <summary>
       ''' Lists every installation the server records for a serial with its type letter, as one
       ''' sub-list per installation.
       ''' </summary>
       <LispFunction("SELMENOLISINS")> _
       Public Function SELMENOLISINS(ByVal rbfArgs As ResultBuffer) As ResultBuffer

           ' LE ARGUMENTOS
           Dim aryArgs As Array = rbfArgs.AsArray()
           ' The argument is the combined serial with its type letter, for example "12345C".
           Dim tvArg As TypedValue = aryArgs.GetValue(0) ' NSERIE0 COM LETRA
           XNSERIE0 = tvArg.Value

           Dim HOJE As DateTime = DateTime.Now
           Dim XNDATA = HOJE.ToString("yyMMdd")    ' DATA DE HOJE YYMMDD
           Dim XNHORA = HOJE.ToString("HHmmss")    ' HORA ATUAL

           RETCOD = 0

           Dim LISPsaida As ResultBuffer

           ' The buffer is created before the Try so that every branch, including the Catch, can
           ' add its code to it.
           LISPsaida = New ResultBuffer()

           Try

               JSURL = "https://licencas.example/apilisins/" + XNSERIE0

               Dim request As HttpWebRequest = TryCast(HttpWebRequest.Create(JSURL), HttpWebRequest)
               request.Timeout = 10000

               Dim response As HttpWebResponse = TryCast(request.GetResponse(), HttpWebResponse)
               Dim stream As Stream = response.GetResponseStream()
               Dim streamReader As New StreamReader(stream)
               Dim responseString As String = streamReader.ReadToEnd()

               streamReader.Close()
               response.Close()

               ' DeserializeObject on a JSON array yields a JArray, whose Count and enumeration
               ' are reached here through late binding; the reply is expected to be an array of
               ' objects.
               Dim LDADOS = JsonConvert.DeserializeObject(responseString)        ' COUNT( [{NOMES}])
               If LDADOS.COUNT > 0 Then

                   RETCOD = 1        ' ENCONTROU CADASTROS
                   ' Result shape: the code first, then one sub-list per record. Example: (1
                   ' ("12345C" "user1" "pc1") ("12345C" "user2" "pc2")); an empty array gives (2)
                   ' and an error gives (0).
                   LISPsaida.Add(New TypedValue(5003, RETCOD))

                   For Each COLECAO As JObject In LDADOS
                       LISPsaida.Add(New TypedValue(5016))
                       LISPsaida.Add(New TypedValue(5005, COLECAO.Item("nserie0")))
                       LISPsaida.Add(New TypedValue(5005, COLECAO.Item("uname")))
                       LISPsaida.Add(New TypedValue(5005, COLECAO.Item("cname")))
                       LISPsaida.Add(New TypedValue(5017))
                   Next

               Else

                   ' SERIE NAO CADASTRADA OU INVALIDA
                   RETCOD = 2        ' NAO ENCONTROU
                   LISPsaida.Add(New TypedValue(5003, RETCOD))

               End If

           Catch
               ' TRATAMENTO DE UM ERRO
               RETCOD = 0
               LISPsaida.Add(New TypedValue(5003, RETCOD))

           End Try

           Return LISPsaida

       End Function

       ' ELIMINAR REGISTRO EM 'temporary_regs' 
       <LispFunction("SELMENODELINS")> _
       Public Function SELMENODELINS(ByVal rbfArgs As ResultBuffer) As ResultBuffer

           ' LE ARGUMENTOS
           Dim aryArgs As Array = rbfArgs.AsArray()
           Dim tvArg As TypedValue = aryArgs.GetValue(0) ' NSERIE0 COM LETRA
           ' The three arguments overwrite the shared XNSERIE0, XUNAME and XCNAME.
           XNSERIE0 = tvArg.Value

           tvArg = aryArgs.GetValue(1) ' UNAME
           XUNAME = tvArg.Value

           tvArg = aryArgs.GetValue(2) ' CNAME
           XCNAME = tvArg.Value

           ' DADOS A RECEBER
           RETCOD = 0

           ' These MsgBox calls show the serial before the request and the raw reply after it;
           ' each one blocks until dismissed.
           MsgBox(XNSERIE0)

           ' Declared locally, so it shadows the shared JSON and leaves it unchanged.
           Dim JSON As String = New JObject( _
               New JProperty("nserie0", XNSERIE0), _
               New JProperty("uname", XUNAME), _
               New JProperty("cname", XCNAME)).ToString(Formatting.None)


           ' The UTF-8 byte count below becomes ContentLength, as in the other PUT functions.
           Dim buffer As Byte() = Encoding.UTF8.GetBytes(JSON)

           Dim JSURL As String = "https://licencas.example/apidelins"

           ' TRATAMENTO COM PROTOCOLO HTTP PUT
           Dim request As HttpWebRequest = DirectCast(WebRequest.Create(JSURL), HttpWebRequest)

           ' There is no Try here, so a timeout, network error or HTTP error status propagates out
           ' of the LISP function to the host.
           request.Timeout = 10000
           request.ContentLength = buffer.Length
           request.ContentType = "application/json"
           request.Method = "PUT"

           Dim postData As Stream = request.GetRequestStream()
           postData.Write(buffer, 0, buffer.Length)

           Dim responseStream As Stream = request.GetResponse().GetResponseStream()
           Dim reader As System.IO.StreamReader = New System.IO.StreamReader(responseStream)
           ' The reply is expected to be a bare number, which is used both for the message check
           ' and as the returned code.
           Dim responseString As String = reader.ReadToEnd()

           postData.Close()
           reader.Close()

           MsgBox(responseString)

           ' VB compares the reply text with 1 numerically, so a reply of "1" shows the deleted
           ' message; a non-numeric reply makes this comparison throw.
           If responseString = 1 Then
               MsgBox(XNSERIE0 + " * ENCONTRADO E DELETADO.")
           End If

           Dim LISPsaida As ResultBuffer

           LISPsaida = New ResultBuffer()

           LISPsaida.Add(New TypedValue(5016))
           ' Returns (reply-code nserie0 uname cname). The last three are shared V* values that
           ' this function does not set, so they hold whatever an earlier call left.
           LISPsaida.Add(New TypedValue(5003, responseString))
           LISPsaida.Add(New TypedValue(5005, VNSERIE0))
           LISPsaida.Add(New TypedValue(5005, VUNAME))
           LISPsaida.Add(New TypedValue(5005, VCNAME))
           LISPsaida.Add(New TypedValue(5017))

           Return LISPsaida

       End Function

       '   FIM INS


       ' TESTE API

       <CommandMethod("TESTEAPI")> _
       Public Sub NewCmdATESTEAPI()

           ' Fetches the server root with a five-second timeout and shows the body.
           Dim JSURL As String = "https://licencas.example"
           Dim request As HttpWebRequest = DirectCast(HttpWebRequest.Create(JSURL), HttpWebRequest)
           request.Timeout = 5000

           ' With no Try and DirectCast here, an unreachable server or an error status raises the
           ' exception into the host command.
           Dim response As HttpWebResponse = DirectCast(request.GetResponse(), HttpWebResponse)
           Dim stream As Stream = response.GetResponseStream()
           Dim streamReader As New StreamReader(stream)
           Dim responseString As String = streamReader.ReadToEnd()

           ' The body is shown before the stream is closed, since reading it to the end does not
           ' depend on closing.
           MsgBox(responseString)

           streamReader.Close()
           response.Close()

       End Sub

       '  FIREWALLAPI

       <CommandMethod("FIREWALLAPI")> _
       Public Sub NewfirewallAPI()

           ' Same precondition as SELMENOSOLICITA: the key must exist, or GetValue fails on
           ' Nothing. The four values are loaded before FormFireWall is shown.
           Dim aKey As Microsoft.Win32.RegistryKey
           aKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\VALNERO")

           XIDVE = aKey.GetValue("IDVE")
           XUNAME = aKey.GetValue("UNAME")
           XCNAME = aKey.GetValue("CNAME")
           XNSERIE = aKey.GetValue("NSERIE")
           aKey.Close()

           ' The form is created only after the registry values are in place, and the command
           ' blocks until it is closed.
           Dim MyDialog2 As New FormFireWall

           Application.ShowModalDialog(MyDialog2)
           MyDialog2.Close()
       End Sub

       ' EXECUTAR SELMENOEXEINS000
       <LispFunction("VALNEROEXEINS000")> _
       Public Function VALNEROEXEINS000(ByVal rbfArgs As ResultBuffer) As ResultBuffer

           ' CONSULTA

           Dim aryArgs As Array = rbfArgs.AsArray()

           Dim tvArg As TypedValue = aryArgs.GetValue(0)       ' 1o ARGUMENTO
           ' CStr turns each argument into text before it is written, so the stored values are
           ' REG_SZ strings whatever LISP type was passed.
           Dim IDVE = CStr(tvArg.Value)
           tvArg = aryArgs.GetValue(1)                         ' 2o ARGUMENTO
           Dim XNAME = CStr(tvArg.Value)
           tvArg = aryArgs.GetValue(2)         ' 3o ARGUMENTO
           Dim XCOMP = CStr(tvArg.Value)

           Dim REGISTRO As Microsoft.Win32.RegistryKey
           ' CreateSubKey opens the helper's exchange key, creating it if absent, with read-write
           ' access, so the same handle writes the inputs now and reads the helper's outputs after
           ' it exits.
           REGISTRO = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\\Valnero\\APIEXEINS000", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)

           ' Inputs are written under plain names, and the helper's answers are read back under
           ' X-prefixed names.
           REGISTRO.SetValue("IDVE", IDVE)
           REGISTRO.SetValue("UNAME", XNAME)
           REGISTRO.SetValue("CNAME", XCOMP)

           ' The helper runs elevated and must finish before the reads below; the sequence write,
           ' run, wait, read is what lets the registry serve as the channel between the two
           ' programs.
           Dim executar As ProcessStartInfo = New ProcessStartInfo("APIEXEINS000.EXE")
           executar.Verb = "runas"
           executar.CreateNoWindow = True
           executar.WindowStyle = ProcessWindowStyle.Hidden
           Process.Start(executar).WaitForExit()

           ' LE RESPOSTA DO REGISTRO 
           Dim RETOR = REGISTRO.GetValue("XRETCOD")

           ' Each output is converted with ToString. Any output the helper did not write is
           ' Nothing, and the call throws with no Catch in this function.
           Module1.XIDVE = REGISTRO.GetValue("XIDVE").ToString
           Module1.XUNAME = REGISTRO.GetValue("XUNAME").ToString
           Module1.XCNAME = REGISTRO.GetValue("XCNAME").ToString
           Module1.XNDATA = REGISTRO.GetValue("XVNDATA").ToString
           Dim XVUDATA = REGISTRO.GetValue("XVUDATA").ToString
           Dim XVTOTD = REGISTRO.GetValue("XVTOTD").ToString

           REGISTRO.Close()

           ' DADOS A RECEBER

           Dim LISPsaida As ResultBuffer
           LISPsaida = New ResultBuffer()

           LISPsaida.Add(New TypedValue(5016))
           ' RETOR goes into the 5003 short exactly as the registry returned it.
           LISPsaida.Add(New TypedValue(5003, RETOR))
           LISPsaida.Add(New TypedValue(5005, XVXX))
           LISPsaida.Add(New TypedValue(5005, XUNAME))
           LISPsaida.Add(New TypedValue(5005, XCNAME))
           LISPsaida.Add(New TypedValue(5005, XNDATA))
           LISPsaida.Add(New TypedValue(5005, XVUDATA))
           LISPsaida.Add(New TypedValue(5005, XVTOTD))
           LISPsaida.Add(New TypedValue(5017))

           Return LISPsaida

       End Function

       ' EXECUTAR VALNEROEXEDTH
       <LispFunction("VALNEROEXEDTH")> _
       Public Function VALNEROEXEDTH(ByVal rbfArgs As ResultBuffer) As ResultBuffer

           ' LE ARGUMENTOS
           Dim aryArgs As Array = rbfArgs.AsArray()

           ' Registry hand-off to APIEXEDTH.EXE, in the same order as VALNEROEXEINS000. Returns
           ' (XRETCOD NSERIE0 uname cname) as written back by the tool.
           Dim tvArg As TypedValue = aryArgs.GetValue(0)       ' 1o ARGUMENTO
           ' The three arguments overwrite the shared XNSERIE0, XUNAME and XCNAME before they are
           ' written for the helper.
           XNSERIE0 = tvArg.Value
           tvArg = aryArgs.GetValue(1)                         ' 2o ARGUMENTO
           XUNAME = tvArg.Value
           tvArg = aryArgs.GetValue(2)         ' 3o ARGUMENTO
           XCNAME = tvArg.Value

           Dim REGISTRO As Microsoft.Win32.RegistryKey
           ' Opens or creates the DTH exchange subkey, the same way as the INS000 hand-off above.
           REGISTRO = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\\Valnero\\APIEXEDTH", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)

           ' Written before the helper starts, so it finds them on launch.
           REGISTRO.SetValue("NSERIE0", XNSERIE0)
           REGISTRO.SetValue("UNAME", XUNAME)
           REGISTRO.SetValue("CNAME", XCNAME)

           Dim executar As ProcessStartInfo = New ProcessStartInfo("APIEXEDTH.EXE")
           executar.Verb = "runas"
           executar.CreateNoWindow = True
           executar.WindowStyle = ProcessWindowStyle.Hidden
           ' Blocks until the helper exits; the reads below depend on its having written its
           ' answers.
           Process.Start(executar).WaitForExit()

           ' LE RESPOSTA DO REGISTRO 
           Dim RETOR = REGISTRO.GetValue("XRETCOD")

           ' The returned names come from the helper's answers, not from the arguments.
           VNSERIE0 = REGISTRO.GetValue("XNSERIE0").ToString
           VUNAME = REGISTRO.GetValue("XUNAME").ToString
           VCNAME = REGISTRO.GetValue("XCNAME").ToString

           REGISTRO.Close()

           ' DADOS A RECEBER

           Dim LISPsaida As ResultBuffer
           LISPsaida = New ResultBuffer()

           LISPsaida.Add(New TypedValue(5016))
           LISPsaida.Add(New TypedValue(5003, RETOR))
           LISPsaida.Add(New TypedValue(5005, VNSERIE0))
           LISPsaida.Add(New TypedValue(5005, VUNAME))
           LISPsaida.Add(New TypedValue(5005, VCNAME))
           LISPsaida.Add(New TypedValue(5017))

           Return LISPsaida

       End Function

       ' CONTROLE DA VERSÃO - EXECUTAR VALNEROEXEINS
       <LispFunction("VALNEROEXEINS")> _
       Public Function VALNEROEXEINS(ByVal rbfArgs As ResultBuffer) As ResultBuffer

           ' LE ARGUMENTOS
           Dim aryArgs As Array = rbfArgs.AsArray()

           Dim tvArg As TypedValue = aryArgs.GetValue(0)       ' 1o ARGUMENTO
           ' Four arguments are required; the fourth is passed to the helper as TIPO.
           XNSERIE0 = tvArg.Value
           tvArg = aryArgs.GetValue(1)                         ' 2o ARGUMENTO
           XUNAME = tvArg.Value
           tvArg = aryArgs.GetValue(2)         ' 3o ARGUMENTO
           XCNAME = tvArg.Value

           tvArg = aryArgs.GetValue(3)         ' 4o ARGUMENTO
           XTIPO = tvArg.Value

           Dim REGISTRO0 As Microsoft.Win32.RegistryKey
           ' Opens or creates the INS exchange subkey with read-write access for the write, run,
           ' wait, read sequence.
           REGISTRO0 = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\\Valnero\\APIEXEINS", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)

           REGISTRO0.SetValue("NSERIE0", XNSERIE0)
           REGISTRO0.SetValue("UNAME", XUNAME)
           REGISTRO0.SetValue("CNAME", XCNAME)
           ' TIPO is the only extra input compared with the DTH hand-off.
           REGISTRO0.SetValue("TIPO", XTIPO)

           Dim executar As ProcessStartInfo = New ProcessStartInfo("APIEXEINS.EXE")
           executar.Verb = "runas"
           executar.CreateNoWindow = True
           executar.WindowStyle = ProcessWindowStyle.Hidden
           ' The helper runs elevated and is waited for, so XTOTINS and the other answers are
           ' present before they are read.
           Process.Start(executar).WaitForExit()

           ' LE RESPOSTA DO REGISTRO 
           Dim RETOR = REGISTRO0.GetValue("XRETCOD")

           VNSERIE0 = REGISTRO0.GetValue("XNSERIE0").ToString
           VUNAME = REGISTRO0.GetValue("XUNAME").ToString
           VCNAME = REGISTRO0.GetValue("XCNAME").ToString
           VTIPO = REGISTRO0.GetValue("XTIPO").ToString
           ' XTOTINS is read as text and returned as the last string of the list.
           Dim XTOTINS = REGISTRO0.GetValue("XTOTINS").ToString

           REGISTRO0.Close()

           ' DADOS A RECEBER

           Dim LISPsaida As ResultBuffer
           LISPsaida = New ResultBuffer()

           ' Returns (code nserie0 uname cname tipo total). The first three echo the arguments,
           ' while tipo and total come from the helper.
           LISPsaida.Add(New TypedValue(5016))
           LISPsaida.Add(New TypedValue(5003, RETOR))
           LISPsaida.Add(New TypedValue(5005, XNSERIE0))
           LISPsaida.Add(New TypedValue(5005, XUNAME))
           LISPsaida.Add(New TypedValue(5005, XCNAME))
           LISPsaida.Add(New TypedValue(5005, VTIPO))
           LISPsaida.Add(New TypedValue(5005, XTOTINS))
           LISPsaida.Add(New TypedValue(5017))

           Return LISPsaida

       End Function


   End Class
