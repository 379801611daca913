Imports CONFRO2000
Imports GrxCAD.DatabaseServices
Imports Microsoft.Win32
Imports Xunit

''' <summary>
''' These tests drive the CONFRO2000 menu and its functions, checking the registry, the clipboard,
''' the messages and the URLs opened.
''' </summary>
Public Class CONFRO2000Tests

    Private ReadOnly cf As New ClassCONFRO()

    Private Function Run(f As Func(Of ResultBuffer, ResultBuffer), ParamArray args() As Object) As Object()
        Dim r As Object() = Nothing
        ' The result is captured inside the lambda because the lambda cannot return it.
        Answering(Sub() r = Lisp(Of ResultBuffer, TypedValue)(f, args))
        Return r
    End Function

    Private Function Stored() As Object
        ' ?. gives Nothing when the key is missing, so a test fails on the comparison rather than
        ' with an exception.
        Return Registry.CurrentUser.OpenSubKey("Software\Valnero\CONFRO2000")?.GetValue("VXTIPO")
    End Function

    <Fact>
    Public Sub CONFRO2000NET_button_leaves_its_code()
        ' Find with True searches all nested controls, not just the form's direct children.
        WithDialog(Of FRMCONFRO)(AddressOf cf.NewCmd, Sub(f) CType(f.Controls.Find("BTCONFRO5B", True)(0), Button).PerformClick())
        Assert.Equal(51, Stored())
    End Sub

    <Fact>
    Public Sub Closing_the_menu_keeps_the_stored_code()
        WithDialog(Of FRMCONFRO)(AddressOf cf.NewCmd, Sub(f) CType(f.Controls.Find("BTSAIR", True)(0), Button).PerformClick())
        WithDialog(Of FRMCONFRO)(AddressOf cf.NewCmd, Sub(f) f.Close())
        ' Leaving through BTSAIR or closing the window both leave 9 stored.
        Assert.Equal(9, Stored())
    End Sub

    <Fact>
    Public Sub FCCONFROTOPO_copies_the_pair_to_the_clipboard()
        Run(AddressOf cf.FCCONFROTOPO, "7450000", "350000", "3")
        ' The first two texts are joined with a comma in the order given. The third argument does
        ' not appear in the clipboard.
        Assert.Equal("7450000,350000", Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub FCCONFROGEOSERVER_unknown_code_reports_failure()
        ' Code 3 returns 0 as a Short and prints the failure message.
        Assert.Equal(0S, Run(AddressOf cf.FCCONFROGEOSERVER, 3S)(0))
        Assert.Equal({"***MAPA NÃO PODE SER ABERTO***"}, Messages)
    End Sub

    <Fact>
    Public Sub Map_functions_open_the_url_built_from_the_arguments()
        Dim log = Environment.GetEnvironmentVariable("BROWSER_LOG")
        Assert.Equal(1S, Run(AddressOf cf.FCCONFROSICARMICROWMS, "1", "2", "9")(0))
        Assert.Equal(1S, Run(AddressOf cf.FCCONFROGEOSERVER, 1S)(0))
        Assert.Equal(1S, Run(AddressOf cf.FCCONFROUMAP, "-47.9", "-15.8")(0))
        ' Each opened URL is expected in the file named by BROWSER_LOG, ending with a line feed.
        ' Each fragment is polled for up to 5 seconds, since the opening happens outside the test.
        ' In the marker, longitude comes first, as passed.
        For Each url In {"https://mapas-wms-sicar.example/" & vbLf, "https://geoserver.example/", "&marker=-47.9;-15.8;;Ponto%20Indicado;;TOPOCAD2000" & vbLf}
            Assert.True(Threading.SpinWait.SpinUntil(Function() IO.File.Exists(log) AndAlso IO.File.ReadAllText(log).Contains(url), 5000), url)
        Next
    End Sub

End Class
