' Exposes CAD commands and LISP-callable functions that connect drawing-side LISP code to modal
' dialogs, external programs, a web map, an XML-to-CSV conversion and a spreadsheet filler. Each
' LISP function reads its inputs by position from the ResultBuffer, and several copy them into
' shared variables such as XDRV, XCODIGO or XARQ. Most return a ResultBuffer whose first item is
' XRETCOD as a 16-bit integer, 1 after success and 0 after a caught failure. The dialog-based
' functions depend on this shared state: they set inputs before the modal form opens and read
' XRETCOD and the code variables only after it closes. External executables are started with an
' elevation request and waited on, so the CAD session blocks until they exit.
Imports System
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.IO
Imports System.Xml
Imports System.Runtime.InteropServices

Imports ZwSoft.ZwCAD.ApplicationServices
Imports ZwSoft.ZwCAD.DatabaseServices
Imports ZwSoft.ZwCAD.EditorInput
Imports ZwSoft.ZwCAD.Geometry
Imports ZwSoft.ZwCAD.Runtime


Public Class ClassMEMORIALINCRA
    Implements ZwSoft.ZwCAD.Runtime.IExtensionApplication

    ''' <summary>
    ''' No work is done at load or unload; the host finds the command and LISP entry points through
    ''' their attributes.
    ''' </summary>
    Public Sub Initialize() Implements ZwSoft.ZwCAD.Runtime.IExtensionApplication.Initialize

    End Sub

    Public Sub Terminate() Implements ZwSoft.ZwCAD.Runtime.IExtensionApplication.Terminate

    End Sub

    ''' <summary>
    ''' Two command names open the same modal form, so both behave identically.
    ''' </summary>
    <CommandMethod("5MEMORIALINCRA")> _
    Public Sub NewCmd1()
        Dim okdlg As New FormMEMORIALINCRA
        ZwSoft.ZwCAD.ApplicationServices.Application.ShowModalDialog(okdlg)
    End Sub

    <CommandMethod("TESTVBNET")> _
    Public Sub NewCmd2()
        Dim okdlg As New FormMEMORIALINCRA
        ZwSoft.ZwCAD.ApplicationServices.Application.ShowModalDialog(okdlg)
    End Sub

    <LispFunction("FCMEMOXML")> _
   Public Function FCMEMOMOXML(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        ' Arguments are read by position outside the Try, so a missing argument raises to the LISP
        ' caller instead of returning 0.
        Dim args As Array = rbfArgs.AsArray()
        Dim acTypValPt, acTypValPt2 As TypedValue
        acTypValPt = args.GetValue(0)
        XARQ = acTypValPt.Value

        Try
            Dim inputFile As String = XARQ
            ' Keeps the input's folder and base name and swaps the extension, so C:\data\lote.xml
            ' becomes C:\data\lote.csv, overwritten if it exists.
            Dim outputFile = Path.Combine(Path.GetDirectoryName(inputFile), Path.GetFileNameWithoutExtension(inputFile)) + ".csv"
            Dim doc As XmlDocument = New XmlDocument()

            doc.Load(inputFile)

            Dim root As XmlElement = doc.DocumentElement
            Dim dadosNodeList As XmlNodeList = root.ChildNodes
            ' Takes the fifth child node (index 4) of the root, then that node's first child, and
            ' iterates its children as rows; if the layout differs, Item returns Nothing, the
            ' access throws, and the Catch returns 0.
            Dim tableNode As XmlNodeList = dadosNodeList.Item(4).ChildNodes.Item(0).ChildNodes
            ' Open the output file
            Dim file As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(outputFile, False)
            ' Process Rows
            For Each rowNode As XmlNode In tableNode
                ' The name match is exact, so nodes with any other name are skipped and produce no
                ' line.
                If (String.Compare(rowNode.Name, "Row") = 0) Then
                    Dim cells As XmlNodeList = rowNode.ChildNodes
                    ' Each cell's InnerText is appended with a comma. TrimEnd then strips every
                    ' trailing comma, so empty trailing cells vanish too: cells a, "", "" give
                    ' "a,,," and then "a".
                    Dim line As String = ""
                    ' Process Cells
                    For Each cellNode As XmlNode In cells
                        ' Write (separate with commas if not just a single cell)
                        line += cellNode.InnerText + ","
                    Next
                    ' Remove trailing commas
                    line = line.TrimEnd(New Char() {","c})
                    file.WriteLine(line)
                End If
            Next
            file.Close()
            ' 1 means the CSV was written; any exception (missing file, malformed XML, unexpected
            ' structure) lands in the Catch and yields 0.
            XRETCOD = 1
        Catch
            XRETCOD = 0
        End Try

        Dim resultbuffer As ResultBuffer = New ResultBuffer(New TypedValue(LispDataType.Int16, XRETCOD))
        FCMEMOMOXML = resultbuffer
    End Function

    <LispFunction("FCMEMOUMAP")> _
    Public Function FCMEMOMOUMAP(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim args As Array = rbfArgs.AsArray()
        Dim acTypValPt, acTypValPt2 As TypedValue
        acTypValPt = args.GetValue(0)
        ' The first two arguments are used as strings and placed unencoded, separated by a
        ' semicolon, in the marker parameter.
        Dim XE As String
        XE = acTypValPt.Value
        acTypValPt2 = args.GetValue(1)
        Dim XN As String
        XN = acTypValPt2.Value
        Try
            Dim uri As String = "https://geomapas.example/apps/Embed/index.html?webmap=WEBMAP_ID"


            uri += "&zoom=true"
            uri += "&previewImage=false"
            uri += "&scale=true"
            uri += "&legendlayers=true"
            uri += "&disable_scroll=false"
            uri += "&theme=light"

            uri += "&marker=" + XE + ";" + XN + ";;Ponto%20Indicado;;TOPOCAD2000"

            ' With UseShellExecute the address goes to the system's default handler, normally the
            ' browser; the call does not wait for it.
            Dim startProcess = New ProcessStartInfo With {
                .FileName = uri,
                .UseShellExecute = True,
                .CreateNoWindow = True,
                .WindowStyle = ProcessWindowStyle.Maximized
            }
            Process.Start(startProcess)
            XRETCOD = 1
        Catch
            XRETCOD = 0
            ' Failure is reported to the user and also returned as 0, so the LISP side can react
            ' too.
            MsgBox("***MAPA NÃO PODE SER ABERTO***", MsgBoxStyle.OkOnly)
        End Try

        Dim resultbuffer As ResultBuffer = New ResultBuffer(New TypedValue(LispDataType.Int16, XRETCOD))
        FCMEMOMOUMAP = resultbuffer
    End Function

    <LispFunction("FCMEMOUMAPX")> _
Public Function FCMEMOMOUMAPX(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        ' Ignores its arguments and always shows the same hard-coded marker position and map
        ' extent.
        Dim XE As String = "-40.482"
        Dim XN As String = "-9.44"

        Try

            Dim uri As String = "http://geomapas2.example/apps/Embed/index.html?webmap=WEBMAP_ID"

            uri += "&extent=-40.6581,-9.5392,-40.2989,-9.341"
            uri += "&zoom=true&previewImage=false&scale=true&search=true&searchextent=true&legendlayers=true&disable_scroll=false&theme=light"
            uri += "&marker=" + XE + ";" + XN + ";;%C3%81rea%20de%20refer%C3%AAncia%20da%20pesquisa%20(TopoCAD2000)XX.;;%C3%81rea%20EstudoX"
            Dim startProcess = New ProcessStartInfo With {
                .FileName = uri,
                .UseShellExecute = True,
                .CreateNoWindow = True,
                .WindowStyle = ProcessWindowStyle.Maximized
            }
            Process.Start(startProcess)
            XRETCOD = 1
        Catch
            XRETCOD = 0
            MsgBox("***MAPA NÃO PODE SER ABERTO***")
        End Try

        Dim resultbuffer As ResultBuffer = New ResultBuffer(New TypedValue(LispDataType.Int16, XRETCOD))
        FCMEMOMOUMAPX = resultbuffer
    End Function

    <LispFunction("FCMEMOMODELOI")> _
    Public Function FCMEMOMODELOI(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim args As Array = rbfArgs.AsArray()
        Dim acTypValPt, acTypValPt2, acTypValPt3 As TypedValue
        acTypValPt = args.GetValue(0)
        XDRV = acTypValPt.Value
        acTypValPt2 = args.GetValue(1)
        XMODDOC = acTypValPt2.Value
        acTypValPt3 = args.GetValue(2)
        XMODXLS = acTypValPt3.Value

        Try
            ' XDRV is expected without a trailing separator here because a backslash is added:
            ' C:\T gives C:\T\5MEMORIAL-MODELO.EXE.
            Dim arq As String = XDRV + "\5MEMORIAL-MODELO.EXE"
            Dim startProcess As New ProcessStartInfo With {
                .FileName = arq
            }
            ' Each path is wrapped in double quotes so spaces survive: C:\a b.docx and C:\c.xlsx
            ' become "C:\a b.docx" "C:\c.xlsx".
            LINHA = """" + XMODDOC + """ " + """" + XMODXLS + """"
            startProcess.Arguments = LINHA
            startProcess.CreateNoWindow = False
            startProcess.WindowStyle = ProcessWindowStyle.Hidden
            ' The runas verb requests elevation; if it is declined, Process.Start throws and the
            ' Catch returns 0.
            startProcess.Verb = "runas"
            ' WaitForExit keeps the LISP call from returning until the external program has
            ' finished.
            Process.Start(startProcess).WaitForExit()
            XRETCOD = 1
        Catch
            XRETCOD = 0
        End Try

        Dim resultbuffer As ResultBuffer = New ResultBuffer(New TypedValue(LispDataType.Int16, XRETCOD))
        FCMEMOMODELOI = resultbuffer
    End Function

    <LispFunction("FCODSVB")> _
    Public Function FCODSVB(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim args As Array = rbfArgs.AsArray()
        Dim acTypValPt, acTypValPt2 As TypedValue
        acTypValPt = args.GetValue(0)
        XARQ1 = acTypValPt.Value
        acTypValPt2 = args.GetValue(1)
        XARQ2 = acTypValPt2.Value


        Dim vtPar(1) As Object
        Dim sURL As String
        Dim oSM As Object
        Dim oDP As Object
        Dim oDoc As Object
        Dim arquivo As String
        Dim linha As String
        Dim partes() As String
        Dim vDADOS As Object
        Dim vDENOMINACAO As String
        Dim vARQ As String
        Dim vMUNICIPIO As String
        Dim vUF As String
        Dim vAREA As String
        Dim sheetidx As Integer
        Dim sheet As Object
        Dim nLINHA As Integer = 11

        ' The first argument is the spreadsheet to fill and save; the second is a
        ' semicolon-separated text file with one header line followed by data lines.
        vARQ = XARQ1
        arquivo = XARQ2


        ' Failures are not caught in this function, so any failure is raised to the LISP caller instead of
        ' returning 0.
        oSM = CreateObject("com.sun.star.ServiceManager")
        oDP = oSM.createInstance("com.sun.star.frame.Desktop")
        sURL = "file:///" + Replace(vARQ, "\", "/")
        oDoc = oDP.loadComponentFromURL(sURL, "_blank", 0, vtPar)

        'Open file for input
        FileOpen(1, arquivo, OpenMode.Input)
        Try
        linha = LineInput(1)

        partes = linha.Split(";")

        vDADOS = oDoc.getSheets.getByIndex(0)
        ' Mid is 1-based, so starting at 4 drops the first three characters of the field: abcDEF
        ' gives DEF. Municipality, UF and area drop four.
        vDENOMINACAO = Mid(partes(1), 4)
        ' getCellByPosition takes zero-based column and row, so (1, 5) is cell B6; the header
        ' values go to B6, B10, B15 and B17 of the first sheet.
        vDADOS.getCellByPosition(1, 5).SetString(vDENOMINACAO)
        vMUNICIPIO = Mid(partes(2), 5)
        vDADOS.getCellByPosition(1, 9).SetString(vMUNICIPIO)
        vUF = Mid(partes(3), 5)
        vDADOS.getCellByPosition(1, 14).SetString(vUF)
        vAREA = Mid(partes(4), 5)
        vDADOS.getCellByPosition(1, 16).SetString(vAREA)

        ' Drops the first two characters of field 0 and uses the rest as a zero-based sheet index:
        ' ab2 selects the third sheet.
        sheetidx = Int(Mid(partes(0), 3))
        sheet = oDoc.getSheets.getByIndex(sheetidx)
        nLINHA = 11
        vDADOS.IsVisible = True
        vDADOS.IsActive = True

        ' Each data line must have at least 12 fields, written to columns A through L; row index
        ' 11 is sheet row 12. A shorter line throws, and the file is still closed by Finally.
        Do Until EOF(1)
            linha = LineInput(1)
            partes = linha.Split(";")
            sheet.getCellByPosition(0, nLINHA).SetString(partes(0))
            sheet.getCellByPosition(1, nLINHA).SetString(partes(1))
            sheet.getCellByPosition(2, nLINHA).SetString(partes(2))
            sheet.getCellByPosition(3, nLINHA).SetString(partes(3))
            sheet.getCellByPosition(4, nLINHA).SetString(partes(4))
            sheet.getCellByPosition(5, nLINHA).SetString(partes(5))
            sheet.getCellByPosition(6, nLINHA).SetString(partes(6))
            sheet.getCellByPosition(7, nLINHA).SetString(partes(7))
            sheet.getCellByPosition(8, nLINHA).SetString(partes(8))
            sheet.getCellByPosition(9, nLINHA).SetString(partes(9))
            sheet.getCellByPosition(10, nLINHA).SetString(partes(10))
            sheet.getCellByPosition(11, nLINHA).SetString(partes(11))

            nLINHA = nLINHA + 1
        Loop
        Finally
            FileClose(1)
        End Try

        ' store writes back to the URL the document was loaded from, and it is reached only if
        ' every line was read.
        oDoc.store()

        XRETCOD = 1

        Dim resultbuffer As ResultBuffer = New ResultBuffer(New TypedValue(LispDataType.Int16, XRETCOD))
        FCODSVB = resultbuffer
    End Function

    <LispFunction("FCPARCELAINCRA")> _
   Public Function FCPARCELAINCRA(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim args As Array = rbfArgs.AsArray()
        Dim acTypValPt As TypedValue
        acTypValPt = args.GetValue(0)
        XDRV = acTypValPt.Value

        Dim okdlg As New FormPARCELAINCRA
        ZwSoft.ZwCAD.ApplicationServices.Application.ShowModalDialog(okdlg)

        ' The caller gets a two-item list: the status and the text code, both read after the
        ' dialog has closed.
        Dim resultbuffer As ResultBuffer = New ResultBuffer(
                            New TypedValue(LispDataType.Int16, XRETCOD),
                            New TypedValue(LispDataType.Text, XCODIGOI))
        FCPARCELAINCRA = resultbuffer
    End Function

    <LispFunction("FCPARCELA")> _
Public Function FCPARCELA(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim args As Array = rbfArgs.AsArray()
        Dim acTypValPt As TypedValue
        acTypValPt = args.GetValue(0)
        XDRV = acTypValPt.Value

        Dim okdlg As New FormPARCELASIGEF
        ZwSoft.ZwCAD.ApplicationServices.Application.ShowModalDialog(okdlg)

        Dim resultbuffer As ResultBuffer = New ResultBuffer(
                            New TypedValue(LispDataType.Int16, XRETCOD),
                            New TypedValue(LispDataType.Text, XCODIGO))
        FCPARCELA = resultbuffer
    End Function

    <LispFunction("FCPARCELACSV")> _
   Public Function FCPARCELACSV(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim args As Array = rbfArgs.AsArray()
        Dim acTypValPt, acTypValPt2 As TypedValue
        acTypValPt = args.GetValue(0)
        XDRV = acTypValPt.Value
        acTypValPt2 = args.GetValue(1)
        XCODIGO = acTypValPt2.Value

        ' XDRV and XCODIGO are assigned before the dialog opens; only the status is returned.
        Dim okdlg As New FormPARCELASIGEFCSV
        ZwSoft.ZwCAD.ApplicationServices.Application.ShowModalDialog(okdlg)

        Dim resultbuffer As ResultBuffer = New ResultBuffer(New TypedValue(LispDataType.Int16, XRETCOD))
        FCPARCELACSV = resultbuffer
    End Function

    <LispFunction("FCPARCELACSVX")> _
   Public Function FCPARCELACSVX(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim args As Array = rbfArgs.AsArray()
        Dim acTypValPt, acTypValPt2 As TypedValue
        acTypValPt = args.GetValue(0)
        XDRV = acTypValPt.Value
        acTypValPt2 = args.GetValue(1)
        XCODIGO = acTypValPt2.Value

        Try
            ' Unlike FCMEMOMODELOI, no separator is added, so XDRV must end with one: C:\T\ gives
            ' C:\T\SIGEF\CONSULTASIGEF.EXE.
            Dim arq As String = XDRV + "SIGEF\CONSULTASIGEF.EXE"

            Dim startProcess As New ProcessStartInfo With {
                    .FileName = arq,
                    .Arguments = XCODIGO,
                    .Verb = "runas"
                }
            Process.Start(startProcess).WaitForExit()
            XRETCOD = 1
        Catch
            XRETCOD = 0
        End Try

        Dim resultbuffer As ResultBuffer = New ResultBuffer(New TypedValue(LispDataType.Int16, XRETCOD))
        FCPARCELACSVX = resultbuffer
    End Function

    <LispFunction("XHEADERWRITER")> _
   Public Function XHEADERWRITER(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        ' Ignores its arguments; the executable path and arguments are fixed, and the command line
        ' is shown before launch.
        Dim arq As String = "D:\PERFIS2000QMDXLS\HEADERWRITER.EXE"
        Dim LINHA As String = """RELATO_LISTAS.XLSX"" ""AAA"" ""BBB"" ""CCC"" 1"
        MsgBox(arq + " * " + LINHA)
        Dim startProcess As New ProcessStartInfo With {
                    .FileName = arq,
                    .Arguments = LINHA,
                    .Verb = "runas"
                }
        ' There is no Try here, so a launch failure or a declined elevation raises to the LISP
        ' caller, and the success message appears whatever the exit code.
        Process.Start(startProcess).WaitForExit()
        XRETCOD = 1
        MsgBox("PARCELA CONSULTADA COM SUCESSO!")

        ' The LISP caller always receives 0; XRETCOD is set to 1 above but not used in this
        ' result.
        Dim resultbuffer As ResultBuffer = New ResultBuffer(New TypedValue(LispDataType.Int16, 0))
        XHEADERWRITER = resultbuffer
    End Function

End Class
