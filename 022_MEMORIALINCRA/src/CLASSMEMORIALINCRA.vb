' Registers a BricsCAD extension with two commands and a set of LISP-callable functions. Both
' commands write default registry values and then open the same modal form. Most LISP functions
' copy their positional arguments into shared fields such as XDRV, XCODIGO and XARQ, then do one
' job: turn an XML spreadsheet into CSV, open a web map in the browser, run an external program
' and wait for it, fill a spreadsheet through LibreOffice, or show a form. Each sets XRETCOD to 1
' when its work completes or 0 when an exception is caught, and returns the code to LISP as a
' 16-bit integer.
Imports System
Imports Bricscad.ApplicationServices
Imports Bricscad.MenuBar
Imports Bricscad.PlottingServices
Imports Teigha.Runtime
Imports Teigha.Colors
Imports Teigha.DatabaseServices
Imports Bricscad.Windows
Imports Bricscad.EditorInput
Imports Teigha.Geometry

Public Class ClassMEMORIALINCRA
    Implements IExtensionApplication

    Sub Initialize() Implements IExtensionApplication.Initialize

    End Sub

    Public Sub Terminate() Implements IExtensionApplication.Terminate

    End Sub

    ''' <summary>
    ''' Runs INSTALACAO before the form opens, so the registry values exist by the time the dialog
    ''' starts.
    ''' </summary>
    <CommandMethod("5MEMORIALINCRA")> _
  Public Sub NewCmd1()
        INSTALACAO()
        ' Shown modally, so the command does not return until the dialog is closed.
        Dim F As New FormMEMORIALINCRA
        Application.ShowModalDialog(F)
    End Sub

    ''' <summary>
    ''' Does exactly what 5MEMORIALINCRA does.
    ''' </summary>
    <CommandMethod("TESTVBNET")> _
    Public Sub NewCmd2()
        INSTALACAO()
        Dim F As New FormMEMORIALINCRA
        Application.ShowModalDialog(F)
    End Sub

    ' The values an installation writes (CAD version, install folder), written once as the installer does.
    Private Sub INSTALACAO()
        ' CreateSubKey opens the key or creates it if absent, and a value is written only when
        ' missing, so values already present are kept across runs.
        Using k = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(MICREG)
            If k.GetValue("CADV") Is Nothing Then k.SetValue("CADV", "BRICSCAD")
        End Using
        Using k = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(MEMREG)
            If k.GetValue("VXDRV") Is Nothing Then
                ' Folder of the loaded assembly with a trailing separator, so a file name can be
                ' appended by plain concatenation.
                Dim drv As String = IO.Path.GetDirectoryName(GetType(FormMEMORIALINCRA).Assembly.Location) & IO.Path.DirectorySeparatorChar
                k.SetValue("VXDRV", drv)
                k.SetValue("VXDRVT", drv)
            End If
        End Using
    End Sub


    ''' <summary>
    ''' Argument 0 is the path of the XML file. The CSV goes beside it under the same name, so
    ''' "C:\dados\lista.xml" becomes "C:\dados\lista.csv".
    ''' </summary>
    <LispFunction("FCMEMOXML")> _
    Public Function FCMEMOMOXML(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim Args As Array = rbfArgs.AsArray
        Dim xrbf As TypedValue = Args(0)
        XARQ = xrbf.Value
        Try
            Dim pathoXML As String
            pathoXML = XARQ
            Dim pathcXML As String
            pathcXML = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(pathoXML), System.IO.Path.GetFileNameWithoutExtension(pathoXML)) & ".csv"
            Dim xml As New Xml.XmlDocument
            xml.Load(pathoXML)
            Dim rootnode As Xml.XmlNodeList = xml.DocumentElement.ChildNodes
            Dim sheetdados As Object
            ' Rows are taken from the children of the first child of the root's fifth child. A
            ' file whose elements are ordered differently fails here and returns 0.
            sheetdados = rootnode.Item(4).ChildNodes.Item(0).ChildNodes
            ' False overwrites any existing CSV instead of appending to it.
            Dim myfile As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(pathcXML, False)
            For Each nnode As Xml.XmlNode In sheetdados
                ' Only elements named "Row" become CSV lines; every other child is skipped.
                If String.Compare(nnode.Name, "Row") = 0 Then
                    Dim celulas As Object
                    celulas = nnode.ChildNodes
                    Dim wcsv As String
                    wcsv = ""
                    For Each celula As Xml.XmlNode In celulas
                        ' A cell holding a comma or a quote is written in quotes, its own quotes
                        ' doubled, so that it stays one column; other cells are written as they are.
                        Dim texto As String = celula.InnerText
                        If texto.Contains(",") Or texto.Contains("""") Then texto = """" & texto.Replace("""", """""") & """"
                        wcsv = wcsv & texto & ","
                    Next
                    wcsv = wcsv.TrimEnd(",")
                    myfile.WriteLine(wcsv)
                End If
            Next
            myfile.Close()
            ' Reached only if loading, reading and writing all succeeded; any exception lands in
            ' the Catch and returns 0.
            XRETCOD = 1
        Catch exception As System.Exception
            XRETCOD = 0
        End Try

        Dim result As New ResultBuffer()
        result.Add(New TypedValue(LispDataType.Int16, XRETCOD))
        FCMEMOMOXML = result
    End Function

    ''' <summary>
    ''' Arguments 0 and 1 are the X and Y coordinates as text. They are placed unchanged in the
    ''' marker parameter as "X;Y", followed by a fixed label.
    ''' </summary>
    <LispFunction("FCMEMOUMAP")> _
 Public Function FCMEMOMOUMAP(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim Args As Array = rbfArgs.AsArray
        Dim xrbf As TypedValue = Args(0)
        Dim X As String = xrbf.Value
        Dim xrbf1 As TypedValue = Args(1)
        Dim Y As String = xrbf1.Value
        Try
            Dim strUrl As String = "https://mapas-um.example/apps/Embed/index.html?webmap=YOUR_WEBMAP_ID_1"
            strUrl += "&zoom=true"
            strUrl += "&previewImage=false"
            strUrl += "&scale=true"
            strUrl += "&legendlayers=true"
            strUrl += "&disable_scroll=false"
            strUrl += "&theme=light"
            strUrl += "&marker=" + X + ";" + Y
            strUrl += ";;Ponto%20Indicado;;TOPOCAD2000"
            ' With UseShellExecute the URL is handed to the operating system, which opens it in
            ' the default browser.
            Dim wi As New ProcessStartInfo
            wi.FileName = strUrl
            wi.UseShellExecute = True
            wi.CreateNoWindow = True
            wi.WindowStyle = ProcessWindowStyle.Maximized
            Process.Start(wi)
            XRETCOD = 1
        Catch exception As System.Exception
            XRETCOD = 0
            MsgBox("***MAPA NÃO PODE SER ABERTO***")
        End Try

        Dim result As New ResultBuffer()
        result.Add(New TypedValue(LispDataType.Int16, XRETCOD))
        FCMEMOMOUMAP = result
    End Function

    ''' <summary>
    ''' Ignores its arguments: the marker coordinates, extent and label are all fixed in the code.
    ''' </summary>
    <LispFunction("FCMEMOUMAPX")> _
     Public Function FCMEMOMOUMAPX(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim X As String
        Dim Y As String
        X = "-40.482"
        Y = "-9.44"
        Try
            Dim strUrl As String = "http://mapas-dois.example/apps/Embed/index.html?webmap=YOUR_WEBMAP_ID_2"
            strUrl += "&extent=-40.6581,-9.5392,-40.2989,-9.341"
            strUrl += "&zoom=true&previewImage=false&scale=true&search=true&searchextent=true&legendlayers=true&disable_scroll=false&theme=light"
            strUrl += "&marker=" + X + ";" + Y + ";;%C3%81rea%20de%20refer%C3%AAncia%20da%20pesquisa%20(TopoCAD2000)XX.;;%C3%81rea%20EstudoX"
            Dim wi As New ProcessStartInfo
            wi.FileName = strUrl
            wi.UseShellExecute = True
            wi.CreateNoWindow = True
            wi.WindowStyle = ProcessWindowStyle.Maximized
            Process.Start(wi)
            XRETCOD = 1
        Catch exception As System.Exception
            XRETCOD = 0
            MsgBox("***MAPA NÃO PODE SER ABERTO***")
        End Try

        Dim result As New ResultBuffer()
        result.Add(New TypedValue(LispDataType.Int16, XRETCOD))
        FCMEMOMOUMAPX = result
    End Function

    ''' <summary>
    ''' Arguments are the program folder, then two file paths that are passed on to
    ''' 5MEMORIAL-MODELO.EXE in that folder.
    ''' </summary>
    <LispFunction("FCMEMOMODELOI")> _
  Public Function FCMEMOMODELOI(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim Args As Array = rbfArgs.AsArray
        Dim xrbf As TypedValue = Args(0)
        XDRV = xrbf.Value
        Dim xrbf1 As TypedValue = Args(1)
        XMODDOC = xrbf1.Value
        Dim xrbf2 As TypedValue = Args(2)
        XMODXLS = xrbf2.Value
        Try
            Dim filename As String = IO.Path.Combine(XDRV, "5MEMORIAL-MODELO.EXE")
            Dim psi As New ProcessStartInfo
            psi.FileName = filename
            ' Each path is wrapped in quotes so paths with spaces stay one argument. For example,
            ' "a b.docx" and "c.xlsx" give the line "a b.docx" "c.xlsx" with both quoted.
            LINHA = """" + XMODDOC + """" + " " + """" + XMODXLS + """"
            psi.Arguments = LINHA
            psi.CreateNoWindow = False
            psi.WindowStyle = ProcessWindowStyle.Hidden
            ' "runas" asks Windows for elevation. WaitForExit then blocks CAD until the program
            ' ends, and a refused prompt or a missing program returns 0.
            psi.Verb = "runas"
            Process.Start(psi).WaitForExit()
            XRETCOD = 1
        Catch exception As System.Exception
            XRETCOD = 0
        End Try
        Dim result As New ResultBuffer()
        result.Add(New TypedValue(LispDataType.Int16, XRETCOD))
        FCMEMOMODELOI = result
    End Function

    ''' <summary>
    ''' Argument 0 is the spreadsheet to fill and argument 1 is a semicolon-separated text file. The
    ''' spreadsheet is opened through LibreOffice's UNO service manager and saved in place.
    ''' </summary>
    <LispFunction("FCODSVB")> _
            Public Function FCODSVB(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim Args As Array = rbfArgs.AsArray
        Dim xrbf As TypedValue = Args(0)
        XARQ1 = xrbf.Value
        Dim xrbf1 As TypedValue = Args(1)
        XARQ2 = xrbf1.Value

        Dim args3(1) As Object
        Dim arquivo As String
        Dim arquivoi As String
        arquivo = XARQ1
        arquivoi = XARQ2
        Dim oServiceManager As Object
        Dim oDesktop As Object
        Dim oDoc As Object
        ' COM is late-bound and nothing here is caught, so a missing LibreOffice or a bad file
        ' raises into CAD.
        oServiceManager = CreateObject("com.sun.star.ServiceManager")
        oDesktop = oServiceManager.createInstance("com.sun.star.frame.Desktop")
        ' Backslashes become forward slashes to build a file URL. The empty two-slot array passes
        ' no load properties.
        oDoc = oDesktop.loadComponentFromURL("file:///" & Replace(arquivo, "\", "/"), "_blank", 0, args3)
        FileOpen(1, arquivoi, OpenMode.Input)
        Try
        Dim linha As String
        ' The first line is a header. Its field 0 picks the target sheet, and fields 1 to 4 fill
        ' column B of the first sheet.
        linha = LineInput(1)
        Dim partes() As String
        partes = linha.Split(";")
        Dim sheet0 As Object
        sheet0 = oDoc.getSheets().getByIndex(0)
        ' Mid is 1-based, so Mid(s, 4) drops the first three characters and Mid(s, 5) the first
        ' four. Positions are zero-based, so (1,5) is cell B6.
        sheet0.getCellByPosition(1, 5).SetString(Mid(partes(1), 4))
        sheet0.getCellByPosition(1, 9).SetString(Mid(partes(2), 5))
        sheet0.getCellByPosition(1, 14).SetString(Mid(partes(3), 5))
        sheet0.getCellByPosition(1, 16).SetString(Mid(partes(4), 5))
        Dim sheetidx As Integer
        ' Drops the first two characters of field 0 and takes the rest as a zero-based sheet
        ' index; for example, "XX3" selects the fourth sheet.
        sheetidx = Int(Mid(partes(0), 3))
        Dim sheet As Object
        sheet = oDoc.getSheets().getByIndex(sheetidx)
        Dim pr As Integer
        pr = 11
        sheet0.IsVisible = True
        sheet0.IsActive = True
        ' Each later line fills columns A to L, starting at zero-based row 11 (row 12) and moving
        ' down one row per line. A line with fewer than twelve fields raises an exception.
        While Not EOF(1)
            linha = LineInput(1)
            partes = linha.Split(";")
            sheet.getCellByPosition(0, pr).SetString(partes(0))
            sheet.getCellByPosition(1, pr).SetString(partes(1))
            sheet.getCellByPosition(2, pr).SetString(partes(2))
            sheet.getCellByPosition(3, pr).SetString(partes(3))
            sheet.getCellByPosition(4, pr).SetString(partes(4))
            sheet.getCellByPosition(5, pr).SetString(partes(5))
            sheet.getCellByPosition(6, pr).SetString(partes(6))
            sheet.getCellByPosition(7, pr).SetString(partes(7))
            sheet.getCellByPosition(8, pr).SetString(partes(8))
            sheet.getCellByPosition(9, pr).SetString(partes(9))
            sheet.getCellByPosition(10, pr).SetString(partes(10))
            sheet.getCellByPosition(11, pr).SetString(partes(11))
            pr = pr + 1
        End While
        Finally
            ' File number 1 is closed even when reading or writing fails, but that exception still
            ' propagates to CAD.
            FileClose(1)
        End Try
        ' Saves over the opened file. XRETCOD is set to 1 only if nothing above threw.
        oDoc.store()
        XRETCOD = 1  'RETORNO CORRETO
        Dim result As New ResultBuffer()
        result.Add(New TypedValue(LispDataType.Int16, XRETCOD))
        FCODSVB = result
    End Function

    ''' <summary>
    ''' Stores argument 0 in XDRV before opening the form. Afterwards it returns XRETCOD and
    ''' XCODIGOI as they stand when the dialog closes.
    ''' </summary>
    <LispFunction("FCPARCELAINCRA")> _
  Public Function FCPARCELAINCRA(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim Args As Array = rbfArgs.AsArray
        Dim xrbf As TypedValue = Args(0)
        XDRV = xrbf.Value
        Dim F As New FormPARCELAINCRA
        Application.ShowModalDialog(F)
        Dim result As New ResultBuffer()
        result.Add(New TypedValue(LispDataType.Int16, XRETCOD))
        result.Add(New TypedValue(LispDataType.Text, XCODIGOI))  'RETORNA PARA O LISP O CODIGO DA PARCELA
        FCPARCELAINCRA = result
    End Function

    ''' <summary>
    ''' Same pattern as FCPARCELAINCRA, but opens FormPARCELASIGEF and returns XCODIGO as the second
    ''' value.
    ''' </summary>
    <LispFunction("FCPARCELA")> _
 Public Function FCPARCELA(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim Args As Array = rbfArgs.AsArray
        Dim xrbf As TypedValue = Args(0)
        XDRV = xrbf.Value
        Dim F As New FormPARCELASIGEF
        Application.ShowModalDialog(F)
        Dim result As New ResultBuffer()
        result.Add(New TypedValue(LispDataType.Int16, XRETCOD))
        result.Add(New TypedValue(LispDataType.Text, XCODIGO))  'RETORNA PARA O LISP O CODIGO DA PARCELA
        FCPARCELA = result
    End Function

    ''' <summary>
    ''' Fills XDRV and XCODIGO from arguments 0 and 1 before the form opens. It returns only
    ''' XRETCOD, read after the dialog closes.
    ''' </summary>
    <LispFunction("FCPARCELACSV")> _
 Public Function FCPARCELACSV(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim Args As Array = rbfArgs.AsArray
        Dim xrbf As TypedValue = Args(0)
        XDRV = xrbf.Value
        Dim xrbf1 As TypedValue = Args(1)
        XCODIGO = xrbf1.Value
        Dim F As New FormPARCELASIGEFCSV
        Application.ShowModalDialog(F)
        Dim result As New ResultBuffer()
        result.Add(New TypedValue(LispDataType.Int16, XRETCOD))  'RETORNA PARA O LISP 
        FCPARCELACSV = result
    End Function

    <LispFunction("FCPARCELACSVX")> _
Public Function FCPARCELACSVX(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        Dim Args As Array = rbfArgs.AsArray
        Dim xrbf As TypedValue = Args(0)
        XDRV = xrbf.Value
        Dim xrbf1 As TypedValue = Args(1)
        XCODIGO = xrbf1.Value
        Try
            ' Joined by plain concatenation, so XDRV must end with a path separator. The code is
            ' passed unquoted as the program's whole argument line.
            Dim filename As String = XDRV + "SIGEF\CONSULTASIGEF.EXE"
            Dim psi As New ProcessStartInfo
            psi.FileName = filename
            psi.Arguments = XCODIGO
            psi.Verb = "runas"
            Process.Start(psi).WaitForExit()
            XRETCOD = 1
        Catch exception As System.Exception
            XRETCOD = 0
        End Try
        Dim result As New ResultBuffer()
        result.Add(New TypedValue(LispDataType.Int16, XRETCOD))  'RETORNA PARA O LISP 
        FCPARCELACSVX = result
    End Function

    ''' <summary>
    ''' Ignores its arguments and runs a fixed program path with fixed quoted arguments, showing
    ''' both in a message box first. Nothing is caught, and 0 is returned even though XRETCOD is set
    ''' to 1.
    ''' </summary>
    <LispFunction("XHEADERWRITER")> _
     Public Function XHEADERWRITER(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        Dim filename As String = "D:\PERFIS2000QMDXLS\HEADERWRITER.EXE"
        Dim LINHA As String = """" + "RELATO_LISTAS.XLSX" + """" + " " + """" + "AAA" + """" + " " + """" + "BBB" + """" + " " + """" + "CCC" + """" + " " + "1"
        MsgBox(filename + " * " + LINHA)
        Dim psi As New ProcessStartInfo
        psi.FileName = filename
        psi.Arguments = LINHA
        psi.Verb = "runas"
        Process.Start(psi).WaitForExit()
        XRETCOD = 1
        MsgBox("PARCELA CONSULTADA COM SUCESSO!")
        Dim result As New ResultBuffer()
        result.Add(New TypedValue(LispDataType.Int16, 0))  'RETORNA PARA O LISP 
        XHEADERWRITER = result
    End Function

End Class
