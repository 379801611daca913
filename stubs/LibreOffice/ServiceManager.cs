// Stand-in for LibreOffice's COM server com.sun.star.ServiceManager (not to be had here): only the members
// 022_MEMORIALINCRA's FCODSVB calls, which CreateObject finds by ProgId. The spreadsheet (.xlsx) is
// loaded, filled and stored for real with DocumentFormat.OpenXml; cells are written as inline strings.
using System;
using System.Linq;
using System.Runtime.InteropServices;
using DocumentFormat.OpenXml.Packaging;
using DocumentFormat.OpenXml.Spreadsheet;

namespace LibreOffice
{
    [ProgId("com.sun.star.ServiceManager")]
    public class ServiceManager
    {
        public object createInstance(string name) =>
            name == "com.sun.star.frame.Desktop" ? new Desktop() : throw new COMException(name);
    }

    public class Desktop
    {
        /// <summary>
        /// Frame, flags and load properties are ignored, and only an .xlsx package can be opened,
        /// always read-write; LibreOffice opens any format it can import, as its arguments ask.
        /// </summary>
        public Document loadComponentFromURL(string url, string frame, int flags, object[] args) =>
            new Document(new Uri(url).LocalPath);
    }

    public class Document
    {
        private readonly SpreadsheetDocument doc;
        public Document(string path) { doc = SpreadsheetDocument.Open(path, true); }
        public Sheets getSheets() => new Sheets(doc.WorkbookPart);
        // Writes the file and lets it go (nothing is called on the document after store).
        public void store() => doc.Dispose();
    }

    public class Sheets
    {
        private readonly WorkbookPart book;
        public Sheets(WorkbookPart book) { this.book = book; }
        public Sheet getByIndex(int index)
        {
            var sheet = book.Workbook.Sheets.Elements<DocumentFormat.OpenXml.Spreadsheet.Sheet>().ElementAt(index);
            return new Sheet(((WorksheetPart)book.GetPartById(sheet.Id)).Worksheet.GetFirstChild<SheetData>());
        }
    }

    public class Sheet
    {
        private readonly SheetData data;
        public Sheet(SheetData data) { this.data = data; }
        /// <summary>
        /// Plain flags that change nothing in the file, whereas in LibreOffice setting IsVisible to
        /// false hides the sheet.
        /// </summary>
        public bool IsVisible { get; set; }
        public bool IsActive { get; set; }

        // (column, row), both zero-based, as LibreOffice counts them.
        public Cell getCellByPosition(int column, int row)
        {
            uint r = (uint)row + 1;
            var line = data.Elements<Row>().FirstOrDefault(x => x.RowIndex >= r);
            if (line == null || line.RowIndex != r)
                line = line == null ? data.AppendChild(new Row { RowIndex = r }) : data.InsertBefore(new Row { RowIndex = r }, line);
            string name = "";
            for (int c = column + 1; c > 0; c = (c - 1) / 26) name = (char)('A' + (c - 1) % 26) + name;
            var cell = line.Elements<DocumentFormat.OpenXml.Spreadsheet.Cell>().FirstOrDefault(x => Column(x.CellReference) >= column);
            if (cell == null || cell.CellReference != name + r)
            {
                var added = new DocumentFormat.OpenXml.Spreadsheet.Cell { CellReference = name + r };
                cell = cell == null ? line.AppendChild(added) : line.InsertBefore(added, cell);
            }
            return new Cell(cell);
        }

        private static int Column(string reference) =>
            reference.TakeWhile(char.IsLetter).Aggregate(0, (n, ch) => n * 26 + ch - 'A' + 1) - 1;
    }

    public class Cell
    {
        private readonly DocumentFormat.OpenXml.Spreadsheet.Cell cell;
        public Cell(DocumentFormat.OpenXml.Spreadsheet.Cell cell) { this.cell = cell; }
        public void setString(string text)
        {
            cell.CellValue = null;
            cell.CellFormula = null;
            cell.DataType = CellValues.InlineString;
            cell.InlineString = new InlineString(new Text(text));
        }
    }
}
