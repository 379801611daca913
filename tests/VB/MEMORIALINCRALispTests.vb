Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet
Imports MEMORIALINCRA
Imports Microsoft.Win32
Imports Teigha.DatabaseServices
Imports Xunit

' 022's LISP helpers and parcel dialogs; XDRV is a scratch folder holding the helper program where one is run.
Public Class MEMORIALINCRALispTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own command object and its
    ''' own scratch folder.
    ''' </summary>
    Private ReadOnly cm As New ClassMEMORIALINCRA()
    ''' <summary>
    ''' A trailing "/" lets the tests build paths by concatenation, such as xdrv &amp; "p.xml".
    ''' </summary>
    Private ReadOnly xdrv As String = Scratch() & "/"

    Public Sub New()
        ' This makes sure the parent key exists, because the code under test and the assertion on
        ' XCODIGOI open it directly.
        Registry.CurrentUser.CreateSubKey("Software\Valnero").Close()
    End Sub

    ' Copies a built program (and the files it loads) into XDRV\folder, the program under the name the code runs.
    Private Sub Helper(folder As String, name As String, ParamArray files() As String)
        ' An empty folder puts the files in XDRV itself.
        Dim dir = IO.Directory.CreateDirectory(xdrv & folder).FullName
        For Each f In files
            ' Replacing files(0) inside every name renames the program and any file named after
            ' it. For example, "CONSULTAINCRA.exe.config" becomes "CONSULTAINCRA.EXE.config".
            ' File.Copy throws if the file is already there, so each folder is filled only once
            ' per test.
            IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, f), IO.Path.Combine(dir, f.Replace(files(0), name)))
        Next
    End Sub

    Private Function Run(f As Func(Of ResultBuffer, ResultBuffer), ParamArray args() As Object) As Object()
        ' The Teigha ResultBuffer and TypedValue types go to Host's Lisp, which builds the
        ' argument buffer and flattens the reply into plain values. A reply that is a single
        ' string comes back as a one-element array.
        Return Lisp(Of ResultBuffer, TypedValue)(f, args)
    End Function

    Private Function Dialog(Of T As Form)(f As Func(Of ResultBuffer, ResultBuffer), act As Action(Of T), ParamArray args() As Object) As Object()
        Dim r As Object() = Nothing, shown As T = Nothing
        ' r is captured from the start action because the LISP call returns only after the dialog
        ' closes.
        WithDialog(Of T)(Sub() r = Run(f, args), Sub(x)
                                                     shown = x
                                                     act(x)
                                                 End Sub)
        ' If the dialog was never shown, WithDialog has already thrown, so shown is not Nothing
        ' here.
        shown.Dispose() ' (left to Mono's finalizer, a form's Dispose can fail on the finalizer thread)
        Return r
    End Function

    ' The browser stand-in runs apart from the call: waits until it has recorded the URL.
    Private Shared Sub Browsed(url As String)
        Dim log = Environment.GetEnvironmentVariable("BROWSER_LOG")
        ' The check polls for up to 5000 ms and uses the URL as the failure message, so a miss
        ' names the address it waited for.
        Assert.True(Threading.SpinWait.SpinUntil(Function() IO.File.Exists(log) AndAlso IO.File.ReadAllText(log).Contains(url), 5000), url)
    End Sub

    ' (A message box shown by a click is answered by Answering: the dialog's own timer does not run again meanwhile.)
    Private Shared Sub Click(f As Form, name As String)
        ' Find searches nested containers, and index 0 throws when the name is absent.
        CType(f.Controls.Find(name, True)(0), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub FCMEMOXML_writes_the_rows_as_csv()
        ' The row cells start after the four leading elements and the Column element. Row 1 ends
        ' with an empty cell, and row 2 holds a value containing a comma and quotes.
        IO.File.WriteAllText(xdrv & "p.xml", "<Workbook xmlns='urn:schemas-microsoft-com:office:spreadsheet'><A/><B/><C/><D/>" &
            "<Worksheet><Table><Column/><Row><Cell>V1</Cell><Cell>7400000.5</Cell><Cell/></Row><Row><Cell>V2</Cell><Cell>Rio, ""Verde""</Cell></Row></Table></Worksheet></Workbook>")
        ' The function returns the Short 1 on success, and the CSV is written next to the XML with
        ' the .csv extension.
        Assert.Equal(1S, Run(AddressOf cm.FCMEMOMOXML, xdrv & "p.xml")(0))
        ' Row 1's empty last cell adds no trailing comma. Row 2's value Rio, "Verde" is quoted as
        ' a whole and its inner quotes are doubled: "Rio, ""Verde""".
        Assert.Equal({"V1,7400000.5", "V2,""Rio, """"Verde"""""""}, IO.File.ReadAllLines(xdrv & "p.csv"))
    End Sub

    <Fact>
    Public Sub FCMEMOUMAP_and_FCMEMOUMAPX_open_the_map_with_the_marker()
        Assert.Equal(1S, Run(AddressOf cm.FCMEMOMOUMAP, "-46.6", "-23.5")(0))
        ' Both calls report 1 immediately, but the browser is started separately, so the URLs are
        ' awaited afterwards. Only a fragment of the second URL is checked.
        Assert.Equal(1S, Run(AddressOf cm.FCMEMOMOUMAPX, "1", "2")(0))
        Browsed("https://mapas-um.example/apps/Embed/index.html?webmap=YOUR_WEBMAP_ID_1&zoom=true&previewImage=false&scale=true&legendlayers=true&disable_scroll=false&theme=light&marker=-46.6;-23.5;;Ponto%20Indicado;;TOPOCAD2000")
        Browsed("&theme=light&marker=-40.482;-9.44;;")
    End Sub

    <Fact>
    Public Sub FCMEMOMODELOI_waits_for_the_model_program()
        ' Without the model program in XDRV the call returns 0; after Helper copies it and the
        ' libraries it loads, the same call returns 1.
        Assert.Equal(0S, Run(AddressOf cm.FCMEMOMODELOI, xdrv, "a.docx", "b.xlsx")(0))
        Helper("", "5MEMORIAL-MODELO.EXE", "5MEMORIAL-MODELO.exe", "Aspose.Words.dll", "ExcelDataReader.dll", "DocumentFormat.OpenXml.dll", "DocumentFormat.OpenXml.Framework.dll")
        Assert.Equal(1S, Run(AddressOf cm.FCMEMOMODELOI, xdrv, "a.docx", "b.xlsx")(0))
    End Sub

    <Fact>
    Public Sub FCODSVB_fills_the_spreadsheet_from_the_text_file()
        Dim xlsx = xdrv & "m.xlsx"
        ' This builds a minimal workbook with two empty sheets, S1 and S2. The Using block saves
        ' it when the document is disposed.
        Using d = SpreadsheetDocument.Create(xlsx, DocumentFormat.OpenXml.SpreadsheetDocumentType.Workbook)
            Dim wb = d.AddWorkbookPart()
            wb.Workbook = New Workbook(New Sheets())
            For i = 1 To 2
                Dim ws = wb.AddNewPart(Of WorksheetPart)()
                ws.Worksheet = New Worksheet(New SheetData())
                wb.Workbook.Sheets.Append(New Sheet With {.Id = wb.GetIdOfPart(ws), .SheetId = CUInt(i), .Name = "S" & i})
            Next
        End Using
        ' A short data line fails the call but leaves file number 1 closed for the next one.
        IO.File.WriteAllLines(xdrv & "d.txt", {"FL1;NM:Sitio;MUN:Itu;COD:123;ARE:4,5", "P1;a"})
        ' The failing call works on a copy, so m.xlsx is still untouched for the successful call.
        IO.File.Copy(xlsx, xdrv & "m0.xlsx")
        ' The data line "P1;a" has only 2 fields, too few for the row the call fills.
        Assert.ThrowsAny(Of Exception)(Sub() Run(AddressOf cm.FCODSVB, xdrv & "m0.xlsx", xdrv & "d.txt"))
        ' Twelve fields put "LAST" in column L of row 12 on the second sheet.
        IO.File.WriteAllLines(xdrv & "d.txt", {"FL1;NM:Sitio;MUN:Itu;COD:123;ARE:4,5", "P1;a;b;c;d;e;f;g;h;i;j;LAST"})
        Assert.Equal(1S, Run(AddressOf cm.FCODSVB, xlsx, xdrv & "d.txt")(0))
        Using d = SpreadsheetDocument.Open(xlsx, False)
            ' The helper looks up the i-th Sheet element, resolves its part by id, and returns the
            ' text of the cell with that reference. First throws if the cell was never written.
            Dim cell = Function(i As Integer, ref As String) CType(d.WorkbookPart.GetPartById(d.WorkbookPart.Workbook.Sheets.Elements(Of Sheet)(i).Id), WorksheetPart).
                Worksheet.Descendants(Of Cell)().First(Function(c) c.CellReference = ref).InnerText
            ' The header pairs land on the first sheet (NM in B6, MUN in B10, COD in B15, ARE in
            ' B17). "4,5" is kept as text with its comma.
            Assert.Equal({"Sitio", "Itu", "123", "4,5", "P1", "LAST"}, {cell(0, "B6"), cell(0, "B10"), cell(0, "B15"), cell(0, "B17"), cell(1, "A12"), cell(1, "L12")})
        End Using
    End Sub

    ' FormPARCELAINCRA's CONSULTAR for a typed code, then IMPORTAR when it got enabled.
    Private Function Consultar(code As String) As Object()
        ' The helper goes into XDRV\INCRA, where FCPARCELAINCRA looks for it.
        Helper("INCRA", "CONSULTAINCRA.EXE", "CONSULTAINCRA.exe", "CONSULTAINCRA.exe.config", "Newtonsoft.Json.dll")
        Return Dialog(Of FormPARCELAINCRA)(AddressOf cm.FCPARCELAINCRA, Sub(f)
                                                                           f.Controls.Find("TXTCODIGO", True)(0).Text = code
                                                                           ' Answering runs nested inside WithDialog, so Depth
                                                                           ' is above 0 and Messages is not cleared. The tests
                                                                           ' read the consultation's message boxes after Dialog
                                                                           ' returns.
                                                                           Answering(Sub() Click(f, "BTCONSULTAR"))
                                                                           Click(f, "BTIMPORTAR")
                                                                       End Sub, xdrv)
    End Function

    <Fact>
    Public Sub FCPARCELAINCRA_CONSULTAR_unpaid_finds_no_parcel_and_keeps_the_new_code()
        ' The reply is the found flag followed by the typed code; 0 means no parcel was found.
        Assert.Equal({0, "100200300400-11"}, Consultar("100200300400-11"))
        Assert.Equal({"PARCELA NÃO ENCONTARADA"}, Messages)
        ' The code is stored under the parent key even when no parcel is found.
        Assert.Equal("100200300400-11", Registry.CurrentUser.OpenSubKey("Software\Valnero").GetValue("XCODIGOI"))
    End Sub

    <Fact>
    Public Sub FCPARCELAINCRA_CONSULTAR_paid_finds_the_csv_CONSULTAINCRA_wrote()
        Dim web As New Net.WebClient()
        ' These calls set the local test server's state before the command runs: the first
        ' registers 120 "x" characters for this code, and the second switches on the paid case.
        web.UploadString("http://127.0.0.1:8642/_test/incra/200300400500-33", New String("x"c, 120))
        web.UploadString("http://127.0.0.1:8642/_test/paid/incra", "")
        Try
            Assert.Equal({1, "200300400500-33"}, Consultar("200300400500-33"))
        Finally
            ' The DELETE undoes the second upload even when the assertion fails. Without it the
            ' paid state would reach the next test, since the tests run one at a time.
            web.UploadString("http://127.0.0.1:8642/_test/paid/incra", "DELETE", "")
        End Try
        Assert.Equal({"PARCELA CONSULTADA COM SUCESSO!"}, Messages)
    End Sub

    <Fact>
    Public Sub FCPARCELAINCRA_CONSULTAR_without_the_tool_shows_the_error_and_finds_nothing()
        ' No Helper call is made here, so XDRV\INCRA holds no CONSULTAINCRA program and the
        ' consultation fails with a single message.
        Dim r = Dialog(Of FormPARCELAINCRA)(AddressOf cm.FCPARCELAINCRA, Sub(f)
                                                                            f.Controls.Find("TXTCODIGO", True)(0).Text = "300400500600-44"
                                                                            Answering(Sub() Click(f, "BTCONSULTAR"))
                                                                            Click(f, "BTIMPORTAR")
                                                                        End Sub, xdrv)
        Assert.Equal({0, "300400500600-44"}, r)
        Assert.Equal(1, Messages.Count)
    End Sub

    <Fact>
    Public Sub FCPARCELAINCRA_IMPORTAR_opens_for_a_pasted_code_with_its_csv()
        IO.Directory.CreateDirectory(xdrv & "INCRA")
        IO.File.WriteAllText(xdrv & "INCRA/500600700800-22.csv", "x")
        ' The spaces around the pasted code are dropped: the reply carries "500600700800-22",
        ' which is also the name of the CSV that lets IMPORTAR succeed.
        Clipboard.SetText(" 500600700800-22 ")
        Dim r = Dialog(Of FormPARCELAINCRA)(AddressOf cm.FCPARCELAINCRA, Sub(f)
                                                                            Click(f, "BTCOLAR")
                                                                            Click(f, "BTIMPORTAR")
                                                                        End Sub, xdrv)
        Assert.Equal({1, "500600700800-22"}, r)
    End Sub

    <Fact>
    Public Sub FCPARCELA_CONSULTAR_refused_sign_in_finds_no_parcel()
        Helper("SIGEF", "CONSULTASIGEF.EXE", "CONSULTASIGEF.exe")
        Dim r = Dialog(Of FormPARCELASIGEF)(AddressOf cm.FCPARCELA, Sub(f)
                                                                       f.Controls.Find("TXTCODIGO", True)(0).Text = "abc-1"
                                                                       Answering(Sub() Click(f, "BTCONSULTAR"))
                                                                       Click(f, "BTSAIR")
                                                                   End Sub, xdrv)
        Assert.Equal({"PARCELA NÃO ENCONTARADA"}, Messages)
        ' Leaving with SAIR after a refused consultation gives 2 as the first value, with the
        ' typed code.
        Assert.Equal({2, "abc-1"}, r)
    End Sub

    <Fact>
    Public Sub FCPARCELACSV_imports_the_edited_code()
        Helper("SIGEF", "CONSULTASIGEF.EXE", "CONSULTASIGEF.exe")
        For Each s In {"informa", "vertices", "limites"}
            ' Three CSV files named after the new code (informa, vertices, limites) are created.
            IO.File.WriteAllText(xdrv & "SIGEF/new-" & s & ".csv", "x")
        Next
        Dim r = Dialog(Of FormPARCELASIGEFCSV)(AddressOf cm.FCPARCELACSV, Sub(f)
                                                                             f.Controls.Find("TXTCODIGO", True)(0).Text = "new"
                                                                             Click(f, "BTIMPORTAR")
                                                                         End Sub, xdrv, "old")
        Assert.Equal(1S, r(0))
    End Sub

    <Fact>
    Public Sub FCPARCELACSVX_runs_CONSULTASIGEF()
        ' The result is 0 before CONSULTASIGEF is copied into XDRV\SIGEF and 1 afterwards.
        Assert.Equal(0S, Run(AddressOf cm.FCPARCELACSVX, xdrv, "abc-1")(0))
        Helper("SIGEF", "CONSULTASIGEF.EXE", "CONSULTASIGEF.exe")
        Assert.Equal(1S, Run(AddressOf cm.FCPARCELACSVX, xdrv, "abc-1")(0))
    End Sub

    <Fact>
    Public Sub XHEADERWRITER_stops_at_its_outside_program()
        ' The command shows a message box and then throws. Answering collects the text even so,
        ' because Running's Finally only stops the timer and leaves Messages as it is.
        Assert.ThrowsAny(Of Exception)(Sub() Answering(Sub() Run(AddressOf cm.XHEADERWRITER)))
        Assert.StartsWith("D:\PERFIS2000QMDXLS\HEADERWRITER.EXE * ""RELATO_LISTAS.XLSX""", Messages(0))
    End Sub

End Class
