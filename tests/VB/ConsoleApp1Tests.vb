Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports S = DocumentFormat.OpenXml.Spreadsheet
Imports W = DocumentFormat.OpenXml.Wordprocessing
Imports Xunit

' 5MEMORIAL-MODELO's Main stops at the licence; the tests begin after it, at ReplaceFunction.
Public Class ConsoleApp1Tests

    ' A .docx with one paragraph per line; "|" splits a line into runs.
    Private Shared Function Docx(folder As String, ParamArray lines() As String) As String
        Dim path = IO.Path.Combine(folder, "modelo.docx")
        Using d = WordprocessingDocument.Create(path, WordprocessingDocumentType.Document)
            d.AddMainDocumentPart().Document = New W.Document(New W.Body(lines.Select(
                Function(l) New W.Paragraph(l.Split("|"c).Select(Function(r) New W.Run(New W.Text(r) With {.Space = SpaceProcessingModeValues.Preserve}))))))
        End Using
        Return path
    End Function

    ' A .xlsx with one sheet per table (Nothing: an empty cell).
    Private Shared Function Xlsx(folder As String, ParamArray sheets()()() As String) As String
        Dim path = IO.Path.Combine(folder, "dados.xlsx")
        Using x = SpreadsheetDocument.Create(path, SpreadsheetDocumentType.Workbook)
            Dim book = x.AddWorkbookPart()
            book.Workbook = New S.Workbook(New S.Sheets())
            For i = 0 To sheets.Length - 1
                Dim part = book.AddNewPart(Of WorksheetPart)()
                part.Worksheet = New S.Worksheet(New S.SheetData(sheets(i).Select(Function(row) New S.Row(row.Select(
                    Function(v) If(v Is Nothing, New S.Cell(), New S.Cell(New S.InlineString(New S.Text(v))) With {.DataType = S.CellValues.InlineString}))))))
                book.Workbook.Sheets.AppendChild(New S.Sheet With {.Id = book.GetIdOfPart(part), .SheetId = CUInt(i + 1), .Name = "P" & i})
            Next
        End Using
        Return path
    End Function

    ' A table: header, rows, and a row with an empty first cell that ends it (its third cell gives each row an
    ' empty cell to stop at, as the code reads a row up to its first empty cell).
    Private Shared Function Rows(count As Integer) As String()()
        Return {New String() {"{V}", "{D}"}}.Concat(Enumerable.Range(1, count).Select(Function(i) New String() {"V" & i, CStr(10 * i)})).
            Concat({New String() {Nothing, Nothing, "fim"}}).ToArray()
    End Function

    <Fact>
    Public Sub Main_stops_at_the_licence()
        Assert.Throws(Of FormatException)(Sub() ConsoleApp1.Module1.Main({"modelo.docx", "dados.xlsx"}))
    End Sub

    <Fact>
    Public Sub ReplaceFunction_fills_values_and_repeats_the_block()
        Dim folder = Scratch()
        ConsoleApp1.Module1.ReplaceFunction(
            Docx(folder, "Memorial de {NO|ME}, area {AREA}", "Inicio em {V}", "<***>", "De {V} segue {D} m", "<***>", "Fim em {V}"),
            Xlsx(folder, {New String() {"{NOME}", "Lote 1"}, New String() {"{AREA}", "300"}}, Rows(5)))
        Assert.Equal(Join({"Memorial de Lote 1, area 300", "Inicio em V1", "", "De V2 segue 10 m", "De V3 segue 20 m", "De V4 segue 30 m", "", "Fim em V5", ""}, vbCr),
                     New Aspose.Words.Document(IO.Path.Combine(folder, "dados.doc")).Range.Text)
    End Sub

    <Fact>
    Public Sub ReplaceFunction_takes_tables_past_103_rows()
        Dim folder = Scratch()
        ConsoleApp1.Module1.ReplaceFunction(Docx(folder, "<***>", "{V}", "<***>"), Xlsx(folder, {New String() {"{X}", "x"}}, Rows(110)))
        Assert.Contains(vbCr & "V107" & vbCr, New Aspose.Words.Document(IO.Path.Combine(folder, "dados.doc")).Range.Text)
    End Sub

End Class
