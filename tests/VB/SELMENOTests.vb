Imports System.Reflection
Imports Autodesk.AutoCAD.DatabaseServices
Imports CHAVEVIRTUAL
Imports Microsoft.Win32
Imports Xunit

' 019 with 004 and 014: the licence client. The licence-server stand-in refuses everything, so each
' job ends in its refusal path. Registration values are the test's own, written before the call.
Public Class SELMENOTests

    ''' <summary>
    ''' Before any test runs, each of the three types is passed to UseTestSettings.
    ''' </summary>
    Shared Sub New()
        For Each part In {GetType(SELMENO.SELMENO), GetType(Module1), GetType(SOLICITACHAVE.FormSOLICITA)}
            UseTestSettings(part)
        Next
    End Sub

    ''' <summary>
    ''' xUnit creates a new class instance for each test, so every test gets its own SELMENO object.
    ''' </summary>
    Private ReadOnly S As New SELMENO.SELMENO
    ''' <summary>
    ''' Runs a Lisp-callable method through the Lisp helper with args as its arguments, with
    ''' Answering given DialogResult.Yes, and returns the result values as an array.
    ''' </summary>
    Private Function L(f As Func(Of ResultBuffer, Object), ParamArray args() As Object) As Object()
        Dim r As Object() = Nothing
        ' The result leaves the lambda through the captured r.
        Answering(Sub() r = Lisp(Of ResultBuffer, TypedValue)(f, args), DialogResult.Yes)
        Return r
    End Function

    Private Shared Function C(f As Form, name As String) As Control
        ' Find with searchAll True reaches nested controls; indexing (0) throws if no control has
        ' the name.
        Return f.Controls.Find(name, True)(0)
    End Function

    Private Shared Sub Registro()
        ' CreateSubKey opens the key or makes it, and Using closes it before the code under test
        ' reads it.
        Using k = Registry.CurrentUser.CreateSubKey("Software\VALNERO")
            k.SetValue("IDVE", "0A2B-3C4D") : k.SetValue("UNAME", "ana") : k.SetValue("CNAME", "PC1")
            k.SetValue("NSERIE", "T123456A") : k.SetValue("IDEV", "T6")
        End Using
    End Sub

    <Fact>
    Public Sub VALNEROCHAVEX_reports_serial_not_found()
        WithDialog(Of SELMENO.FormCHAVEX)(AddressOf S.NewCmdMCX,
            Sub(f)
                C(f, "TXTNSE").Text = "T123456"
                ' Messages keeps each shown message in order, so the assertion also fixes that the
                ' raw reply comes before the form's own text.
                CType(C(f, "BTVERIFICAR"), Button).PerformClick()
            End Sub)
        Assert.Equal({"NÃO ENCONTRADOXX", "NUMERO DE SERIE NÃO ENCONTRADO!"}, Messages)
    End Sub

    ' GRHKEYLM.EXE is an outside program; a script of that name on PATH stands in for it here.
    <Fact>
    Public Sub APIGRHKEYLM_runs_the_key_program_and_waits_for_it()
        Dim dir = Scratch(), path = Environment.GetEnvironmentVariable("PATH")
        ' The script sleeps one second before touching ran, so the file exists right after the
        ' command returns only if the command waited for the process.
        IO.File.WriteAllText(dir & "/GRHKEYLM.EXE", "#!/bin/sh" & vbLf & "sleep 1; touch '" & dir & "/ran'" & vbLf)
        ' WaitForExit makes sure the file is executable before the command tries to start it.
        Diagnostics.Process.Start("chmod", "+x " & dir & "/GRHKEYLM.EXE").WaitForExit()
        ' Putting the scratch directory first on PATH makes this script the first program found
        ' under that name.
        Environment.SetEnvironmentVariable("PATH", dir & ":" & path)
        Try
            S.NewCmdAPIGRHKEYLM()
        Finally
            ' PATH is restored in Finally so later tests see the original even if the command
            ' throws.
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
        Assert.True(IO.File.Exists(dir & "/ran"))
    End Sub

    <Fact>
    Public Sub SELMENOSOLICITA_reports_no_registration_found()
        Registro()
        WithDialog(Of SOLICITACHAVE.FormSOLICITA)(AddressOf S.NewCmdAPISOLICITA,
            Sub(f)
                C(f, "TXTCGC").Text = "12.345.678/0001-95"
                ' Only one message is shown on this path, the server's not-found text.
                CType(C(f, "BTSOLICITAR"), Button).PerformClick()
            End Sub)
        Assert.Equal({"NÃO ENCONTRADO NENHUM REGISTRO"}, Messages)
    End Sub

    <Fact>
    Public Sub SELMENO_command_is_not_registered()
        Registro()
        S.NewCmdAPI()
        ' The command reports through RETCOD rather than a message, and the test expects 2.
        Assert.Equal(2, RETCOD)
    End Sub

    <Fact>
    Public Sub APIGERINS_lists_no_installation()
        WithDialog(Of SELMENO.FormGERINS)(AddressOf S.NewCmdAPIGERINS,
            Sub(f)
                ' With nothing listed, the remove button starts disabled.
                Assert.Equal(0, CType(C(f, "LSTLISTAINS"), ListBox).Items.Count)
                Assert.False(C(f, "BTREMOVE").Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub FormGERINS_sends_the_computer_name_without_the_X_mark()
        Dim r As Object() = Nothing
        WithDialog(Of SELMENO.FormGERINS)(Sub() r = L(AddressOf S.VALNEROFTPGERINS, "T123456A", "BR"),
            Sub(f)
                Dim lst = CType(C(f, "LSTLISTAINS"), ListBox)
                ' Rows have the form "serial * user * computer"; the trailing -X on the computer
                ' name must not reach VCNAME.
                lst.Items.Add("T123456A * ana * PC1-X")
                lst.SelectedIndex = 0
                ' Control.OnClick is protected, so reflection raises the click event the form
                ' handles.
                GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lst, {EventArgs.Empty})
                ' PerformClick does nothing on a disabled button, so it is enabled by hand first.
                C(f, "BTREMOVE").Enabled = True
                CType(C(f, "BTREMOVE"), Button).PerformClick()
            End Sub)
        Assert.Equal("PC1", VCNAME)
        ' The Lisp result is still OKX although the removal was refused.
        Assert.Equal({"OKX"}, r)
        Assert.Equal("T123456A * NÃO ENCONTRADO E NÃO DELETADO *", Messages.Last())
    End Sub

    <Fact>
    Public Sub FormGERINS_removes_the_row_picked_with_the_keys()
        WithDialog(Of SELMENO.FormGERINS)(Sub() L(AddressOf S.VALNEROFTPGERINS, "T123456A", "BR"),
            Sub(f)
                Dim lst = CType(C(f, "LSTLISTAINS"), ListBox)
                lst.Items.AddRange({"T123456A * ana * PC1", "T123456A * ana * PC2"})
                lst.SelectedIndex = 0
                GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lst, {EventArgs.Empty})
                ' The selection moves after the click, and VCNAME comes out as PC2, so the row
                ' removed is the one selected when the button is pressed.
                lst.SelectedIndex = 1
                C(f, "BTREMOVE").Enabled = True
                CType(C(f, "BTREMOVE"), Button).PerformClick()
            End Sub)
        Assert.Equal("PC2", VCNAME)
    End Sub

    <Fact>
    Public Sub TESTEAPI_shows_the_server_reply()
        ' The server's reply is shown unchanged as the only message.
        Answering(AddressOf S.NewCmdATESTEAPI)
        Assert.Equal({"{}"}, Messages)
    End Sub

    <Fact>
    Public Sub FIREWALLAPI_reaches_the_server_but_is_not_registered()
        Registro()
        WithDialog(Of SELMENO.FormFireWall)(AddressOf S.NewfirewallAPI,
            Sub(f)
                ' The label joins the NSERIE, UNAME and CNAME values written by Registro with " *
                ' ".
                Assert.Equal("T123456A * ana * PC1", C(f, "LBLID").Text)
                CType(C(f, "BTTESTAR"), Button).PerformClick()
            End Sub)
        Assert.Equal({"CONECTADO AO SERVIDOR." & vbNewLine & "NÃO REGISTRADO."}, Messages)
    End Sub

    <Fact>
    Public Sub VALNERO_DESABILITA_deletes_the_key()
        Registro()
        Assert.Equal({"OKX"}, L(AddressOf S.VALNERODESABILITA))
        ' After the command, the key can no longer be opened.
        Assert.Null(Registry.CurrentUser.OpenSubKey("Software\Valnero"))
        Assert.Equal({"TOPOCAD2000 DESABILITADO COM SUCESSO!"}, Messages)
    End Sub

    <Fact>
    Public Sub LFTESTE1_and_LFTESTE2_return_the_same_list()
        ' For the same argument both methods must give this same five-item result.
        Assert.Equal({Nothing, 1, "A", "OK", Nothing}, L(AddressOf S.LFTESTE1, "A"))
        Assert.Equal(L(AddressOf S.LFTESTE1, "A"), L(AddressOf S.LFTESTE2, "A"))
    End Sub

    <Fact>
    Public Sub LFCAPTCHA_returns_the_typed_text()
        Dim r As Object() = Nothing
        WithDialog(Of SELMENO.FormCAPTCHA)(Sub() r = L(AddressOf S.LFCAPTCHA, "X7K2"),
            Sub(f)
                ' The label shows the code passed in as its text.
                Assert.Equal("X7K2", C(f, "LBLIMG").Text)
                C(f, "TXTTXT").Text = "x7k2"
                CType(C(f, "BTOK"), Button).PerformClick()
            End Sub)
        ' The typed text comes back as typed, lower case included, with no comparison against the
        ' code.
        Assert.Equal({"x7k2"}, r)
    End Sub

    <Fact>
    Public Sub SELMENOEXE_reaches_the_server()
        ' This path shows no message at all.
        Assert.Equal({"OK"}, L(AddressOf S.SELMENOEXE, "V6"))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub SELMENOCHAVEVIRTUAL_serial_not_found_on_the_server()
        Registro()
        Dim r As Object() = Nothing
        WithDialog(Of SELMENO.FormCHAVEVIRTUAL)(Sub() r = L(AddressOf S.SELMENOCHAVEVIRTUAL, "X", "V16", "BR"),
            Sub(f)
                C(f, "TXTNSE").Text = "T123456" : C(f, "TXTTIPO").Text = "A"
                C(f, "TXTEMAIL").Text = "ana@x.example" : C(f, "TXTCGC").Text = "123456789"
                CType(C(f, "BTHABILITAR"), Button).PerformClick()
            End Sub)
        Assert.Equal({"NUMERO DE SERIE NÃO ENCONTRADO!", "NÃO ENCONTRADOXX"}, Messages)
        ' The refused activation still returns nine items, seven of them empty strings.
        Assert.Equal({Nothing, "", "", "", "", "", "", "", Nothing}, r)
    End Sub

    <Fact>
    Public Sub FormCHAVEVIRTUAL_local_checks()
        Registro()
        WithDialog(Of SELMENO.FormCHAVEVIRTUAL)(Sub() L(AddressOf S.SELMENOCHAVEVIRTUAL, "X", "V16", "BR"),
            Sub(f)
                ' Try1 fills the four fields and presses the button, so each call below yields one
                ' message, in order.
                Dim Try1 = Sub(nse As String, tipo As String, email As String, cgc As String)
                               C(f, "TXTNSE").Text = nse : C(f, "TXTTIPO").Text = tipo
                               C(f, "TXTEMAIL").Text = email : C(f, "TXTCGC").Text = cgc
                               CType(C(f, "BTHABILITAR"), Button).PerformClick()
                           End Sub
                ' The calls give, in turn: T120000 invalid, T12 asked for again, type D refused,
                ' empty type, empty email, then the four-digit CGC refused.
                Try1("T120000", "A", "", "")
                Try1("T12", "A", "", "")
                Try1("T123456", "D", "", "")
                Try1("T123456", "", "", "")
                Try1("T123456", "A", "", "")
                Try1("T123456", "A", "ana@x.example", "1234")
            End Sub)
        Assert.Equal({"NUMERO DE SERIE INVALIDO!", "Informe o Numero de Serie!*****",
                      "Licença TIPO = D não pode ser ativada por Chave Virtual, somente Pendrivelock!",
                      "Informe o Tipo!", "Informe o Email!", "Informe o CPF ou CNPJ ou NIF!"}, Messages)
    End Sub

    <Fact>
    Public Sub SELMENOVERINSE_finds_no_record()
        Dim r = L(AddressOf S.SELMENOVERINSE, "T123456")
        ' Item 1 of the result is the status, 2 here, along with the not-found message.
        Assert.Equal(2, r(1))
        Assert.Equal({"NÃO ENCONTRADOXX"}, Messages)
    End Sub

    <Fact>
    Public Sub SELMENOUSU_is_not_ok()
        Assert.Equal({Nothing, 0, "NÃO OK", Nothing}, L(AddressOf S.SELMENOUSU, "T123456A", "ana", "PC1"))
    End Sub

    <Fact>
    Public Sub SELMENODTH_finds_no_record()
        Assert.Equal(2, L(AddressOf S.SELMENODTH, "T123456A", "ana", "PC1")(1))
    End Sub

    <Fact>
    Public Sub SELMENOINS_install_is_refused()
        ' Refused installs give 0 in item 1, unlike the 2 the not-found calls return.
        Assert.Equal(0, L(AddressOf S.SELMENOINS, "T123456A", "ana", "PC1", "A", "1", "V16")(1))
    End Sub

    <Fact>
    Public Sub SELMENOTOTINS_counts_no_installation()
        ' The count of installations comes back as 0 between the two Nothing items.
        Assert.Equal({Nothing, 0, Nothing}, L(AddressOf S.SELMENOTOTINS, "T123456A"))
    End Sub

    <Fact>
    Public Sub SELMENOINS000_install_is_refused()
        Assert.Equal(0, L(AddressOf S.SELMENOINS000, "T123456A", "ana", "PC1", "1", "V16")(1))
    End Sub

    <Fact>
    Public Sub SELMENOTXT_finds_no_record()
        Assert.Equal({Nothing, 2, "", "", Nothing}, L(AddressOf S.SELMENOTXT, "T123456A", "1"))
    End Sub

    <Fact>
    Public Sub SELMENOATU_finds_no_record()
        Assert.Equal({Nothing, 2, "T123456A", "", "", "", Nothing}, L(AddressOf S.SELMENOATU, "T123456A"))
    End Sub

    <Fact>
    Public Sub SELMENONREG_answers_OK_whatever_the_server_says()
        Assert.Equal({"OK"}, L(AddressOf S.SELMENONREG, "T123456A", "ana", "PC1", "A"))
    End Sub

    <Fact>
    Public Sub SELMENOLISINS_lists_nothing()
        ' Only the status 2 comes back, with no Nothing items around it.
        Assert.Equal({2}, L(AddressOf S.SELMENOLISINS, "T123456A"))
    End Sub

    <Fact>
    Public Sub SELMENODELINS_returns_the_reply_as_an_Int16()
        Dim r = L(AddressOf S.SELMENODELINS, "T123456A", "ana", "PC1")
        ' CObj(0S) makes Equal require an Int16 zero, since boxed values of different numeric
        ' types are not equal.
        Assert.Equal(CObj(0S), r(1))
        ' The serial and the reply are shown as two separate messages.
        Assert.Equal({"T123456A", "0"}, Messages)
    End Sub

End Class
