' Exposes AutoCAD commands and LISP-callable functions that convert an XML table to CSV, open a
' web map at a point, run external helper programs, fill a spreadsheet template through the office
' suite's UNO automation, and show modal dialogs. Arguments arrive in a ResultBuffer and are
' usually copied into the shared fields of ModMEMORIALINCRA before the work starts. Most functions
' answer LISP with XRETCOD, where 1 means the work ran and 0 means an exception was caught. Those
' fields outlive each call, so a function that returns a field hands back whatever was last
' written to it.
Imports Autodesk.AutoCAD.ApplicationServices.Application
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.IO
Imports System.Xml

Namespace MEMORIALINCRA
Public Class ClassMEMORIALINCRA
    Implements IExtensionApplication


    ''' <summary>
    ''' AutoCAD calls this when the assembly loads; it is empty, so nothing is prepared before the
    ''' first command runs.
    ''' </summary>
    Private Sub Initialize() Implements IExtensionApplication.Initialize

    End Sub

    Private Sub Terminate() Implements IExtensionApplication.Terminate

    End Sub

    ''' <summary>
    ''' Both command names open the same form modally, so AutoCAD waits until the form closes.
    ''' </summary>
    <CommandMethod("5MEMORIALINCRA")> Public Sub NewCmd1()
        Dim F2 As New FormMEMORIALINCRA
        ShowModalDialog(F2)
    End Sub
    <CommandMethod("TESTVBNET")> Public Sub NewCmd2()
        Dim F2 As New FormMEMORIALINCRA
        ShowModalDialog(F2)
    End Sub

    ''' <summary>
    ''' Expects the XML path as its first argument. It writes the rows to a CSV file beside that
    ''' path and returns 1, or 0 when loading, navigation or writing throws.
    ''' </summary>
    <LispFunction("FCMEMOXML")> Function FCMEMOMOXML(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        'ARGUMENTOS LISP
        Dim aryArgs As Array = rbfArgs.AsArray
        ' The argument is read before the Try, so a missing argument raises an error to LISP
        ' instead of returning 0.
        XARQ = CType(CType(aryArgs.GetValue(0), TypedValue).Value, String)

        Try

            'CARREGA VARIAVEIS COMUNS
            Dim Arquivo As String
            ' The output keeps the folder and base name and swaps the extension, e.g.
            ' C:\dados\lote.xml becomes C:\dados\lote.csv.
            Arquivo = XARQ
            '
            ' WRITE CSV FILE
            Dim filePonto As String = Path.Combine(Path.GetDirectoryName(Arquivo), Path.GetFileNameWithoutExtension(Arquivo)) & ".csv"
            '
            ' READ XML FILE
            '
            ' Create a new XmlDocument
            Dim xmlDoc As New XmlDocument()
            '
            ' Load the XmlDocument with the XML.
            xmlDoc.Load(Arquivo)
            '
            ' Select all nodes
            Dim listAllNodes As XmlNodeList = xmlDoc.DocumentElement.ChildNodes
            '
            Dim ListNodeGroupPonto As Object
            Dim NodeGroupPonto As XmlNode
            ' The path is fixed by position: the fifth child of the root (index 4), then its first
            ' child. A document with fewer children throws and the function returns 0.
            ListNodeGroupPonto = listAllNodes.Item(4).ChildNodes.Item(0).ChildNodes
            '
            'SENTENÇAS ORIGINAIS
            Dim file As System.IO.StreamWriter
            ' Passing False overwrites any existing CSV instead of appending.
            file = My.Computer.FileSystem.OpenTextFileWriter(filePonto, False)
            For Each NodeGroupPonto In ListNodeGroupPonto
                ' The comparison is case-sensitive, so only elements named exactly "Row" are
                ' written; other siblings are skipped.
                If String.Compare(NodeGroupPonto.Name, "Row") = 0 Then 'ENCONTRA NÓ DE LINHA
                    Dim ListaValores As Object
                    ListaValores = NodeGroupPonto.ChildNodes
                    Dim linha As String = ""
                    For Each NodeValor As XmlNode In ListaValores
                        linha = linha & NodeValor.InnerText & ","
                    Next
                    ' TrimEnd removes every trailing comma, not just the last one, so empty
                    ' trailing cells vanish: cells "A", "", "" build "A,,," and are written as
                    ' "A".
                    linha = linha.TrimEnd(",")
                    file.WriteLine(linha)
                End If
            Next
            file.Close()
            XRETCOD = 1
            '
        Catch
            XRETCOD = 0
        End Try
        Return New ResultBuffer(New TypedValue(LispDataType.Int32, XRETCOD))
        '
    End Function

    ''' <summary>
    ''' Takes latitude and longitude as text and opens a web map with a marker there. It returns 1,
    ''' or 0 after showing a message box if the launch fails.
    ''' </summary>
    <LispFunction("FCMEMOUMAP")> Function FCMEMOMOUMAP(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        '
        Dim aryArgs As Array = rbfArgs.AsArray
        Dim XLAT As String = CType(CType(aryArgs.GetValue(0), TypedValue).Value, String)
        Dim XLONG As String = CType(CType(aryArgs.GetValue(1), TypedValue).Value, String)
        '
        Try
            Dim loc52 As String
            loc52 = "https://orgmapas-tec.example/apps/Embed/index.html?webmap=WEBMAP_ID_1"
            loc52 = loc52 & "&zoom=true"
            loc52 = loc52 & "&previewImage=false"
            loc52 = loc52 & "&scale=true"
            loc52 = loc52 & "&legendlayers=true"
            loc52 = loc52 & "&disable_scroll=false"
            loc52 = loc52 & "&theme=light"
            ' The coordinates are inserted as given, joined by ";", with no escaping, so their
            ' text must already be valid in a query string.
            loc52 = loc52 & "&marker=" & XLAT & ";" & XLONG
            loc52 = loc52 & ";;Ponto%20Indicado;;TOPOCAD2000"
            Dim sInfo = New ProcessStartInfo()
            With sInfo
                .FileName = loc52
                ' UseShellExecute lets the shell open the web address with the default handler,
                ' since it is not an executable.
                .UseShellExecute = True
                .CreateNoWindow = True
                .WindowStyle = ProcessWindowStyle.Maximized
            End With
            Process.Start(sInfo)
            XRETCOD = 1
        Catch
            XRETCOD = 0
            MsgBox("***MAPA NÃO PODE SER ABERTO***")
        End Try
        Return New ResultBuffer(New TypedValue(LispDataType.Int32, XRETCOD))

    End Function

    ''' <summary>
    ''' Ignores its arguments and always marks the same coordinates within a fixed map extent. It
    ''' returns 1 or 0 in the same way as FCMEMOUMAP.
    ''' </summary>
    <LispFunction("FCMEMOUMAPX")> Function FCMEMOMOUMAPX(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        '
        'índice de latitude
        'X
        'de
        '-
        '40,482
        'índice de longitude
        'de
        '-9.44
        Dim XLAT As String
        Dim XLONG As String
        XLAT = "-40.482"
        XLONG = "-9.44"
        '
        Try
            Dim loc52 As String
            loc52 = "http://orgmapas-cia.example/apps/Embed/index.html?webmap=WEBMAP_ID_2"
            loc52 = loc52 & "&extent=-40.6581,-9.5392,-40.2989,-9.341"
            loc52 = loc52 & "&zoom=true&previewImage=false&scale=true&search=true&searchextent=true&legendlayers=true&disable_scroll=false&theme=light"
            loc52 = loc52 & "&marker=" & XLAT & ";" & XLONG & ";;%C3%81rea%20de%20refer%C3%AAncia%20da%20pesquisa%20(TopoCAD2000)XX.;;%C3%81rea%20EstudoX"
            Dim sInfo = New ProcessStartInfo()
            With sInfo
                .FileName = loc52
                .UseShellExecute = True
                .CreateNoWindow = True
                .WindowStyle = ProcessWindowStyle.Maximized
            End With
            Process.Start(sInfo)
            XRETCOD = 1
        Catch
            XRETCOD = 0
            MsgBox("***MAPA NÃO PODE SER ABERTO***")
        End Try
        Return New ResultBuffer(New TypedValue(LispDataType.Int32, XRETCOD))

    End Function

    ''' <summary>
    ''' Takes a folder and two file paths, stores them in XDRV, XMODDOC and XMODXLS, and runs the
    ''' template program from that folder with elevation requested.
    ''' </summary>
    <LispFunction("FCMEMOMODELOI")> Function FCMEMOMODELOI(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        '
        Dim aryArgs As Array = rbfArgs.AsArray
        XDRV = CType(CType(aryArgs.GetValue(0), TypedValue).Value, String)
        XMODDOC = CType(CType(aryArgs.GetValue(1), TypedValue).Value, String)
        XMODXLS = CType(CType(aryArgs.GetValue(2), TypedValue).Value, String)
        '
        Try
            Dim localmod As String
            ' A backslash is added here, so XDRV must not end with one.
            localmod = XDRV & "\5MEMORIAL-MODELO.EXE"
            Dim sInfo As New ProcessStartInfo()
            sInfo.FileName = localmod
            ' Existing quotes are stripped and each path is wrapped in new ones, so spaces cannot
            ' split it: C:\a b\m.docx becomes "C:\a b\m.docx". The result is also kept in the
            ' shared LINHA.
            LINHA = Chr(34) & Replace(XMODDOC, Chr(34), "") & Chr(34) & " " & Chr(34) & Replace(XMODXLS, Chr(34), "") & Chr(34)
            sInfo.Arguments = LINHA
            sInfo.CreateNoWindow = False
            sInfo.WindowStyle = ProcessWindowStyle.Hidden
            sInfo.Verb = "runas"
            ' WaitForExit blocks AutoCAD until the program ends. A refused elevation or a missing
            ' file throws and the function returns 0.
            Process.Start(sInfo).WaitForExit()
            XRETCOD = 1
        Catch
            XRETCOD = 0
        End Try
        Return New ResultBuffer(New TypedValue(LispDataType.Int32, XRETCOD))
    End Function

    ''' <summary>
    ''' Fills the spreadsheet template from a semicolon-separated text file. Errors are not caught, so any
    ''' failure reaches the LISP caller.
    ''' </summary>
    <LispFunction("FCODSVB")> Function FCODSVB(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        '           'Selecionando arquivo de Saida
        '
        'ARGUMENTOS LISP
        Dim aryArgs As Array = rbfArgs.AsArray
        ' The first argument is the spreadsheet template and the second is the semicolon-separated
        ' text file.
        XARQ1 = CType(CType(aryArgs.GetValue(0), TypedValue).Value, String) 'XMODDOC
        XARQ2 = CType(CType(aryArgs.GetValue(1), TypedValue).Value, String) 'XMODDXF
        '
        'CARREGA VARIAVEIS COMUNS
        Dim Arquivo As String
        Dim Arquivo2 As String
        Arquivo = XARQ1 'VARIÁVEL COMUM do XMODDOC
        Arquivo2 = XARQ2 'VARIÁVEL COMUM do XMODDXF
        '
        'CDVB 6 - OPENOFFICE - CÓDIGO INSIRA UTILIZADO PELA PREFEITURA
        Dim oServiceManager
        Dim oDesktop, oDoc

        '->2.1. Abrir Arquivo
        Dim dimArgs(1)
        ' The service manager is created through COM late binding, so every member used on these
        ' objects is resolved at run time.
        oServiceManager = CreateObject("com.sun.star.ServiceManager")
        oDesktop = oServiceManager.createInstance("com.sun.star.frame.Desktop")
        oDoc = oDesktop.loadComponentFromURL("file:///" & Replace(Arquivo, "\", "/"), "_blank", 0, dimArgs)
        Dim Texto As String
        Dim CampoVolta() As String
        Dim oXLS As String
        Dim XDYN As Object
        Dim XDFD As Object
        Dim XLOTE As Integer
        ' File number 1 is a process-wide VB handle, so this fails if number 1 is already open
        ' elsewhere.
        FileOpen(1, Arquivo2, OpenMode.Input)
        Try
        ' The first line is the header. Its fields go to column B of the first sheet;
        ' getCellByPosition takes a zero-based column and row, so (1, 5) is cell B6.
        Texto = LineInput(1)
        CampoVolta = Texto.Split(";")
        XDYN = oDoc.getSheets.getByIndex(0)
        ' Mid is 1-based, so Mid(s, 4) drops the first three characters ("ABCdef" becomes "def"),
        ' and Mid(s, 5) below drops four.
        oXLS = Mid(CampoVolta(1), 4)
        XDYN.getCellByPosition(1, 5).SetString(oXLS)
        oXLS = Mid(CampoVolta(2), 5)
        XDYN.getCellByPosition(1, 9).SetString(oXLS)
        oXLS = Mid(CampoVolta(3), 5)
        XDYN.getCellByPosition(1, 14).SetString(oXLS)
        oXLS = Mid(CampoVolta(4), 5)
        XDYN.getCellByPosition(1, 16).SetString(oXLS)
        'SHEET DO LOTE
        XLOTE = Int(Mid(CampoVolta(0), 3))
        XDFD = oDoc.getSheets.getByIndex(XLOTE)
        Dim i As Integer
        ' Data rows start at zero-based row 11, which is row 12 on the sheet, and each following
        ' line moves down one row.
        i = 11
        XDYN.IsVisible = True
        XDYN.IsActive = True
        Do Until EOF(1)
            Texto = LineInput(1)
            ' Every data line needs at least 12 fields, or the indexing below throws and the
            ' document is never stored.
            CampoVolta = Texto.Split(";")
            'NUMERO CODIGO
            XDFD.getCellByPosition(0, i).SetString(CampoVolta(0))
            'TIPO CODIGO
            XDFD.getCellByPosition(1, i).SetString(CampoVolta(1))
            'DESCRICAO DA PARCELA
            XDFD.getCellByPosition(2, i).SetString(CampoVolta(2))
            'AREA EM HA da PARCELA
            XDFD.getCellByPosition(3, i).SetString(CampoVolta(3))
            'SISTEMA DE COORDENADAS
            XDFD.getCellByPosition(4, i).SetString(CampoVolta(4))
            'MERIDIANO CENTRAL
            XDFD.getCellByPosition(5, i).SetString(CampoVolta(5))
            'ZONA DE LONGITUDE
            XDFD.getCellByPosition(6, i).SetString(CampoVolta(6))
            'DATUM HORIZONTAL
            XDFD.getCellByPosition(7, i).SetString(CampoVolta(7))
            'DATUM VERTICAL
            XDFD.getCellByPosition(8, i).SetString(CampoVolta(8))
            'COORDENADAS DO MEMORIAL
            XDFD.getCellByPosition(9, i).SetString(CampoVolta(9))
            'NUMERO LIVRO / PASTA
            XDFD.getCellByPosition(10, i).SetString(CampoVolta(10))
            'DESCRICAO TECNICO RESPONSAVEL ANOTAÇÃO TECNICA
            XDFD.getCellByPosition(11, i).SetString(CampoVolta(11))
            i = i + 1
        Loop
        Finally
            ' The Finally block releases file number 1 even when a line is short or the sheet
            ' index is invalid.
            FileClose(1)
        End Try
        ' store() saves the changes back to the template file itself.
        oDoc.store()
        '
        XRETCOD = 1
        Return New ResultBuffer(New TypedValue(LispDataType.Int32, XRETCOD))

    End Function

    ''' <summary>
    ''' Sets XDRV, then runs the dialog. It returns the pair XRETCOD and XCODIGOI as those fields
    ''' stand after the dialog closes.
    ''' </summary>
    <LispFunction("FCPARCELAINCRA")> Function FCPARCELAINCRA(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        '
        'UTILIZADO CDVB 8 - RECIFE
        '
        'ARGUMENTOS LISP
        Dim aryArgs As Array = rbfArgs.AsArray
        XDRV = CType(CType(aryArgs.GetValue(0), TypedValue).Value, String)
        '
        Dim NOMEFORM6 As New FormPARCELAINCRA
        ShowModalDialog(NOMEFORM6)
        '
        Return New ResultBuffer(New TypedValue(LispDataType.Int32, XRETCOD),
                                  New TypedValue(LispDataType.Text, XCODIGOI))
        '
    End Function

    ''' <summary>
    ''' Same flow as FCPARCELAINCRA with a different dialog; the second value returned is XCODIGO.
    ''' </summary>
    <LispFunction("FCPARCELA")> Function FCPARCELA(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        '
        'UTILIZADO CDVB 8 - RECIFE
        '
        'ARGUMENTOS LISP
        Dim aryArgs As Array = rbfArgs.AsArray
        XDRV = CType(CType(aryArgs.GetValue(0), TypedValue).Value, String)
        '
        Dim NOMEFORM5 As New FormPARCELASIGEF
        ShowModalDialog(NOMEFORM5)
        '
        Return New ResultBuffer(New TypedValue(LispDataType.Int32, XRETCOD),
                                   New TypedValue(LispDataType.Text, XCODIGO))
        '
    End Function

    ''' <summary>
    ''' Both XDRV and XCODIGO are set before the dialog opens, so the form can read them. Only
    ''' XRETCOD is returned.
    ''' </summary>
    <LispFunction("FCPARCELACSV")> Function FCPARCELACSV(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        '
        'ARGUMENTOS LISP
        'CARREGAR

        Dim aryArgs As Array = rbfArgs.AsArray
        XDRV = CType(CType(aryArgs.GetValue(0), TypedValue).Value, String)
        XCODIGO = CType(CType(aryArgs.GetValue(1), TypedValue).Value, String)
        '
        Dim NOMEFORM6 As New FormPARCELASIGEFCSV
        ShowModalDialog(NOMEFORM6)

        Return New ResultBuffer(New TypedValue(LispDataType.Int32, XRETCOD))


    End Function

    <LispFunction("FCPARCELACSVX")> Function FCPARCELACSVX(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        '
        'ARGUMENTOS LISP
        'CARREGAR
        Dim aryArgs As Array = rbfArgs.AsArray
        XDRV = CType(CType(aryArgs.GetValue(0), TypedValue).Value, String)
        XCODIGO = CType(CType(aryArgs.GetValue(1), TypedValue).Value, String)
        '
        Try
            Dim cmdstartinfo As New ProcessStartInfo
            ' No separator is added here, so XDRV must end with a backslash: C:\T\ gives
            ' C:\T\SIGEF\CONSULTASIGEF.EXE.
            cmdstartinfo.FileName = XDRV & "SIGEF\CONSULTASIGEF.EXE"
            ' The code is passed unquoted, so a code that contains spaces arrives as several
            ' arguments.
            cmdstartinfo.Arguments = XCODIGO
            cmdstartinfo.Verb = "runas"  'ativa como administrador
            Process.Start(cmdstartinfo).WaitForExit()
            XRETCOD = 1
        Catch
            XRETCOD = 0
        End Try
        '
        Return New ResultBuffer(New TypedValue(LispDataType.Int32, XRETCOD))
        '
    End Function

    ''' <summary>
    ''' Runs a helper at a fixed path with fixed arguments, showing the command line first. Errors
    ''' are not caught.
    ''' </summary>
    <LispFunction("XHEADERWRITER")> Function XHEADERWRITER(ByVal rbfArgs As ResultBuffer) As ResultBuffer
        '
        Dim cmdstartinfo As New ProcessStartInfo
        Dim cmd As String
        Dim cmdarg As String
        '
        cmd = "D:\PERFIS2000QMDXLS\HEADERWRITER.EXE"
        cmdarg = Chr(34) & "RELATO_LISTAS.XLSX" & Chr(34) & " " & Chr(34) & "AAA" & Chr(34) & " " & Chr(34) & "BBB" & Chr(34) & " " & Chr(34) & "CCC" & Chr(34) & " " & "1"
        MsgBox(cmd & " * " & cmdarg)
        cmdstartinfo.FileName = cmd
        cmdstartinfo.Arguments = cmdarg
        cmdstartinfo.Verb = "runas"  'ativa como administrador
        Process.Start(cmdstartinfo).WaitForExit()
        XRETCOD = 1
        '
        MsgBox("PARCELA CONSULTADA COM SUCESSO!")
        ' LISP always receives 0 here, whatever value XRETCOD holds.
        Return New ResultBuffer(New TypedValue(LispDataType.Int32, 0))

    End Function


End Class
End Namespace
