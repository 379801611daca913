' Adds to a GrxCAD host one command, which opens a modal form, and several LISP-callable functions
' that open web map pages in the default browser. Four of the functions take two text values and a
' region code: they copy the two values to the clipboard as "a,b" and pick one of seven URLs from
' the code. One picks a GeoServer preview page from an integer, and one builds an ArcGIS embed URL
' that carries a marker. Every function returns a single Int16 to LISP: 1 if the launch did not
' throw, 0 if it did, after showing a message box. The functions share no state and can be called
' in any order.
Imports Gcad = Gssoft.Gscad
Imports Gcap = Gssoft.GscadRuntime
Imports System.Data.OleDb
Imports GrxCAD.ApplicationServices
Imports GrxCAD.DatabaseServices
Imports GrxCAD.EditorInput
Imports GrxCAD.Geometry
Imports GrxCAD.Runtime
Imports GrxCAD.Colors
Imports GrxCAD.GraphicsInterface
Imports GrxCAD.Windows
Imports CONFRO2000.FRMCONFRO
Imports System.Math
Imports System.Exception
Imports System
Imports System.Message
Imports System.Object
Imports System.Runtime.InteropServices.Marshal
Imports System.Windows.Forms

''' <summary>
''' Implements IExtensionApplication so the host loads the class; Initialize and Terminate do
''' nothing, so loading and unloading leave no state to set up or clean.
''' </summary>
Public Class ClassCONFRO
    Implements IExtensionApplication

    ' ** Initialize

    Sub Initialize() Implements IExtensionApplication.Initialize

    End Sub

    ' ** Terminate

    Sub Terminate() Implements IExtensionApplication.Terminate

    End Sub

    '======================================================= COMANDO-CONFRO3D VERSÃO EM GRX.NET =========================================================

    <CommandMethod("CONFRO2000NET")>
    Public Sub NewCmd()

        ' A new form is built on each call, so nothing from an earlier use of the dialog carries
        ' over.
        Dim FrmConfroDialog = New FRMCONFRO

        ' ShowModalDialog blocks the command until the user closes the form.
        GrxCAD.ApplicationServices.Application.ShowModalDialog(FrmConfroDialog)

    End Sub

    '============================================== VERIFICADOR DE TOPOGRAFIA EXTERNA DE IMÓVEIS RURAIS EM ARCGIS ONLINE ================================================

    <LispFunction("FCCONFROTOPO")>
    Function FCCONFROTOPO(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        Dim OK1 As Integer
        ' The LISP arguments arrive as TypedValues; the next three reads need at least three of
        ' them, and fewer would throw before the Try, so no status value would reach the caller.
        Dim objetos = rbfArgs.AsArray()
        ' Value is an Object, so assigning it to a String converts it implicitly; a numeric LISP
        ' argument therefore also arrives as text.
        Dim sline As String = (CType(objetos.GetValue(0), TypedValue)).Value
        Dim sTO1 As String = (CType(objetos.GetValue(1), TypedValue)).Value
        Dim sTIPOMAPA As String = (CType(objetos.GetValue(2), TypedValue)).Value
        Dim Link As String

        ' Runs before the Try, so the pair is on the clipboard for pasting into the map page even
        ' when the launch fails. Example: sline "7456123.45" and sTO1 "512345.67" give
        ' "7456123.45,512345.67". The comma means the text is never empty, which Clipboard.SetText
        ' would reject.
        My.Computer.Clipboard.SetText(sline + "," + sTO1)

        Try
            ' The codes are compared as strings, so only "0" to "5" select a regional page; any
            ' other text, such as "6" or "", falls to the general page.
            Select Case (sTIPOMAPA)
                Case "0"
                    Link = "https://mapa-norte.example/"
                Case "1"
                    Link = "https://mapa-nordeste.example/"
                Case "2"
                    Link = "https://mapa-centro-oeste.example/"
                Case "3"
                    Link = "https://mapa-sudeste-sp-rj-es.example/"
                Case "4"
                    Link = "https://mapa-sudeste-mg.example/"
                Case "5"
                    Link = "https://mapa-sul.example/"
                Case Else
                    Link = "https://mapas.example/"
            End Select
            ' UseShellExecute must be True so the shell hands the URL to the default browser; with
            ' False, Process.Start would treat the URL as an executable path and throw.
            Dim startInfo = New ProcessStartInfo With {
                    .FileName = Link,
                    .UseShellExecute = True,
                    .CreateNoWindow = True,
                    .WindowStyle = ProcessWindowStyle.Maximized
            }

            ' Any failure to launch is caught below and turned into status 0 plus a message, so
            ' the LISP caller never sees an exception from this step.
            Process.Start(startInfo)
            OK1 = 1
        Catch ex As System.Exception
            OK1 = 0
            MsgBox("***MAPA NÃO PODE SER ABERTO***")
        End Try

        ' LispDataType.Int16 is the LISP type code for a short integer, so the caller receives a
        ' plain 1 or 0.
        Dim rbf As New ResultBuffer(
            New TypedValue(CInt(LispDataType.Int16), OK1)
        )
        Return rbf

    End Function

    '============================================== VERIFICADOR DE TOPOGRAFIA EXTERNA DE IMÓVEIS RURAIS EM ARCGIS ONLINE SICAR VALNERO 2000 ================================================

    <LispFunction("FCCONFROSICARMICRO")>
    Function FCCONFROSICARMICRO(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        Dim OK1 As Integer
        Dim objetos = rbfArgs.AsArray()
        ' Same three-argument layout as FCCONFROTOPO: two values to paste and a region code.
        Dim sline As String = (CType(objetos.GetValue(0), TypedValue)).Value
        Dim sTO1 As String = (CType(objetos.GetValue(1), TypedValue)).Value
        Dim sTIPOMAPA As String = (CType(objetos.GetValue(2), TypedValue)).Value
        Dim Link As String

        ' Copied before the browser opens, exactly as in FCCONFROTOPO, so the user can paste the
        ' pair into the page.
        My.Computer.Clipboard.SetText(sline + "," + sTO1)

        Try
            ' Same "0" to "5" mapping as FCCONFROTOPO, but pointing to the SICAR pages; other
            ' codes open the general SICAR page.
            Select Case (sTIPOMAPA)
                Case "0"
                    Link = "https://mapa-sicar-norte.example/"
                Case "1"
                    Link = "https://mapa-sicar-nordeste.example/"
                Case "2"
                    Link = "https://mapa-sicar-centro-oeste.example/"
                Case "3"
                    Link = "https://mapa-sicar-sp-rj-es.example/"
                Case "4"
                    Link = "https://mapa-sicar-mg.example/"
                Case "5"
                    Link = "https://mapa-sicar-sul.example/"
                Case Else
                    Link = "https://mapa-sicar.example/"
            End Select
            Dim startInfo = New ProcessStartInfo With {
                    .FileName = Link,
                    .UseShellExecute = True,
                    .CreateNoWindow = True,
                    .WindowStyle = ProcessWindowStyle.Maximized
            }

            Process.Start(startInfo)
            OK1 = 1
        Catch ex As System.Exception
            OK1 = 0
            MsgBox("***MAPA NÃO PODE SER ABERTO***")
        End Try

        ' Status 1 means only that the shell accepted the URL, not that the page loaded.
        Dim rbf As New ResultBuffer(
            New TypedValue(CInt(LispDataType.Int16), OK1)
        )
        Return rbf

    End Function

    '============================================== VERIFICADOR DE TOPOGRAFIA EXTERNA DE IMÓVEIS RURAIS EM ARCGIS ONLINE SIGEF WMS ================================================

    <LispFunction("FCCONFROTOPOWMS")>
    Function FCCONFROTOPOWMS(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        Dim OK1 As Integer
        Dim objetos = rbfArgs.AsArray()
        Dim sline As String = (CType(objetos.GetValue(0), TypedValue)).Value
        Dim sTO1 As String = (CType(objetos.GetValue(1), TypedValue)).Value
        ' Third argument selects the SIGEF WMS page for a region, using the same codes as the
        ' other functions.
        Dim sTIPOMAPA As String = (CType(objetos.GetValue(2), TypedValue)).Value
        Dim Link As String

        My.Computer.Clipboard.SetText(sline + "," + sTO1)

        Try
            ' Codes "0" to "5" map to regional WMS pages; any other value opens the general SIGEF
            ' WMS page.
            Select Case (sTIPOMAPA)
                Case "0"
                    Link = "https://mapa-sigef-norte-wms.example/"
                Case "1"
                    Link = "https://mapa-sigef-nordeste-wms.example/"
                Case "2"
                    Link = "https://mapa-sigef-centrooeste-wms.example/"
                Case "3"
                    Link = "https://mapa-sigef-sp-rj-es-wms.example/"
                Case "4"
                    Link = "https://mapa-sigef-mg-wms.example/"
                Case "5"
                    Link = "https://mapa-sigef-sul-wms.example/"
                Case Else
                    Link = "https://mapas-wms-sigef.example/"
            End Select
            Dim startInfo = New ProcessStartInfo With {
                    .FileName = Link,
                    .UseShellExecute = True,
                    .CreateNoWindow = True,
                    .WindowStyle = ProcessWindowStyle.Maximized
            }

            Process.Start(startInfo)
            OK1 = 1
        Catch ex As System.Exception
            OK1 = 0
            MsgBox("***MAPA NÃO PODE SER ABERTO***")
        End Try

        ' Same 1 or 0 status contract as the other map functions.
        Dim rbf As New ResultBuffer(
            New TypedValue(CInt(LispDataType.Int16), OK1)
        )
        Return rbf

    End Function

    '============================================== VERIFICADOR DE TOPOGRAFIA EXTERNA DE IMÓVEIS RURAIS EM ARCGIS ONLINE SICAR VALNERO 2000 ================================================

    <LispFunction("FCCONFROSICARMICROWMS")>
    Function FCCONFROSICARMICROWMS(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        Dim OK1 As Integer
        Dim objetos = rbfArgs.AsArray()
        Dim sline As String = (CType(objetos.GetValue(0), TypedValue)).Value
        Dim sTO1 As String = (CType(objetos.GetValue(1), TypedValue)).Value
        ' Same argument layout: the first two values go to the clipboard, the third picks the
        ' SICAR WMS region.
        Dim sTIPOMAPA As String = (CType(objetos.GetValue(2), TypedValue)).Value
        Dim Link As String

        My.Computer.Clipboard.SetText(sline + "," + sTO1)

        Try
            ' Regional SICAR WMS pages for "0" to "5"; anything else opens the general page.
            Select Case (sTIPOMAPA)
                Case "0"
                    Link = "https://mapa-sicar-norte-wms.example/"
                Case "1"
                    Link = "https://mapa-sicar-nordeste-wms.example/"
                Case "2"
                    Link = "https://mapa-sicar-centro-oeste-wms.example/"
                Case "3"
                    Link = "https://mapa-sicar-sp-rj-es-wms.example/"
                Case "4"
                    Link = "https://mapa-sicar-mg-wms.example/"
                Case "5"
                    Link = "https://mapa-sicar-sul-wms.example/"
                Case Else
                    Link = "https://mapas-wms-sicar.example/"
            End Select
            Dim startInfo = New ProcessStartInfo With {
                    .FileName = Link,
                    .UseShellExecute = True,
                    .CreateNoWindow = True,
                    .WindowStyle = ProcessWindowStyle.Maximized
            }

            Process.Start(startInfo)
            OK1 = 1
        Catch ex As System.Exception
            OK1 = 0
            MsgBox("***MAPA NÃO PODE SER ABERTO***")
        End Try

        ' Same 1 or 0 status contract as the other map functions.
        Dim rbf As New ResultBuffer(
            New TypedValue(CInt(LispDataType.Int16), OK1)
        )
        Return rbf

    End Function

    '============================================== VERIFICADOR DE TOPOGRAFIA EXTERNA DE IMÓVEIS RURAIS EM GEOSERVER ================================================

    <LispFunction("FCCONFROGEOSERVER")>
    Function FCCONFROGEOSERVER(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        Dim OK1 As Integer
        Dim objetos = rbfArgs.AsArray()
        ' Takes a single argument, converted implicitly to Integer, so an integer from LISP is
        ' used directly.
        Dim TIPOMAPAD As Integer = (CType(objetos.GetValue(0), TypedValue)).Value

        Try
            Dim URL As String
            ' 1 and 2 select the two GeoServer preview pages. Any other value leaves URL empty,
            ' and Process.Start throws when no file name is given, so the call ends in the catch
            ' branch with status 0.
            Select Case TIPOMAPAD
                Case 1
                    URL = "https://geoserver.example/geoserver/web/wicket/bookmarkable/org.geoserver.web.demo.MapPreviewPage?2&filter=false"
                Case 2
                    URL = "https://geoserver.car.gov.br/geoserver/web/wicket/bookmarkable/org.geoserver.web.demo.MapPreviewPage?3&filter=false"
                Case Else
                    URL = ""
            End Select
            Dim startInfo = New ProcessStartInfo With {
                .FileName = URL,
                .UseShellExecute = True,
                .CreateNoWindow = True,
                .WindowStyle = ProcessWindowStyle.Maximized
            }

            Process.Start(startInfo)

            OK1 = 1
        Catch ex As System.Exception

            OK1 = 0
            MsgBox("***MAPA NÃO PODE SER ABERTO***")
        End Try

        ' Returns the same 1 or 0 status as the other map functions.
        Dim rbf As New ResultBuffer(
            New TypedValue(CInt(LispDataType.Int16), OK1)
        )
        Return rbf

    End Function

    '============================================== VERIFICADOR DE TOPOGRAFIA EXTERNA DE IMÓVEIS RURAIS EM ARCGIS ONLINE ================================================

    <LispFunction("FCCONFROUMAP")>
    Function FCCONFROUMAP(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        Dim OK1 As Integer
        Dim objetos = rbfArgs.AsArray()
        ' Both values are used as text and put into the URL unencoded, so they must not contain
        ' ';' or '&', which would split the query string.
        Dim liN As String = (CType(objetos.GetValue(0), TypedValue)).Value
        Dim coE As String = (CType(objetos.GetValue(1), TypedValue)).Value

        Try
            ' The query options are appended one by one; their order does not matter except that
            ' the marker must come last, because its fields continue on the next lines.
            Dim URL = "https://maps.arcgis.com/apps/Embed/index.html?webmap=WEBMAP_ID_PLACEHOLDER"
            URL += "&zoom=true"
            URL += "&previewImage=false"
            URL += "&scale=true"
            URL += "&legendlayers=true"
            URL += "&disable_scroll=false"
            URL += "&theme=light"
            ' The marker fields are separated by ';'. Example: liN "-47.9" and coE "-15.8" give
            ' "&marker=-47.9;-15.8;;Ponto%20Indicado;;TOPOCAD2000".
            URL += "&marker=" & liN & ";" & coE
            ' %20 is the URL encoding of a space, so the label reads with a space once decoded.
            URL += ";;Ponto%20Indicado;;TOPOCAD2000"

            Dim startInfo = New ProcessStartInfo With {
                .FileName = URL,
                .UseShellExecute = True,
                .CreateNoWindow = True,
                .WindowStyle = ProcessWindowStyle.Maximized
            }

            ' A rejected URL or a missing browser raises an exception, which is caught below and
            ' reported as status 0.
            Process.Start(startInfo)
            OK1 = 1
        Catch ex As System.Exception

            OK1 = 0
            MsgBox("***MAPA NÃO PODE SER ABERTO***")
        End Try

        ' The caller receives 1 if the marker page was handed to the shell and 0 otherwise.
        Dim rbf As New ResultBuffer(
            New TypedValue(CInt(LispDataType.Int16), OK1)
        )
        Return rbf

    End Function

End Class
