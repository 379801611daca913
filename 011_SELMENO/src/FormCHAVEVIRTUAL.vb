' Windows Forms dialog that enables a virtual key for a serial number, with captions chosen by the
' XIDI language code. On load it fills the serial, type, email and tax-ID boxes from per-user
' registry values. BTHABILITAR_Click checks the fields, then asks a web service how many
' activations the serial plus type already has and stops once a per-type limit is passed.
' SUBHABILITAR then writes the fields back to the registry and copies them into the X globals.
' SUB_JSON loads the registration record into the shared JSON global. The record's type, version,
' email and tax ID must all match the entered values; on success the form closes, and on failure
' the V globals are cleared.
Imports Microsoft.Win32
Imports System.Net
Imports System.IO
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Public Class FormCHAVEVIRTUAL
    ''' <summary>
    ''' FLAGHAB gates the activation-count check in BTHABILITAR_Click, and FLAGH records whether the
    ''' server record matched in SUBHABILITAR; both are reset at the start of each check.
    ''' </summary>
    Dim FLAGH, FLAGHAB As Boolean
    Private Sub FormCHAVEVIRTUAL_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only the four codes BR, EN, FR and ES change the captions; any other XIDI value keeps
        ' the designer text.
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
        Dim monitor1 As RegistryKey
        ' CreateSubKey opens the key, or creates it if it is absent, so GetValue below returns
        ' Nothing or the given default rather than failing on a first run.
        monitor1 = Registry.CurrentUser.CreateSubKey("Software\" & "\VALNERO")
        ' XIDEV names the per-device subkey that holds the saved activation fields; SUBHABILITAR
        ' writes to the same path built from it.
        XIDEV = monitor1.GetValue("IDEV")
        monitor1.close
        Dim monitor2 As RegistryKey
        ' Every read passes an empty-string default, so a missing value leaves its textbox blank
        ' instead of setting it to Nothing.
        monitor2 = Registry.CurrentUser.CreateSubKey("Software\" & "\Valnero\\" & XIDEV)
        TXTNSE.Text = monitor2.GetValue("NSERIE", "")
        TXTTIPO.Text = monitor2.GetValue("NTIPO", "")
        TXTVERSAO.Text = XIVE
        TXTEMAIL.Text = monitor2.GetValue("NEMAIL", "")
        TXTCGC.Text = monitor2.GetValue("NCGC", "")
        monitor2.close
        Dim N1 As Integer
        ' Mid drops the first character of the version string and the rest is converted to
        ' Integer, e.g. "V16" gives 16 and a 7-character serial limit, while "V15" gives 15 and a
        ' 6-character limit; a remainder that is not numeric makes the conversion throw.
        N1 = Mid((XIVE), 2)
        If N1 > 15 Then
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
    ''' Enter moves focus along the chain serial, type, email, tax ID, then the enable button.
    ''' </summary>
    Private Sub TXTNSE_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXTNSE.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            TXTTIPO.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Focus moves on to the type box once the serial reaches the length limit set in the Load
    ''' handler, so a full serial needs no Enter.
    ''' </summary>
    Private Sub TXTNSE_TextChanged(sender As Object, e As EventArgs) Handles TXTNSE.TextChanged
        If TXTNSE.TextLength.Equals(TXTNSE.MaxLength) Then
            TXTTIPO.Focus()
        End If
    End Sub
    Private Sub TXTTIPO_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXTTIPO.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            TXTEMAIL.Focus()
        End If
    End Sub
    Private Sub TXTTIPO_TextChanged(sender As Object, e As EventArgs) Handles TXTTIPO.TextChanged
        If TXTTIPO.TextLength.Equals(TXTTIPO.MaxLength) Then
            TXTEMAIL.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Both Enter checks below run on the same key press, so focus ends on TXTCGC because its Focus
    ''' call comes last.
    ''' </summary>
    Private Sub TXTEMAIL_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXTEMAIL.KeyPress
        Dim Keyascii As Integer
        Keyascii = Asc(UCase(Chr(Keyascii)))
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            BTHABILITAR.Focus()
        End If
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            TXTCGC.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Keys that SoNumeros maps to 0 are marked Handled and never reach the box, which limits
    ''' typing to digits, space, backspace and Enter.
    ''' </summary>
    Private Sub TXTCGC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXTCGC.KeyPress
        Dim Keyascii As Short = CShort(Asc(e.KeyChar))
        Keyascii = SoNumeros(Keyascii)
        If Keyascii = 0 Then
            e.Handled = True
        End If
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            BTHABILITAR.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Returns the key code unchanged for a digit and 0 for anything else, except that backspace
    ''' (8), Enter (13) and space (32) are always returned unchanged, e.g. "A" (65) gives 0 and "5"
    ''' (53) gives 53.
    ''' </summary>
    Function SoNumeros(Keyascii As Short) As Short
        If InStr("1234567890", Chr(Keyascii)) = 0 Then
            SoNumeros = 0
        Else
            SoNumeros = Keyascii
        End If
        Select Case Keyascii
            Case 8
                SoNumeros = Keyascii
            Case 13
                SoNumeros = Keyascii
            Case 32
                SoNumeros = Keyascii
        End Select
    End Function
    Private Sub BTHABILITAR_Click(sender As Object, e As EventArgs) Handles BTHABILITAR.Click
        ' Rejects a serial whose characters 4 to 7 are all zeros, e.g. "1230000"; a six-character
        ' serial such as "123000" yields only "000" here and passes this check.
        If Mid((TXTNSE.Text), 4, 4) = "0000" Then
            MsgBox("NUMERO DE SERIE INVALIDO!", vbQuestion, "CHAVE VIRTUAL")
            TXTNSE.Focus()
            Exit Sub
        End If

        ' Both conditions must hold, so a short serial is refused only when it starts with "T".
        If Len(TXTNSE.Text) < 6 And Mid((TXTNSE.Text), 1, 1) = "T" Then
            Select Case XIDI
                Case "BR"
                    MsgBox("Informe o Numero de Serie!*****", vbQuestion, "CHAVE VIRTUAL")
                Case "EN"
                    MsgBox("Enter Serial Number!*****", vbQuestion, "VIRTUAL KEY")
                Case "FR"
                    MsgBox("Entrez le numéro de série !*****", vbQuestion, "CLÉ VIRTUELLE")
                Case "ES"
                    MsgBox("¡Ingrese el número de serie! *****", vbQuestion, "CLAVE VIRTUAL")
            End Select

            TXTNSE.Focus()
            Exit Sub
        End If
        ' Type D is refused before any server call.
        If TXTTIPO.Text = "D" Then
            MsgBox("Licença TIPO = D não pode ser ativada por Chave Virtual, somente Pendrivelock!", vbQuestion, "CHAVE VIRTUAL")
            TXTTIPO.Focus()
            Exit Sub
        End If
        If Len(TXTTIPO.Text) < 1 Then
            Select Case XIDI
                Case "BR"
                    MsgBox("Informe o Tipo!", vbQuestion, "CHAVE VIRTUAL")
                Case "EN"
                    MsgBox("Enter Type!", vbQuestion, "VIRTUAL KEY")
                Case "FR"
                    MsgBox("Entrez le type !", vbQuestion, "CLÉ VIRTUELLE")
                Case "ES"
                    MsgBox("Enter Type!", vbQuestion, "VIRTUAL KEY")
            End Select
            TXTTIPO.Focus()
            Exit Sub
        End If

        RETCOD = 0
        Try
            ' The activation-count request uses serial and type concatenated, e.g. serial 123456
            ' with type A gives the path segment "123456A".
            JSURL = "https://licencas.example/apitotins/" & TXTNSE.Text & TXTTIPO.Text
            Dim JSrequest As HttpWebRequest = WebRequest.Create(JSURL)
            JSrequest.Timeout = 10000
            Dim JSresponse As HttpWebResponse = JSrequest.GetResponse
            Dim JSdataStream As Stream = JSresponse.GetResponseStream()
            Dim reader As New StreamReader(JSdataStream)
            Dim JSresponseFromServer As String = reader.ReadToEnd()
            reader.Close()
            JSresponse.Close()
            ' The reply must be plain integer text; a non-numeric reply makes CInt throw, which
            ' lands in the same Catch as a network failure and ends the click without activating.
            RETCOD = CInt(JSresponseFromServer)
        Catch
            Select Case XIDI
                Case "BR"
                    MsgBox("Não foi possivel conectar ao servidor." & vbCrLf & "Solicite suporte pelo email: " & "contato@suporte.example" & vbCrLf & "Clique em OK e depois em SAIR. " & vbCrLf & "Teste digitar na linha de comandos: CHAVEVIRTUAL", vbInformation, "CHAVE VIRTUAL")
                Case "EN"
                    MsgBox("Não foi possivel conectar ao servidor." & vbCrLf & "Solicite suporte pelo email: " & "contato@suporte.example", vbInformation, "CHAVE VIRTUAL")
                Case "FR"
                    MsgBox("Não foi possivel conectar ao servidor." & vbCrLf & "Solicite suporte pelo email: " & "contato@suporte.example", vbInformation, "CHAVE VIRTUAL")
                Case "ES"
                    MsgBox("Não foi possivel conectar ao servidor." & vbCrLf & "Solicite suporte pelo email: " & "contato@suporte.example", vbInformation, "CHAVE VIRTUAL")
            End Select
            Exit Sub
        End Try

        ' FLAGHAB starts True on each click, so only the per-type checks below can block
        ' activation; types other than A, B and C skip the count checks.
        FLAGHAB = True
        ' For type A a count of 3 or 4 only shows the notice and still proceeds, while 5 or more
        ' also blocks, e.g. RETCOD 4 shows the message then activates and RETCOD 5 stops.
        If TXTTIPO.Text = "A" And RETCOD >= 3 Then
            MsgBox(TXTNSE.Text & TXTTIPO.Text & " * HABILITAÇÕES DETECTADAS= >> " & RETCOD & " << (MAXIMO=  3 )")
            If RETCOD > 4 Then FLAGHAB = False
        End If

        ' For type B a count of 1 or 2 only shows the notice, and 3 or more blocks.
        If TXTTIPO.Text = "B" And RETCOD >= 1 Then
            MsgBox(TXTNSE.Text & TXTTIPO.Text & " * HABILITAÇÕES DETECTADAS= >> " & RETCOD & " << (MAXIMO=  1 )")
            If RETCOD > 2 Then FLAGHAB = False
        End If

        ' For type C any count of 10 or more both shows the notice and blocks.
        If TXTTIPO.Text = "C" And RETCOD >= 10 Then
            MsgBox(TXTNSE.Text & TXTTIPO.Text & " * HABILITAÇÕES DETECTADAS= >> " & RETCOD & " << (MAXIMO=  10 )")
            FLAGHAB = False
        End If
        If FLAGHAB = True Then SUBHABILITAR()
    End Sub
    ''' <summary>
    ''' Runs only after the count gate passes; it checks the email and tax ID, saves the fields,
    ''' fetches the server record and compares it with the entered values.
    ''' </summary>
    Private Sub SUBHABILITAR()
        Dim monitor1 As RegistryKey
        ' Email needs at least 3 characters; it is trimmed only after this length check, so
        ' surrounding spaces count toward the minimum.
        If Len(TXTEMAIL.Text) < 3 Then
            Select Case XIDI
                Case "BR"
                    MsgBox("Informe o Email!", vbQuestion, "CHAVE VIRTUAL")
                Case "EN"
                    MsgBox("Enter Email!", vbQuestion, "VIRTUAL KEY")
                Case "FR"
                    MsgBox("Entrez l'e-mail !", vbQuestion, "CLÉ VIRTUELLE")
                Case "ES"
                    MsgBox("Enter Email!", vbQuestion, "VIRTUAL KEY")
            End Select
            TXTEMAIL.Focus()
            Exit Sub
        End If
        TXTEMAIL.Text = TXTEMAIL.Text.Trim
        ' The tax-ID box needs at least 9 characters before anything is saved or sent.
        If Len(TXTCGC.Text) < 9 Then
            Select Case XIDI
                Case "BR"
                    MsgBox("Informe o CPF ou CNPJ ou NIF!", vbQuestion, "CHAVE VIRTUAL")
                Case "EN"
                    MsgBox("Enter KEY!", vbQuestion, "VIRTUAL KEY")
                Case "FR"
                    MsgBox("Entrez la CLÉ !", vbQuestion, "CLÉ VIRTUELLE")
                Case "ES"
                    MsgBox("¡Introduzca CLAVE!", vbQuestion, "CLAVE VIRTUAL")
            End Select
            TXTCGC.Focus()
            Exit Sub
        End If
        ' The entered values are written to the registry before the server check, so they are
        ' prefilled next time even when activation fails.
        monitor1 = Registry.CurrentUser.CreateSubKey("Software\" & "\Valnero\\" & XIDEV, RegistryKeyPermissionCheck.ReadWriteSubTree)
        monitor1.SetValue("NSERIE", TXTNSE.Text)
        monitor1.SetValue("NTIPO", TXTTIPO.Text)
        monitor1.SetValue("NEMAIL", TXTEMAIL.Text)
        monitor1.SetValue("NCGC", TXTCGC.Text)
        monitor1.close
        LBLAGUARDE.Visible = True
        ' The X globals hold the entered values that the server record is compared against below;
        ' XVERSAO comes from the running version, not from a textbox.
        XNSERIE = TXTNSE.Text
        XTIPO = TXTTIPO.Text
        XVERSAO = XIVE
        XEMAIL = TXTEMAIL.Text
        XCGC = TXTCGC.Text
        ' SUB_JSON blocks until the reply or its timeout and leaves the raw reply in JSON, or an
        ' empty string on failure.
        SUB_JSON()
        LBLAGUARDE.Visible = False
        ' jobject1 is typed as Object, so COUNT and Item are resolved by late binding on the
        ' JObject at run time.
        Dim jobject1 As Object
        FLAGH = False
        ' An empty JSON, from a failed request, and a parsed object with no properties both fall
        ' to the serial-not-found branch.
        If Len(JSON) > 0 Then
            jobject1 = JObject.Parse(JSON)
            If jobject1.COUNT > 0 Then
                ' FLAGH starts True once a record exists, and each of the four comparisons below
                ' can clear it independently, so every mismatch gets its own message before the
                ' final result.
                FLAGH = True
                VNSERIE = jobject1.Item("nserie").ToString
                VTIPO = jobject1.Item("tipo").ToString
                ' VNSERIE0 joins serial and type in the same order as the count request URL.
                VNSERIE0 = VNSERIE & VTIPO
                VVERSAO = jobject1.Item("versao").ToString
                VCLIENTE = jobject1.Item("cliente").ToString.Trim
                VCIDADE = jobject1.Item("cidade").ToString
                VUF = jobject1.Item("uf").ToString
                ' The server tax ID is passed through SomenteNumeros before being compared with
                ' the typed value in XCGC.
                VCGC = SomenteNumeros(jobject1.Item("cgc").ToString)
                VEMAIL = jobject1.Item("email").ToString
                VSERIAL = jobject1.Item("serial").ToString
                VNSEANT = jobject1.Item("nseant").ToString
                VVERANT = jobject1.Item("verant").ToString
                ' Only nndata may be absent from the record and becomes an empty string; every
                ' other key is read with ToString directly.
                VNDATA = If(jobject1.Item("nndata") Is Nothing, "", jobject1.Item("nndata").ToString)
                VNN = jobject1.Item("nn").ToString
                VPP = jobject1.Item("pp").ToString
                If (XTIPO = VTIPO) Then
                Else
                    Select Case XIDI
                        Case "BR"
                            MsgBox("TIPO=" & XTIPO & vbCrLf & vbCrLf & "*** INVALIDO ***", vbExclamation, "CHAVE VIRTUAL")
                        Case "EN"
                            MsgBox("TYPE=" & XTIPO & vbCrLf & vbCrLf & "*** INVALID ***", vbExclamation, "VIRTUAL KEY")
                        Case "FR"
                            MsgBox("TYPE=" & XTIPO & vbCrLf & vbCrLf & "*** INVALID ***", vbExclamation, "CLÉ VIRTUELLE")
                        Case "ES"
                            MsgBox("TYPE =" & XTIPO & vbCrLf & vbCrLf & "*** INVALID ***", vbExclamation, "VIRTUAL KEY")
                    End Select
                    FLAGH = False
                End If
                If (XVERSAO = VVERSAO) Then
                Else
                    Select Case XIDI
                        Case "BR"
                            MsgBox("VERSÃO=" & XVERSAO & vbCrLf & vbCrLf & "*** INVALIDO ***", vbExclamation, "CHAVE VIRTUAL")
                        Case "EN"
                            MsgBox("VERSION=" & XVERSAO & vbCrLf & vbCrLf & "*** INVALID ***", vbExclamation, "VIRTUAL KEY")
                        Case "FR"
                            MsgBox("VERSION=" & XVERSAO & vbCrLf & vbCrLf & "*** INVALIDE ***", vbExclamation, "CLÉ VIRTUELLE")
                        Case "ES"
                            MsgBox("VERSION =" & XVERSAO & vbCrLf & vbCrLf & "*** INVALID ***", vbExclamation, "VIRTUAL KEY")
                    End Select
                    FLAGH = False
                End If

                If (XEMAIL = VEMAIL) Then
                Else
                    ' A server email of "X" is treated as no email registered and gets the
                    ' registration-request message instead of the invalid-email one.
                    If VEMAIL = "X" Then
                        Select Case XIDI
                            Case "BR"
                                MsgBox("Não há Email cadastrado!" & vbCrLf & "Envie email para:" & vbCrLf & ">>> contato@suporte.example <<<" & vbCrLf & "solicitando o cadastro em nosso servidor" & vbCrLf & "Informe tambem o número de série.", vbExclamation, "CHAVE VIRTUAL")
                            Case "EN"
                                MsgBox("There is no Email registered!" & vbCrLf & "Send email to:" & vbCrLf & ">>> contato@suporte.example <<<" & vbCrLf & "requesting registration on our server" & vbCrLf & "Also inform the serial number.", vbExclamation, "VIRTUAL KEY")
                            Case "FR"
                                MsgBox("Il n'y a pas d'email enregistré !" & vbCrLf & "Envoyer un e-mail à :" & vbCrLf & ">>> contato@suporte.example <<<" & vbCrLf & "demande d'enregistrement sur notre serveur" & vbCrLf & "Informez également le numéro de série.", vbExclamation, "CLÉ VIRTUELLE")
                            Case "ES"
                                MsgBox("¡No hay ningún correo electrónico registrado!" & vbCrLf & "Enviar correo electrónico a:" & vbCrLf & ">>> contato@suporte.example <<<" & vbCrLf & "solicitando registro en nuestro servidor" & vbCrLf & "Informar también el número de serie", vbExclamation, "LLAVE VIRTUAL")
                        End Select
                    Else
                        Select Case XIDI
                            Case "BR"
                                MsgBox("EMAIL=" & XEMAIL & vbCrLf & vbCrLf & "*** INVALIDO ***", vbCritical, "CHAVE VIRTUAL")
                            Case "EN"
                                MsgBox("EMAIL=" & XEMAIL & vbCrLf & vbCrLf & "*** INVALID ***", vbCritical, "VIRTUAL KEY")
                            Case "FR"
                                MsgBox("EMAIL=" & XEMAIL & vbCrLf & vbCrLf & "*** INVALID ***", vbCritical, "CLÉ VIRTUELLE")
                            Case "ES"
                                MsgBox("EMAIL =" & XEMAIL & vbCrLf & vbCrLf & "*** INVALID ***", vbCritical, "VIRTUAL KEY")
                        End Select
                    End If
                    FLAGH = False
                End If

                If (XCGC = VCGC) Then

                Else
                    ' An empty server tax ID is treated as none registered, in the same way "X" is
                    ' for email.
                    If VCGC = "" Then
                        Select Case XIDI
                            Case "BR"
                                MsgBox("Não há CPF ou CNPJ ou NIF cadastrado!" & vbCrLf & "Envie email para:" & vbCrLf & ">>> contato@suporte.example <<<" & vbCrLf & "solicitando o cadastro em nosso servidor" & vbCrLf & "Informe tambem o número de série.", vbExclamation, "CHAVE VIRTUAL")
                            Case "EN"
                                MsgBox("There is no KEY registered!" & vbCrLf & "Send email to:" & vbCrLf & ">>> contato@suporte.example <<<" & vbCrLf & "requesting registration on our server" & vbCrLf & "Also inform the serial number.", vbExclamation, "VIRTUAL KEY")
                            Case "FR"
                                MsgBox("Il n'y a pas de CLÉ enregistrée !" & vbCrLf & "Envoyer un e-mail à :" & vbCrLf & ">>> contato@suporte.example <<<" & vbCrLf & "demande d'enregistrement sur notre serveur" & vbCrLf & "Informez également le numéro de série.", vbExclamation, "CLÉ VIRTUELLE")
                            Case "ES"
                                MsgBox("¡No hay ninguna LLAVE registrada!" & vbCrLf & "Enviar correo electrónico a:" & vbCrLf & ">>> contato@suporte.example <<<" & vbCrLf & "solicitando registro en nuestro servidor" & vbCrLf & "Informar también el número de serie", vbExclamation, "LLAVE VIRTUAL")
                        End Select
                    Else
                        Select Case XIDI
                            Case "BR"
                                MsgBox("CPF / CNPJ / NIF =" & XCGC & " INVALIDO!", vbCritical, "CHAVE VIRTUAL")
                            Case "EN"
                                MsgBox("KEY=" & XCGC & " INVALID!", vbCritical, "VIRTUAL KEY")
                            Case "FR"
                                MsgBox("CLÉ=" & XCGC & " INVALIDE !", vbCritical, "CLÉ VIRTUELLE")
                            Case "ES"
                                MsgBox("CLAVE =" & XCGC & "¡NO VÁLIDO!", vbCritical, "CLAVE VIRTUAL")
                        End Select
                    End If
                    FLAGH = False
                End If

                ' Success requires all four matches; the message shows the customer name from the
                ' record and the form closes.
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
                    Close()
                Else
                    FLAGH = False
                    Select Case XIDI
                        Case "BR"
                            MsgBox("NÃO HABILITADO!", vbCritical, "CHAVE VIRTUAL")
                        Case "EN"
                            MsgBox("NOT ENABLED!", vbCritical, "VIRTUAL KEY")
                        Case "FR"
                            MsgBox("NON ACTIVÉ !", vbCritical, "CLÉ VIRTUELLE")
                        Case "ES"
                            MsgBox("¡NO HABILITADO!", vbCritical, "CLAVE VIRTUAL")
                    End Select
                    ' On a mismatch the V globals are blanked so that nothing reads the partly
                    ' matching record.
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
                ' When no record is found the V globals are blanked and the typed serial is passed
                ' through XXNSERIE to SUBCONREGISTROVA.
                FLAGH = False
                Select Case XIDI
                    Case "BR"
                        MsgBox("NUMERO DE SERIE NÃO ENCONTRADO!", vbQuestion, "CHAVE VIRTUAL")
                    Case "EN"
                        MsgBox("SERIAL NUMBER NOT FOUND!", vbQuestion, "VIRTUAL KEY")
                    Case "FR"
                        MsgBox("NUMÉRO DE SÉRIE NON TROUVÉ !", vbQuestion, "CLÉ VIRTUELLE")
                    Case "ES"
                        MsgBox("¡NÚMERO DE SERIE NO ENCONTRADO! ", vbQuestion, " CLAVE VIRTUAL ")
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
                XXNSERIE = TXTNSE.Text
                SUBCONREGISTROVA()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fetches the registration record for the serial alone, without the type, and stores the
    ''' response text in the JSON global for SUBHABILITAR to parse.
    ''' </summary>
    Private Sub SUB_JSON()
        Try
            Dim JSURL As String = "https://licencas.example/apiconregistro/" & TXTNSE.Text
            Dim JSrequest As HttpWebRequest = WebRequest.Create(JSURL)
            ' Uses a 15-second timeout, against the 10 seconds of the activation-count request.
            JSrequest.Timeout = 15000
            Dim JSresponse As HttpWebResponse = JSrequest.GetResponse
            Dim JSdataStream As Stream = JSresponse.GetResponseStream()
            Dim reader As New StreamReader(JSdataStream)
            Dim JSresponseFromServer As String = reader.ReadToEnd()
            ' JSON is assigned before the reader is closed, so a later failure in Close still
            ' jumps to the Catch, which resets JSON to empty.
            JSON = JSresponseFromServer
            reader.Close()
            JSresponse.Close()
        Catch
            ' Clearing JSON here makes SUBHABILITAR take its not-found branch after the connection
            ' message, and the V globals are blanked as well.
            JSON = ""
            Select Case XIDI
                Case "BR"
                    MsgBox("Não foi possivel conectar ao servidor." & vbCrLf & "Solicite suporte pelo email: " & "contato@suporte.example" & vbCrLf & "Clique em OK e depois em SAIR. " & vbCrLf & "Teste digitar na linha de comandos: CHAVEVIRTUAL", vbInformation, "CHAVE VIRTUAL")
                Case "EN"
                    MsgBox("Não foi possivel conectar ao servidor." & vbCrLf & "Solicite suporte pelo email: " & "contato@suporte.example", vbInformation, "CHAVE VIRTUAL")
                Case "FR"
                    MsgBox("Não foi possivel conectar ao servidor." & vbCrLf & "Solicite suporte pelo email: " & "contato@suporte.example", vbInformation, "CHAVE VIRTUAL")
                Case "ES"
                    MsgBox("Não foi possivel conectar ao servidor." & vbCrLf & "Solicite suporte pelo email: " & "contato@suporte.example", vbInformation, "CHAVE VIRTUAL")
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
        End Try
    End Sub
End Class
