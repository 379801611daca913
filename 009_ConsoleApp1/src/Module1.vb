' Fills a Word template from a spreadsheet given on the command line, and saves the result as a
' .doc file beside the spreadsheet. Main checks for two arguments (template path, then spreadsheet
' path), sets the Aspose.Words license and passes both paths to ReplaceFunction. ReplaceFunction
' reads the first sheet as find/replace pairs applied to the whole document. It reads the later
' sheets as one table whose first row holds placeholders. The text between the first and last
' "<***>" markers is repeated with each table row's values, and Find_Replace_Evaluator limits
' placeholders before that block to a single replacement.
Imports System
Imports System.IO
Imports Aspose.Words

Imports Aspose.Words.Replacing

Imports System.Text.RegularExpressions
Module Module1
    Dim xlsPath As String = ""
    Dim docPath As String = ""
    Public Sub ReplaceFunction(ByVal TxtDocPath As String, ByVal TxtXlsPath As String)
        '读取xls
        Dim stream As FileStream = File.Open(TxtXlsPath, FileMode.Open, FileAccess.Read)
        Dim excelReader As ExcelDataReader.IExcelDataReader
        excelReader = ExcelDataReader.ExcelReaderFactory.CreateReader(stream)
        Dim iRowCount As Integer = 0
        Dim iColumCount As Integer = 0
        Dim iNumCount As Integer
        ' Holds the cells from the later sheets, with row indexes 0 to 10001 and column indexes 0
        ' to 101, so a larger table overflows the array. replaceCount keeps, for each column, the
        ' next table row to use, and its numbers are stored as strings.
        Dim replaceArry(10001, 101) As String
        Dim replaceCount(101) As String
        Dim OldStrings As New List(Of String)
        Dim NewStrings As New List(Of String)

        ' In the first sheet, column 0 is the text to find and column 1 is its replacement, with
        ' an empty cell becoming an empty string.
        While excelReader.Read()
            OldStrings.Add(excelReader(0).ToString)
            If excelReader(1) Is Nothing Then
                NewStrings.Add("")
            Else
                NewStrings.Add(excelReader(1).ToString)
            End If
        End While

        ' Rows from all later sheets go into one table. A sheet stops at a row whose first cell is
        ' empty, and a row stops at its first empty cell, so iColumCount ends as the width of the
        ' last row read.
        While excelReader.NextResult()
            While excelReader.Read And excelReader.GetValue(0) IsNot Nothing
                iNumCount = 0
                While excelReader.GetValue(iNumCount) IsNot Nothing
                    replaceArry(iRowCount, iNumCount) = excelReader(iNumCount).ToString
                    iNumCount += 1
                    iColumCount = iNumCount
                End While
                iRowCount += 1
            End While
        End While

        '填充单值
        Dim doc As Aspose.Words.Document = New Aspose.Words.Document(TxtDocPath)
        For i = 0 To OldStrings.Count - 1
            doc.Range.Replace(OldStrings(i), NewStrings(i))
        Next

        '分割文档循环部分
        Dim SplitString As String = "<***>"
        Dim docTxt As String = doc.Range.Text
        Dim StartSplitPosition = docTxt.IndexOf(SplitString)
        Dim EndSplitPosition = docTxt.LastIndexOf(SplitString)
        ' Takes the text after the first marker and one more character, up to the last marker.
        ' Without a marker IndexOf gives -1, and the Substring arguments become invalid.
        Dim DetailString As String = docTxt.Substring(StartSplitPosition + SplitString.Length + 1, EndSplitPosition - StartSplitPosition - SplitString.Length - 1)
        For k As Integer = 0 To iColumCount - 1
            Dim options As New FindReplaceOptions()
            options.Direction = FindReplaceDirection.Forward
            options.ReplacingCallback = New Find_Replace_Evaluator()
            Dim HeaderPosition As Integer = doc.Range.Text.IndexOf(replaceArry(0, k))
            ' A placeholder found before the block is filled once from row 1 through the
            ' stop-after-one callback, so its counter starts at 2; otherwise the counter starts at
            ' 1.
            If HeaderPosition > StartSplitPosition Or HeaderPosition < 0 Then
                replaceCount(k) = 1
            Else
                doc.Range.Replace(replaceArry(0, k), replaceArry(1, k), options)
                replaceCount(k) = 2
            End If

        Next
        Dim allstrings As String = ""
        ' Example: with 5 table rows and counters at 2, p runs over 2 and 3, so the copies use
        ' rows 2 and 3 and the counters end at 4.
        For p = 2 To iRowCount - 2
            If p >= replaceCount(0) Then
                Dim Everystrings As String = DetailString
                For m = 0 To iColumCount - 1
                    Everystrings = Everystrings.Replace(replaceArry(0, m), replaceArry(replaceCount(m), m))
                    replaceCount(m) += 1
                Next
                allstrings += Everystrings
            End If
        Next

        doc.Range.Replace(DetailString, allstrings)
        ' Any placeholders still in the document take the row that each counter points to, which
        ' is row 4 in the example above.
        For r = 0 To iColumCount - 1
            doc.Range.Replace(replaceArry(0, r), replaceArry(replaceCount(r), r))
        Next

        ' The markers are removed only after the block has been located by them.
        doc.Range.Replace(SplitString, "")
        ' Drops the extension, so "book.xls" or "book.xlsx" is saved as "book.doc".
        Dim FileName As String = Path.ChangeExtension(TxtXlsPath, Nothing)
        doc.Save(FileName + ".doc")
    End Sub

    Sub Main(args As String())
        If args.Length < 2 Then
            Console.WriteLine("input error!")
            Return
        End If

        Dim data As Byte() = System.Convert.FromBase64String("YOUR_ASPOSE_LICENSE_BASE64")
        Dim ms As MemoryStream = New MemoryStream(data)
        Dim lic As Aspose.Words.License = New Aspose.Words.License()
        lic.SetLicense(ms)
        docPath = args(0)
        xlsPath = args(1)
        ReplaceFunction(docPath, xlsPath)
    End Sub

    '定义原型
    Public Class Find_Replace_Evaluator
        Implements IReplacingCallback
        ' Track how many instances of the search string were encountered.

        Private replaceCnt As Integer = 0

        ' This method is called when an occurrence of the search pattern is found.
        Function Replacing(ByVal args As ReplacingArgs) As ReplaceAction Implements IReplacingCallback.Replacing
            ' Each instance keeps its own count, so a new evaluator for each column lets each
            ' placeholder be replaced once.
            If replaceCnt = 0 Then
                replaceCnt += 1
                ' Replace the first occurrence of the match.
                Return ReplaceAction.Replace
            Else
                ' Stop after the first replacement.
                Return ReplaceAction.Stop
            End If
        End Function
    End Class
End Module
