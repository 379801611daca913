Option Compare Text
Imports System.IO
Imports System.Net
Imports Microsoft.Win32
Imports Newtonsoft.Json.Linq

Public Class FormCHAVEVIRTUAL

    ''' <summary>
    ''' Set inside SUBHABILITAR: it becomes True when the server returns a non-empty record, and any
    ''' failed field check turns it back to False. Its final value decides between the success
    ''' message, which closes the form, and the "not enabled" message.
    ''' </summary>
    Dim FLAGH As Boolean
    ''' <summary>
    ''' Set in BTHABILITAR_Click from the activation count the server reports. SUBHABILITAR runs
    ''' only when this is still True after the per-type limit checks.
    ''' </summary>
    Dim FLAGHAB As Boolean

    ''' <summary>
    ''' Sets the captions for the language in XIDI, then reads the device id IDEV from the registry
    ''' to find the per-device subkey. The fields are filled from values an earlier SUBHABILITAR
    ''' saved there, and the serial's maximum length is set from the running version.
    ''' </summary>
    Private Sub FormCHAVEVIRTUAL_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim SUBCHAVE As RegistryKey
        Dim SUBCHAVE3 As RegistryKey
        Dim CONDPP As Integer

        ' An XIDI value other than these four leaves the designer captions unchanged. The same
        ' rule holds for every language switch in this form, where no message is shown at all.
        Select Case XIDI
            Case "BR"
                Me.Text = "HABILITAR CHAVE VIRTUAL (BR)"
                Label1.Text = "NÚMERO DE  SERIE"
                Label3.Text = "VERSÃO"
                Label4.Text = "EMAIL"
                Label5.Text = "CPF / CNPJ / NIF"
                BTHABILITAR.Text = "HABILITAR"
                BTSAIR.Text = "SAIR"
                LBLAGUARDE.Text = "AGUARDE..."

            Case "EN"
                Me.Text = "ENABLE VIRTUAL KEY (EN)"
                Label1.Text = "SERIAL NUMBER"
                Label3.Text = "VERSION"
                Label4.Text = "EMAIL"
                Label5.Text = "KEY"
                BTHABILITAR.Text = "ENABLE"
                BTSAIR.Text = "GO OUT"
                LBLAGUARDE.Text = "HOLD..."

            Case "FR"
                Me.Text = "ACTIVER LA CLÉ VIRTUELLE (FR)"
                Label1.Text = "NUMÉRO DE SÉRIE"
                Label3.Text = "VERSION"
                Label4.Text = "E-MAIL"
                Label5.Text = "CLÉ"
                BTHABILITAR.Text = "ACTIVER"
                BTSAIR.Text = "SORTIR"
                LBLAGUARDE.Text = "TENIR..."

            Case "ES"
                Me.Text = "HABILITAR LLAVE VIRTUAL (ES)"
                Label1.Text = "NUMERO DE SERIE"
                Label3.Text = "VERSIÓN"
                Label4.Text = "EMAIL"
                Label5.Text = "CLAVE"
                BTHABILITAR.Text = "PERMITIR"
                BTSAIR.Text = "SALIR"
                LBLAGUARDE.Text = "RETENER..."

        End Select

        ' CreateSubKey opens the key, or creates it if it is missing, so the call returns a key
        ' even on a first run. IDEV is read without a default.
        SUBCHAVE = Registry.CurrentUser.CreateSubKey("Software\\VALNERO")
        XIDEV = SUBCHAVE.GetValue("IDEV")
        SUBCHAVE.Close()

        ' Every value is read with a "" default, so a first run shows empty fields instead of
        ' failing.
        SUBCHAVE3 = Registry.CurrentUser.CreateSubKey("Software\\Valnero\\" & XIDEV)
        TXTNSE.Text = SUBCHAVE3.GetValue("NSERIE", "")
        TXTTIPO.Text = SUBCHAVE3.GetValue("NTIPO", "")
        TXTVERSAO.Text = XIVE
        TXTEMAIL.Text = SUBCHAVE3.GetValue("NEMAIL", "")
        TXTCGC.Text = SUBCHAVE3.GetValue("NCGC", "")
        SUBCHAVE3.Close()

        ' Mid drops the first character and the rest is converted implicitly to Integer, so that
        ' remainder must be numeric. For example, XIVE "V16" gives 16, which allows 7 serial
        ' characters, while "V15" gives 15, which allows 6.
        CONDPP = Mid(XIVE, 2)
        If CONDPP > 15 Then
            TXTNSE.MaxLength = 7
        Else
            TXTNSE.MaxLength = 6
        End If
        TXTNSE.Focus()

    End Sub
    Private Sub BTSAIR_Click(sender As Object, e As EventArgs) Handles BTSAIR.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Enter moves on to the type box, the same step that auto-advance takes when the serial is
    ''' full.
    ''' </summary>
    Private Sub TXTNSE_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXTNSE.KeyPress
        Select Case e.KeyChar
            Case Chr(13)
                TXTTIPO.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Moves to the type box as soon as the serial reaches the 6 or 7 characters chosen in Load, so
    ''' the user does not have to press Enter.
    ''' </summary>
    Private Sub TXTNSE_TextChanged(sender As Object, e As EventArgs) Handles TXTNSE.TextChanged
        If TXTNSE.TextLength.Equals(TXTNSE.MaxLength) Then
            TXTTIPO.Focus()
        End If
    End Sub
    Private Sub TXTTIPO_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXTTIPO.KeyPress
        Select Case e.KeyChar
            Case Chr(13)
                TXTEMAIL.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' The type box's maximum length comes from the designer. Filling it moves focus to the email
    ''' box, matching what Enter does.
    ''' </summary>
    Private Sub TXTTIPO_TextChanged(sender As Object, e As EventArgs) Handles TXTTIPO.TextChanged
        If TXTTIPO.TextLength.Equals(TXTTIPO.MaxLength) Then
            TXTEMAIL.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Both Select blocks react to Enter and run one after the other, so focus passes through
    ''' BTHABILITAR and ends in TXTCGC.
    ''' </summary>
    Private Sub TXTEMAIL_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXTEMAIL.KeyPress
        Dim k As Integer
        k = Asc(UCase(Chr(k)))
        Select Case e.KeyChar
            Case Chr(13)
                BTHABILITAR.Focus()
        End Select
        Select Case e.KeyChar
            Case Chr(13)
                TXTCGC.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Each key goes through SoNumeros. A result of 0 sets Handled, which drops the character, so
    ''' only digits, Backspace, Enter and Space reach the box. Enter then moves focus to the enable
    ''' button.
    ''' </summary>
    Private Sub TXTCGC_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXTCGC.KeyPress
        Dim k As Short
        k = Asc(e.KeyChar)
        k = SoNumeros(k)
        If k = 0 Then
            e.Handled = True
        End If
        Select Case e.KeyChar
            Case Chr(13)
                BTHABILITAR.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Returns the key code unchanged when it is a digit, Backspace (8), Enter (13) or Space (32),
    ''' and 0 for anything else. Callers treat 0 as "reject". For example, "7" (55) is found by
    ''' InStr and returns 55, while "A" (65) is not found and returns 0.
    ''' </summary>
    Public Function SoNumeros(ByVal Keyascii As Short) As Short
        If InStr("1234567890", Chr(Keyascii)) = 0 Then
            SoNumeros = 0
        Else
            SoNumeros = Keyascii
        End If
        Select Case Keyascii
            Case 8 ' BackSpace
                SoNumeros = Keyascii
            Case 13
                SoNumeros = Keyascii
            Case 32 ' Space
                SoNumeros = Keyascii
        End Select
    End Function

    ''' <summary>
    ''' Checks the serial and type, asks the server how many activations already exist for serial
    ''' plus type, and applies a limit per type. SUBHABILITAR is called only if that limit check
    ''' passes.
    ''' </summary>
    Private Sub BTHABILITAR_Click(sender As Object, e As EventArgs) Handles BTHABILITAR.Click

        ' Characters 4 to 7 of the serial are tested. For example, "AB10000" gives "0000" and is
        ' rejected. A 6-character serial yields only 3 characters here, so it never matches.
        If Mid(TXTNSE.Text, 4, 4) = "0000" Then
            MsgBox("NUMERO DE SERIE INVALIDO!", MsgBoxStyle.Question, "CHAVE VIRTUAL")
            TXTNSE.Focus()
            Exit Sub
        End If

        ' Both conditions must hold: a short serial is refused only when its first letter is "T".
        ' Under Option Compare Text a lowercase "t" counts too.
        If Len(TXTNSE.Text) < 6 And Mid(TXTNSE.Text, 1, 1) = "T" Then
            Select Case XIDI
                Case "BR"
                    MsgBox("Informe o Numero de Serie!*****", MsgBoxStyle.Question, "CHAVE VIRTUAL")
                Case "EN"
                    MsgBox("Enter Serial Number!*****", MsgBoxStyle.Question, "VIRTUAL KEY")
                Case "FR"
                    MsgBox("Entrez le numéro de série !*****", MsgBoxStyle.Question, "CLÉ VIRTUELLE")
                Case "ES"
                    MsgBox("¡Ingrese el número de serie! *****", MsgBoxStyle.Question, "CLAVE VIRTUAL")
            End Select
            TXTNSE.Focus()
            Exit Sub
        End If

        ' Option Compare Text makes this comparison ignore case, so "d" is also refused.
        If TXTTIPO.Text = "D" Then
            MsgBox("Licença TIPO = D não pode ser ativada por Chave Virtual, somente Pendrivelock!", MsgBoxStyle.Question, "CHAVE VIRTUAL")
            TXTTIPO.Focus()
            Exit Sub
        End If

        If Len(TXTTIPO.Text) < 1 Then
            Select Case XIDI
                Case "BR"
                    MsgBox("Informe o Tipo!", MsgBoxStyle.Question, "CHAVE VIRTUAL")
                Case "EN"
                    MsgBox("Enter Type!", MsgBoxStyle.Question, "VIRTUAL KEY")
                Case "FR"
                    MsgBox("Entrez le type !", MsgBoxStyle.Question, "CLÉ VIRTUELLE")
                Case "ES"
                    MsgBox("Enter Type!", MsgBoxStyle.Question, "VIRTUAL KEY")
            End Select
            TXTTIPO.Focus()
            Exit Sub
        End If
        ' RETCOD is reset before the request. The URL is the settings base, then "apitotins/",
        ' then serial and type. For example, serial "1234567" with type "A" gives
        ' ".../apitotins/1234567A".
        RETCOD = 0
        ' A timeout after 10 seconds, a network error or an HTTP error status from GetResponse
        ' lands in Catch. So does a body that cannot be stored into RETCOD. Each of these shows
        ' the connection message and leaves without enabling anything.
        Try
            JSURL = My.Settings.URLLICENCAS & "apitotins/" & TXTNSE.Text & TXTTIPO.Text
            Dim request As HttpWebRequest = TryCast(HttpWebRequest.Create(JSURL), HttpWebRequest)
            request.Timeout = 10000
            Dim response2 As HttpWebResponse = TryCast(request.GetResponse(), HttpWebResponse)
            Dim dataStream2 As Stream = response2.GetResponseStream()
            Dim reader As New StreamReader(dataStream2)
            Dim responseFromServer As String = reader.ReadToEnd()
            reader.Close()
            response2.Close()
            ' The whole response body is stored in RETCOD. The limit checks below compare it as a
            ' number.
            RETCOD = responseFromServer
        Catch
            Select Case XIDI
                Case "BR"
                    MsgBox("Não foi possivel conectar ao servidor." & vbCrLf & "Solicite suporte pelo email: contato@suporte.example" & vbCrLf & "Clique em OK e depois em SAIR. " & vbCrLf & "Teste digitar na linha de comandos: CHAVEVIRTUAL", MsgBoxStyle.Information, "CHAVE VIRTUAL")
                Case "EN"
                    MsgBox("Não foi possivel conectar ao servidor." & vbCrLf & "Solicite suporte pelo email: contato@suporte.example", MsgBoxStyle.Information, "CHAVE VIRTUAL")
                Case "FR"
                    MsgBox("Não foi possivel conectar ao servidor." & vbCrLf & "Solicite suporte pelo email: contato@suporte.example", MsgBoxStyle.Information, "CHAVE VIRTUAL")
                Case "ES"
                    MsgBox("Não foi possivel conectar ao servidor." & vbCrLf & "Solicite suporte pelo email: contato@suporte.example", MsgBoxStyle.Information, "CHAVE VIRTUAL")
            End Select
            Exit Sub
        End Try

        ' Each type warns at one count and blocks at a higher one. For type A, RETCOD 3 or 4 shows
        ' the warning but still continues, and 5 blocks. Type B warns at 1 or 2 and blocks from 3.
        ' Type C warns and blocks from 10. Any other type skips all limits.
        FLAGHAB = True

        If TXTTIPO.Text = "A" And RETCOD >= 3 Then
            MsgBox(TXTNSE.Text & TXTTIPO.Text & " * HABILITAÇÕES DETECTADAS= >> " & RETCOD & " << (MAXIMO=  3 )")
            If RETCOD > 4 Then
                FLAGHAB = False
            End If
        End If

        If TXTTIPO.Text = "B" And RETCOD >= 1 Then
            MsgBox(TXTNSE.Text & TXTTIPO.Text & " * HABILITAÇÕES DETECTADAS= >> " & RETCOD & " << (MAXIMO=  1 )")
            If RETCOD > 2 Then
                FLAGHAB = False
            End If
        End If

        If TXTTIPO.Text = "C" And RETCOD >= 10 Then
            MsgBox(TXTNSE.Text & TXTTIPO.Text & " * HABILITAÇÕES DETECTADAS= >> " & RETCOD & " << (MAXIMO=  10 )")
            FLAGHAB = False
        End If

        If FLAGHAB = True Then
            SUBHABILITAR()
        End If

    End Sub

    ''' <summary>
    ''' Checks the email and document fields and saves all four inputs to the registry. It copies
    ''' them into the X* globals, fetches the server record through SUB_JSON and compares type,
    ''' version, email and document one by one. Every mismatch is reported, and the form closes only
    ''' when all four match.
    ''' </summary>
    Private Sub SUBHABILITAR()
        Dim SUBCHAVE3 As RegistryKey

        ' Fewer than 3 characters counts as missing. Trimming happens only after this length test.
        If Len(TXTEMAIL.Text) < 3 Then
            Select Case XIDI
                Case "BR"
                    MsgBox("Informe o Email!", MsgBoxStyle.Question, "CHAVE VIRTUAL")
                Case "EN"
                    MsgBox("Enter Email!", MsgBoxStyle.Question, "VIRTUAL KEY")
                Case "FR"
                    MsgBox("Entrez l'e-mail !", MsgBoxStyle.Question, "CLÉ VIRTUELLE")
                Case "ES"
                    MsgBox("Enter Email!", MsgBoxStyle.Question, "VIRTUAL KEY")
            End Select
            TXTEMAIL.Focus()
            Exit Sub
        End If
        TXTEMAIL.Text = TXTEMAIL.Text.Trim

        ' At least 9 characters are required. TXTCGC_KeyPress limits this box to digits and
        ' spaces.
        If Len(TXTCGC.Text) < 9 Then
            Select Case XIDI
                Case "BR"
                    MsgBox("Informe o CPF ou CNPJ ou NIF!", MsgBoxStyle.Question, "CHAVE VIRTUAL")
                Case "EN"
                    MsgBox("Enter KEY!", MsgBoxStyle.Question, "VIRTUAL KEY")
                Case "FR"
                    MsgBox("Entrez la CLÉ !", MsgBoxStyle.Question, "CLÉ VIRTUELLE")
                Case "ES"
                    MsgBox("¡Introduzca CLAVE!", MsgBoxStyle.Question, "CLAVE VIRTUAL")
            End Select
            TXTCGC.Focus()
            Exit Sub
        End If

        ' The values are written before the server is asked, so the next Load fills the form in
        ' again even if this activation attempt fails.
        SUBCHAVE3 = Registry.CurrentUser.CreateSubKey("Software\\Valnero\\" & XIDEV, RegistryKeyPermissionCheck.ReadWriteSubTree)
        SUBCHAVE3.SetValue("NSERIE", TXTNSE.Text)
        SUBCHAVE3.SetValue("NTIPO", TXTTIPO.Text)
        SUBCHAVE3.SetValue("NEMAIL", TXTEMAIL.Text)
        SUBCHAVE3.SetValue("NCGC", TXTCGC.Text)
        SUBCHAVE3.Close()

        ' The wait label is shown only around the blocking SUB_JSON call.
        LBLAGUARDE.Visible = True

        ' The X* globals hold what the user entered and the V* globals hold what the server
        ' returned. The checks below compare them in pairs.
        XNSERIE = TXTNSE.Text
        XTIPO = TXTTIPO.Text
        XVERSAO = XIVE
        XEMAIL = TXTEMAIL.Text
        XCGC = TXTCGC.Text

        SUB_JSON()

        LBLAGUARDE.Visible = False

        FLAGH = False

        ' An empty JSON means SUB_JSON failed and has already shown its message and cleared the V*
        ' values. In that case nothing more happens here.
        If Len(JSON) > 0 Then  '' ENCONTROU NSERIE NO SERVIDOR

            ' Dados is typed as Object, so Count and the indexers below bind at run time against
            ' the parsed JObject.
            Dim Dados As Object = JObject.Parse(JSON)

            ' Count is the number of properties in the object, so "{}" falls to the "serial number
            ' not found" branch. Only "nndata" is checked for Nothing. Every other field must be
            ' present, because ToString is called on it directly.
            If Dados.COUNT > 0 Then
                FLAGH = True
                VNSERIE = Dados("nserie").ToString
                VTIPO = Dados("tipo").ToString
                ' Serial and type joined together. For example, "1234567" & "A" gives "1234567A".
                VNSERIE0 = VNSERIE & VTIPO
                VVERSAO = Dados("versao").ToString
                VCLIENTE = Dados("cliente").ToString.Trim
                VCIDADE = Dados("cidade").ToString
                VUF = Dados("uf").ToString
                ' The server's document value goes through SomenteNumeros before it is compared
                ' with XCGC.
                VCGC = SomenteNumeros(Dados("cgc").ToString)
                VEMAIL = Dados("email").ToString
                VSERIAL = Dados("serial").ToString
                VNSEANT = Dados("nseant").ToString
                VVERANT = Dados("verant").ToString
                VNDATA = If(Dados("nndata") Is Nothing, "", Dados("nndata").ToString)  '' AJUSTE DE NOVA LOGICA DA DATA DA LICENÇA
                VNN = Dados("nn").ToString
                VPP = Dados("pp").ToString

                ' Each of the four checks shows its own message and clears FLAGH but does not
                ' stop, so a user can see several messages before the final "not enabled" one.
                ' Option Compare Text makes the comparisons ignore case.
                If XTIPO = VTIPO Then
                Else
                    Select Case XIDI
                        Case "BR"
                            MsgBox("TIPO=" & XTIPO & vbCrLf & vbCrLf & "*** INVALIDO ***", MsgBoxStyle.Exclamation, "CHAVE VIRTUAL")
                        Case "EN"
                            MsgBox("TYPE=" & XTIPO & vbCrLf & vbCrLf & "*** INVALID ***", MsgBoxStyle.Exclamation, "VIRTUAL KEY")
                        Case "FR"
                            MsgBox("TYPE=" & XTIPO & vbCrLf & vbCrLf & "*** INVALID ***", MsgBoxStyle.Exclamation, "CLÉ VIRTUELLE")
                        Case "ES"
                            MsgBox("TYPE =" & XTIPO & vbCrLf & vbCrLf & "*** INVALID ***", MsgBoxStyle.Exclamation, "VIRTUAL KEY")
                    End Select
                    FLAGH = False
                End If

                ' XVERSAO comes from XIVE, the running version, not from TXTVERSAO. Editing that
                ' box has no effect on this check.
                If XVERSAO = VVERSAO Then
                Else
                    Select Case XIDI
                        Case "BR"
                            MsgBox("VERSÃO=" & XVERSAO & vbCrLf & vbCrLf & "*** INVALIDO ***", MsgBoxStyle.Exclamation, "CHAVE VIRTUAL")
                        Case "EN"
                            MsgBox("VERSION=" & XVERSAO & vbCrLf & vbCrLf & "*** INVALID ***", MsgBoxStyle.Exclamation, "VIRTUAL KEY")
                        Case "FR"
                            MsgBox("VERSION=" & XVERSAO & vbCrLf & vbCrLf & "*** INVALIDE ***", MsgBoxStyle.Exclamation, "CLÉ VIRTUELLE")
                        Case "ES"
                            MsgBox("VERSION =" & XVERSAO & vbCrLf & vbCrLf & "*** INVALID ***", MsgBoxStyle.Exclamation, "VIRTUAL KEY")
                    End Select
                    FLAGH = False
                End If

                If XEMAIL = VEMAIL Then
                Else
                    ' Both branches end with FLAGH cleared. Only the message differs between "no
                    ' email on file" and "wrong email".
                    If VEMAIL = "X" Then  ' VAZIO NO SERVIDOR (não consta EMAIL)
                        Select Case XIDI
                            Case "BR"
                                MsgBox("Não há Email cadastrado!" & vbCrLf & "Envie email para:" & vbCrLf & ">>> contato@suporte.example <<<" & vbCrLf & "solicitando o cadastro em nosso servidor" & vbCrLf & "Informe tambem o número de série.", MsgBoxStyle.Exclamation, "CHAVE VIRTUAL")
                            Case "EN"
                                MsgBox("There is no Email registered!" & vbCrLf & "Send email to:" & vbCrLf & ">>> contato@suporte.example <<<" & vbCrLf & "requesting registration on our server" & vbCrLf & "Also inform the serial number.", MsgBoxStyle.Exclamation, "VIRTUAL KEY")
                            Case "FR"
                                MsgBox("Il n'y a pas d'email enregistré !" & vbCrLf & "Envoyer un e-mail à :" & vbCrLf & ">>> contato@suporte.example <<<" & vbCrLf & "demande d'enregistrement sur notre serveur" & vbCrLf & "Informez également le numéro de série.", MsgBoxStyle.Exclamation, "CLÉ VIRTUELLE")
                            Case "ES"
                                MsgBox("¡No hay ningún correo electrónico registrado!" & vbCrLf & "Enviar correo electrónico a:" & vbCrLf & ">>> contato@suporte.example <<<" & vbCrLf & "solicitando registro en nuestro servidor" & vbCrLf & "Informar también el número de serie", MsgBoxStyle.Exclamation, "LLAVE VIRTUAL")
                        End Select
                    Else
                        Select Case XIDI
                            Case "BR"
                                MsgBox("EMAIL=" & XEMAIL & vbCrLf & vbCrLf & "*** INVALIDO ***", MsgBoxStyle.Critical, "CHAVE VIRTUAL")
                            Case "EN"
                                MsgBox("EMAIL=" & XEMAIL & vbCrLf & vbCrLf & "*** INVALID ***", MsgBoxStyle.Critical, "VIRTUAL KEY")
                            Case "FR"
                                MsgBox("EMAIL=" & XEMAIL & vbCrLf & vbCrLf & "*** INVALID ***", MsgBoxStyle.Critical, "CLÉ VIRTUELLE")
                            Case "ES"
                                MsgBox("EMAIL =" & XEMAIL & vbCrLf & vbCrLf & "*** INVALID ***", MsgBoxStyle.Critical, "VIRTUAL KEY")
                        End Select
                    End If
                    FLAGH = False
                End If

                If XCGC = VCGC Then
                Else
                    ' An empty VCGC after the digits-only conversion means the server has no
                    ' document on file. That case gets a message asking the user to register it.
                    If VCGC = "" Then
                        Select Case XIDI
                            Case "BR"
                                MsgBox("Não há CPF ou CNPJ ou NIF cadastrado!" & vbCrLf & "Envie email para:" & vbCrLf & ">>> contato@suporte.example <<<" & vbCrLf & "solicitando o cadastro em nosso servidor" & vbCrLf & "Informe tambem o número de série.", MsgBoxStyle.Exclamation, "CHAVE VIRTUAL")
                            Case "EN"
                                MsgBox("There is no KEY registered!" & vbCrLf & "Send email to:" & vbCrLf & ">>> contato@suporte.example <<<" & vbCrLf & "requesting registration on our server" & vbCrLf & "Also inform the serial number.", MsgBoxStyle.Exclamation, "VIRTUAL KEY")
                            Case "FR"
                                MsgBox("Il n'y a pas de CLÉ enregistrée !" & vbCrLf & "Envoyer un e-mail à :" & vbCrLf & ">>> contato@suporte.example <<<" & vbCrLf & "demande d'enregistrement sur notre serveur" & vbCrLf & "Informez également le numéro de série.", MsgBoxStyle.Exclamation, "CLÉ VIRTUELLE")
                            Case "ES"
                                MsgBox("¡No hay ninguna LLAVE registrada!" & vbCrLf & "Enviar correo electrónico a:" & vbCrLf & ">>> contato@suporte.example <<<" & vbCrLf & "solicitando registro en nuestro servidor" & vbCrLf & "Informar también el número de serie", MsgBoxStyle.Exclamation, "LLAVE VIRTUAL")
                        End Select
                    Else
                        Select Case XIDI
                            Case "BR"
                                MsgBox("CPF / CNPJ / NIF =" & XCGC & " INVALIDO!", MsgBoxStyle.Critical, "CHAVE VIRTUAL")
                            Case "EN"
                                MsgBox("KEY=" & XCGC & " INVALID!", MsgBoxStyle.Critical, "VIRTUAL KEY")
                            Case "FR"
                                MsgBox("CLÉ=" & XCGC & " INVALIDE !", MsgBoxStyle.Critical, "CLÉ VIRTUELLE")
                            Case "ES"
                                MsgBox("CLAVE =" & XCGC & "¡NO VÁLIDO!", MsgBoxStyle.Critical, "CLAVE VIRTUAL")
                        End Select
                    End If
                    FLAGH = False
                End If

                ' On success the form closes and the V* globals keep the server's values for the
                ' rest of the program.
                If FLAGH = True Then
                    Select Case XIDI
                        Case "BR"
                            MsgBox("SUCESSO PARA:" & vbCrLf & vbCrLf & ">>> " & VCLIENTE & " <<<", vbOKOnly, "CHAVE VIRTUAL")
                        Case "EN"
                            MsgBox("SUCCESSFUL FOR:" & vbCrLf & vbCrLf & ">>> " & VCLIENTE & " <<<", vbOKOnly, "VIRTUAL KEY")
                        Case "FR"
                            MsgBox("SUCCÈS POUR :" & vbCrLf & vbCrLf & ">>> " & VCLIENTE & " <<<", vbOKOnly, "CLÉ VIRTUELLE")
                        Case "ES"
                            MsgBox("EXITOSO PARA:" & vbCrLf & vbCrLf & ">>>" & VCLIENTE & "<<<", vbOKOnly, "CLAVE VIRTUAL")
                    End Select
                    Me.Close()
                Else
                    ' On failure the V* values are blanked, so later code does not act on a record
                    ' that was rejected.
                    FLAGH = False
                    Select Case XIDI
                        Case "BR"
                            MsgBox("NÃO HABILITADO!", MsgBoxStyle.Critical, "CHAVE VIRTUAL")
                        Case "EN"
                            MsgBox("NOT ENABLED!", MsgBoxStyle.Critical, "VIRTUAL KEY")
                        Case "FR"
                            MsgBox("NON ACTIVÉ !", MsgBoxStyle.Critical, "CLÉ VIRTUELLE")
                        Case "ES"
                            MsgBox("¡NO HABILITADO!", MsgBoxStyle.Critical, "CLAVE VIRTUAL")
                    End Select

                    VNSERIE0 = ""
                    VTIPO = ""
                    VVERSAO = ""
                    VCLIENTE = ""
                    VUF = ""
                    VCGC = ""
                    VEMAIL = ""
                    VSERIAL = ""
                    VVERANT = ""
                    VNN = ""
                    VPP = ""

                End If

            Else
                ' The record parsed but had no properties, so it is treated as an unknown serial.
                FLAGH = False
                Select Case XIDI
                    Case "BR"
                        MsgBox("NUMERO DE SERIE NÃO ENCONTRADO!", MsgBoxStyle.Question, "CHAVE VIRTUAL")
                    Case "EN"
                        MsgBox("SERIAL NUMBER NOT FOUND!", MsgBoxStyle.Question, "VIRTUAL KEY")
                    Case "FR"
                        MsgBox("NUMÉRO DE SÉRIE NON TROUVÉ !", MsgBoxStyle.Question, "CLÉ VIRTUELLE")
                    Case "ES"
                        MsgBox("¡NÚMERO DE SERIE NO ENCONTRADO! ", MsgBoxStyle.Question, " CLAVE VIRTUAL ")
                End Select

                VNSERIE = ""
                VTIPO = ""
                VVERSAO = ""
                VCLIENTE = ""
                VUF = ""
                VCGC = ""
                VEMAIL = ""
                VSERIAL = ""
                VVERANT = ""
                VNN = ""
                VPP = ""

                ''//   GRAVAR REGISTRO NOVO NO SERVIDOR   //
                XXNSERIE = TXTNSE.Text
                ' The typed serial is passed through XXNSERIE to SUBCONREGISTROVA, and this method
                ' then returns.
                SUBCONREGISTROVA()
                Exit Sub

            End If

        End If

    End Sub

    ''' <summary>
    ''' Sends a GET to the settings base plus "apiconregistro/" plus the serial, with a 15-second
    ''' timeout, and puts the whole body into the global JSON. On any exception it sets JSON to "",
    ''' which SUBHABILITAR treats as "stop". It also shows the connection message and blanks the V*
    ''' values.
    ''' </summary>
    Private Sub SUB_JSON()
        Try
            Dim webAddr As String = My.Settings.URLLICENCAS & "apiconregistro/" & TXTNSE.Text
            Dim jsonRequest As System.Net.HttpWebRequest = System.Net.HttpWebRequest.Create(webAddr)
            jsonRequest.Timeout = 15000
            Dim jsonResponse As System.Net.HttpWebResponse = jsonRequest.GetResponse()
            Dim ResponseStream As System.IO.Stream = jsonResponse.GetResponseStream()
            Dim objReader As New System.IO.StreamReader(ResponseStream)
            Dim sLine As String = objReader.ReadToEnd
            JSON = sLine
            objReader.Close()
            jsonResponse.Close()
        Catch
            JSON = ""

            Select Case XIDI
                Case "BR"
                    MsgBox("Não foi possivel conectar ao servidor." & vbCrLf & "Solicite suporte pelo email: contato@suporte.example" & vbCrLf & "Clique em OK e depois em SAIR. " & vbCrLf & "Teste digitar na linha de comandos: CHAVEVIRTUAL", MsgBoxStyle.Information, "CHAVE VIRTUAL")
                Case "EN"
                    MsgBox("Não foi possivel conectar ao servidor." & vbCrLf & "Solicite suporte pelo email: contato@suporte.example", MsgBoxStyle.Information, "CHAVE VIRTUAL")
                Case "FR"
                    MsgBox("Não foi possivel conectar ao servidor." & vbCrLf & "Solicite suporte pelo email: contato@suporte.example", MsgBoxStyle.Information, "CHAVE VIRTUAL")
                Case "ES"
                    MsgBox("Não foi possivel conectar ao servidor." & vbCrLf & "Solicite suporte pelo email: contato@suporte.example", MsgBoxStyle.Information, "CHAVE VIRTUAL")
            End Select

            VNSERIE = ""
            VTIPO = ""
            VVERSAO = ""
            VCLIENTE = ""
            VUF = ""
            VCGC = ""
            VEMAIL = ""
            VSERIAL = ""
            VVERANT = ""
            VNN = ""
            VPP = ""

            Exit Sub
        End Try

    End Sub

End Class
