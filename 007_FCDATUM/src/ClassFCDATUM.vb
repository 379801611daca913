Option Compare Text

Imports System.Math

Imports Teigha.Runtime
Imports Teigha.DatabaseServices

Imports IntelliCAD.EditorInput

''' <summary>
''' Exposes coordinate, datum, image and web helpers to LISP through methods tagged LispFunction,
''' which the host registers when it loads the assembly as an IExtensionApplication. Each entry
''' point unboxes its positional arguments into class fields, calls a private routine that reads
''' those fields and writes its results to other fields, then packs those fields into a new
''' ResultBuffer. Inputs and outputs live in shared fields, so every call overwrites what the
''' previous call left, and the read–convert–pack order inside each entry point must stay as it is.
''' Option Compare Text makes every string test in the class, such as "W" or "LAT", ignore case.
''' </summary>
Public Class ClassFCDATUM

    Implements Teigha.Runtime.IExtensionApplication

    Private ed As Editor
    ''' <summary>
    ''' Status returned by FCUTMGEO3 and FCGEOUTM3. It is set to 1 as soon as the input text file
    ''' has been written and set back to 0 if any later step throws, so 1 means the whole external
    ''' round trip finished without an exception.
    ''' </summary>
    Private RETCOD As Integer
    ''' <summary>
    ''' Datum and meridian selectors. IDAT is the index for the single-datum routines: 0 to 5 in the
    ''' converters, 3 to 16 in FXDATUM. IDAT1 and IDAT2 are the source and target of a datum shift.
    ''' IMEC is the forced meridian taken by FCGEOUTM2 and FCGEORTM; in CONV_GEOUTM2, 0 means none.
    ''' MC carries a central meridian in or out, depending on the entry point.
    ''' </summary>
    Private IDAT, IDAT1, IDAT2, IMEC, MC As Integer
    ''' <summary>
    ''' Latitudes and longitudes in decimal degrees, plus heights in metres. The plain names serve
    ''' the projection routines; the 1 and 2 variants hold the source and target of a datum shift
    ''' (ALT1 in, ALT2 out).
    ''' </summary>
    Private LATGR, LAT1GR, LAT2GR, LONGR, LON1GR, LON2GR, ALT, ALT1, ALT2 As Double
    Private LATGMS, LAT1GMS, LAT2GMS, LONGMS, LON1GMS, LON2GMS As String
    ''' <summary>
    ''' UTM northing and easting in metres: inputs to the inverse routines and outputs of the
    ''' forward ones. CM receives the meridian convergence packed as D.MMSS by DEGGMS. GEON and GEOE
    ''' are the geographic inputs for FCGEOUTM3.
    ''' </summary>
    Private UTMN, UTME, GEON, GEOE, CM As Double
    ''' <summary>
    ''' Northing and easting for the RTM conversions. FCRTMGEO fills them from its arguments, and
    ''' CONV_GEORTM overwrites them with its results.
    ''' </summary>
    Private RTMN, RTME As Double
    ''' <summary>
    ''' XDATUM is the code text FXDATUM picks as the external batch's only argument. XDRV is the
    ''' caller's folder prefix; it is concatenated directly with file names, so it must end with a
    ''' path separator. ARQTXT is reused for both the input and output file paths.
    ''' </summary>
    Private XDATUM, XDRV, ARQTXT As String
    ''' <summary>
    ''' Text results of the external conversions, returned to LISP exactly as read from the output
    ''' file. LINHA holds the single line that is written or read.
    ''' </summary>
    Private VVLON, VVLAT, VVUTMX, VVUTMY, LINHA As String
    ''' <summary>
    ''' Hemisphere letters. N or S controls how northings and latitude signs are treated, and W
    ''' negates the central meridian in the routines that take these letters.
    ''' </summary>
    Private NS, EW As String
    ''' <summary>
    ''' Signed decimal latitude and longitude written by CONV_UTMGEO2 and CONV_RTMGEO and read back
    ''' by their entry points. CALCULA_CONVERGENCIA_FATORDEESCALA also receives them as input.
    ''' </summary>
    Private VVLATDEC, VVLONDEC As Double
    ''' <summary>
    ''' Meridian convergence in decimal degrees and point scale factor, both written only by
    ''' CALCULA_CONVERGENCIA_FATORDEESCALA.
    ''' </summary>
    Private VVCM, VVFE As Double
    Private VVNS, VVEW As String
    Private VVLATGMS1, VVLATGMS2 As String
    Private VVLONGMS1, VVLONGMS2 As String
    ''' <summary>
    ''' Semi-axes in metres, with the flattening derived in the initializer. VB runs field
    ''' initializers in declaration order, so each F field must stay below the A and B fields it
    ''' reads. With these values, FSE2 = 21384.6858 / 6378137 ≈ 0.0033528.
    ''' </summary>
    Private ASE2 As Double = 6378137
    Private BSE2 As Double = 6356752.3142
    Private FSE2 As Double = (ASE2 - BSE2) / ASE2
    Private ASE3 As Double = 6378137
    Private BSE3 As Double = 6356752.31414
    Private FSE3 As Double = (ASE3 - BSE3) / ASE3

    ''' <summary>
    ''' Called once by the host when the assembly loads. There is nothing to prepare, because each
    ''' entry point sets the fields it reads before converting.
    ''' </summary>
    Private Sub Initialize() Implements Teigha.Runtime.IExtensionApplication.Initialize
        ' Put any code to run while loading the extension.
    End Sub

    ''' <summary>
    ''' Called by the host when the extension unloads. No field holds a stream, process or other
    ''' resource that would need closing here.
    ''' </summary>
    Private Sub Terminate() Implements Teigha.Runtime.IExtensionApplication.Terminate
        ' Put any code to run while unloading the extension.
    End Sub

    ''' <summary>
    ''' Queries an elevation web service for one point. The arguments are longitude, latitude and
    ''' key, in that order, all converted to text, and the XML reply is read through VB XML axis
    ''' properties. Returns three text items: status, elevation and error message. Any failure to
    ''' fetch or parse gives an empty status and message and an elevation of "0", so a caller must
    ''' check the status, not the elevation, to detect failure.
    ''' </summary>
    <Teigha.Runtime.LispFunction("IMPALTGH")>
    Public Function IMPALTGH(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        Dim ARRArgs As Array, Xobj As Object
        Dim XTypeValue As New TypedValue
        Dim XLON, XLAT, XCHAVE, XALT As String
        Dim XSTATUS, XERRO As String

        ' AsArray gives the buffer's TypedValue items in order. The index reads sit outside the
        ' Try, so a call with fewer than three items throws IndexOutOfRangeException back to the
        ' caller instead of returning the fallback values.
        ARRArgs = rbfArgs.AsArray
        Xobj = ARRArgs.GetValue(0)
        ' TypedValue is a structure. A non-empty element is unboxed into XTypeValue, while a
        ' Nothing element is replaced by a default TypedValue whose Value is Nothing, and the
        ' string assignment below then stores Nothing.
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        XLON = XTypeValue.Value ' Get the 0th argument.

        Xobj = ARRArgs.GetValue(1)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        XLAT = XTypeValue.Value ' Get the 1st argument.

        Xobj = ARRArgs.GetValue(2)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        XCHAVE = XTypeValue.Value ' Get the 2nd argument.

        ' Fallbacks that are returned when the request never assigns the outputs.
        XALT = "0"
        XSTATUS = ""
        XERRO = ""

        Try

            ' The base address comes from the application settings. The three arguments are
            ' inserted as given, with no URL encoding, so they must already be valid in a query
            ' string; a missing argument concatenates as empty text.
            Dim requestUri As String = My.Settings.URLALTITUDE + "?locations=" + XLON + "," + XLAT + "&key=" + XCHAVE
            ' XDocument.Load with a URI string performs the HTTP request and parses the reply
            ' synchronously, so the host waits until the service answers or the request fails.
            Dim xmlDoc As XDocument = XDocument.Load(requestUri)

            ' Each axis path selects child elements by name. When a path matches no element, the
            ' VB Value property returns Nothing instead of throwing, so a reply without
            ' error_message simply leaves XERRO as Nothing.
            XSTATUS = xmlDoc.<ElevationResponse>.<status>.Value
            XERRO = xmlDoc.<ElevationResponse>.<error_message>.Value
            ' Only the first result's elevation is read, as text, so its decimal formatting is
            ' exactly what the service sent.
            XALT = xmlDoc.<ElevationResponse>.<result>.<elevation>.Value

        Catch ex As System.Exception

            ' Network, HTTP and XML errors all land here. They reset the three outputs to the same
            ' fallbacks that were set before the Try.
            XSTATUS = ""
            XERRO = ""
            XALT = "0"

        End Try

        ' 5005 is the host's LISP type code for a text item, so the elevation reaches LISP as a
        ' string that the caller must convert to a number.
        IMPALTGH = New ResultBuffer(New TypedValue(5005, XSTATUS), New TypedValue(5005, XALT), New TypedValue(5005, XERRO))
    End Function

    ''' <summary>
    ''' Opens a web map in the default browser with a marker at the given point. The arguments are
    ''' latitude then longitude, as text. Returns a short-integer item (type code 5003): 1 when the
    ''' process start succeeds, or 0 after a message box when it throws.
    ''' </summary>
    <Teigha.Runtime.LispFunction("FCUMAP")>
    Public Function FCUMAP(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        Dim ARRArgs As Array, Xobj As Object
        Dim XTypeValue As New TypedValue
        Dim XLON, XLAT As String
        Dim result As Integer

        ' As in IMPALTGH, too few arguments throw before the Try. A missing argument leaves its
        ' text as Nothing, which makes its part of the marker empty.
        ARRArgs = rbfArgs.AsArray
        Xobj = ARRArgs.GetValue(0)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        XLAT = XTypeValue.Value ' Get the 0th argument.

        Xobj = ARRArgs.GetValue(1)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        XLON = XTypeValue.Value ' Get the 1st argument.

        Try

            Dim mapHTML As String

            ' The query string is built one option at a time, each joined with &. The marker value
            ' is latitude;longitude followed by a label and a title, all separated by semicolons,
            ' and %20 stands for a space because the address is not encoded later.
            mapHTML = "https://maps-org.example/apps/Embed/index.html?webmap=WEBMAP_ID"
            mapHTML = mapHTML + "&zoom=true"
            mapHTML = mapHTML + "&previewImage=false"
            mapHTML = mapHTML + "&scale=true"
            mapHTML = mapHTML + "&legendlayers=true"
            mapHTML = mapHTML + "&disable_scroll=false"
            mapHTML = mapHTML + "&theme=light"
            mapHTML = mapHTML + "&marker=" & XLAT & ";" & XLON
            mapHTML = mapHTML + ";;Ponto%20Indicado;;TOPOCAD2000"

            ' psi is declared As Object, so the property assignments below are late-bound and
            ' checked only at run time.
            Dim psi As Object = New ProcessStartInfo()
            psi.FileName = mapHTML
            ' UseShellExecute must be True for a web address, because the shell hands the address
            ' to the registered browser instead of trying to run it as a program. The window
            ' settings travel with that start request.
            psi.UseShellExecute = True
            psi.CreateNoWindow = True
            psi.WindowStyle = ProcessWindowStyle.Maximized
            ' Start returns as soon as the launch is requested, so failures inside the browser
            ' afterwards are not seen here.
            System.Diagnostics.Process.Start(psi)

            result = 1

        Catch ex As System.Exception

            ' Reached when the shell cannot start anything for the address: the user sees the
            ' message and LISP receives 0.
            result = 0
            MsgBox("***MAPA NÃO PODE SER ABERTO***")

        End Try

        FCUMAP = New ResultBuffer(New TypedValue(5003, result))

    End Function

    ''' <summary>
    ''' Picks the code text passed to the external conversion batch, based on IDAT. Each value from
    ''' 3 to 16 maps to its own code. Any other value leaves XDATUM empty, and the batch is then
    ''' started with an empty argument. The Ifs are independent, but at most one matches because
    ''' each compares against a different constant.
    ''' </summary>
    Public Sub FXDATUM()

        ' Reset first, so a code from a previous call never carries over into a call with an
        ' unmapped index.
        XDATUM = ""

        If IDAT = 3 Then XDATUM = "31983" 'SIRGAS2000-UTM-23S
        If IDAT = 4 Then XDATUM = "27493"
        If IDAT = 5 Then XDATUM = "3763"
        If IDAT = 6 Then XDATUM = "27561"
        If IDAT = 7 Then XDATUM = "3942"
        If IDAT = 8 Then XDATUM = "3943"
        If IDAT = 9 Then XDATUM = "3944"
        If IDAT = 10 Then XDATUM = "3945"
        If IDAT = 11 Then XDATUM = "3946"
        If IDAT = 12 Then XDATUM = "3947"
        If IDAT = 13 Then XDATUM = "3948"
        If IDAT = 14 Then XDATUM = "3949"
        If IDAT = 15 Then XDATUM = "3950"
        If IDAT = 16 Then XDATUM = "2154" 'RGF93/Lambert-93(EPSG::2154)

    End Sub

    ''' <summary>
    ''' Converts one projected point to geographic coordinates through an external batch. The
    ''' arguments are a folder prefix, the FXDATUM code index, and easting and northing as text.
    ''' Returns latitude and longitude as text plus the RETCOD status; all three are "0" or 0 when
    ''' any step fails.
    ''' </summary>
    <Teigha.Runtime.LispFunction("FCUTMGEO3")>
    Public Function FCUTMGEO3(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        Dim ARRArgs As Array, Xobj As Object
        Dim XTypeValue As New TypedValue
        Dim XUTME, XUTMN As String

        ARRArgs = rbfArgs.AsArray
        Xobj = ARRArgs.GetValue(0)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        ' XDRV is used as a plain prefix for both the batch path and the GDAL subfolder paths
        ' below, so it must include its trailing separator.
        XDRV = XTypeValue.Value ' Get the 0th argument.

        Xobj = ARRArgs.GetValue(1)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        ' The Object value is converted to Integer at run time. A missing argument becomes 0,
        ' which FXDATUM maps to an empty code, and non-numeric text throws InvalidCastException
        ' before the Try.
        IDAT = XTypeValue.Value ' Get the 1st argument.

        Xobj = ARRArgs.GetValue(2)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        XUTME = XTypeValue.Value ' Get the 2nd argument.

        Xobj = ARRArgs.GetValue(3)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        XUTMN = XTypeValue.Value ' Get the 3rd argument.

        ' The input may use a decimal comma. Replacing it with a dot gives the batch a dot-decimal
        ' pair such as "333640.5 7395000.25". A comma used as a thousands separator would also
        ' become a dot, so the text must not contain digit grouping.
        XUTME = XUTME.Replace(",", ".")
        XUTMN = XUTMN.Replace(",", ".")

        Try

            ' XDATUM must be chosen before the batch starts, because it is the batch's only
            ' argument.
            FXDATUM()

            ' VB strings have no escape sequences, so "\\" inserts two backslash characters.
            ' Windows path handling treats the doubled separator as one.
            ARQTXT = XDRV + "GDAL\\UTMGEO-UTM.TXT"

            ' StreamWriter creates or overwrites the file, so each call starts from a fresh input
            ' file.
            Dim writer As New IO.StreamWriter(ARQTXT)

            ' The batch gets one line: easting, a single space, then northing. Write adds no line
            ' terminator, unlike WriteLine.
            LINHA = XUTME + " " + XUTMN
            writer.Write(LINHA)
            ' Closing flushes the text to disk. This must happen before the batch runs, or the
            ' batch could read an empty file.
            writer.Close()

            RETCOD = 1

            ' The batch file sits directly in the XDRV folder, while its data files live in the
            ' GDAL subfolder.
            Dim ARQBAT As String = XDRV + "GDAL-UTMGEO.BAT"
            Dim psi As New ProcessStartInfo(ARQBAT, XDATUM)
            psi.CreateNoWindow = True
            psi.WindowStyle = ProcessWindowStyle.Hidden
            ' WaitForExit blocks until the batch ends, so the output file is complete before it is
            ' read. The exit code is not examined; success is judged only by being able to read
            ' and split the output.
            System.Diagnostics.Process.Start(psi).WaitForExit()

            ARQTXT = XDRV + "GDAL\\UTMGEO-GEOX.TXT"

            Dim reader As New IO.StreamReader(ARQTXT)
            ' Only the first line is read. For an empty file, ReadLine returns Nothing and Split
            ' then throws, which the Catch turns into the "0" results.
            LINHA = reader.ReadLine()
            reader.Close()

            ' Split uses a single space: the first token becomes VVLON and the second VVLAT, so
            ' "-46.63 -23.55" gives VVLON "-46.63" and VVLAT "-23.55". Two adjacent spaces produce
            ' an empty second token, and fewer than two tokens throws IndexOutOfRangeException
            ' into the Catch.
            Dim tokens() As String = LINHA.Split(" ")

            VVLON = tokens(0)
            VVLAT = tokens(1)

        Catch ex As System.Exception

            ' Every failure, from file access to parsing, collapses into status 0 with both
            ' coordinates "0", and the exception itself is discarded.
            RETCOD = 0
            VVLON = "0"
            VVLAT = "0"

        End Try

        ' Latitude is returned before longitude, the reverse of the order read from the file.
        FCUTMGEO3 = New ResultBuffer(New TypedValue(5005, VVLAT), New TypedValue(5005, VVLON), New TypedValue(5003, RETCOD))

    End Function

    ''' <summary>
    ''' Reverse of FCUTMGEO3. The arguments are a folder prefix, the FXDATUM index, and longitude
    ''' then latitude. It writes them to GEOUTM-GEO.TXT, runs GDAL-GEOUTM.BAT, and returns Y, X and
    ''' RETCOD.
    ''' </summary>
    <Teigha.Runtime.LispFunction("FCGEOUTM3")>
    Public Function FCGEOUTM3(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        Dim ARRArgs As Array, Xobj As Object
        Dim XTypeValue As New TypedValue

        ARRArgs = rbfArgs.AsArray
        Xobj = ARRArgs.GetValue(0)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        XDRV = XTypeValue.Value ' Get the 0th argument.

        Xobj = ARRArgs.GetValue(1)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        IDAT = XTypeValue.Value ' Get the 1st argument.

        Xobj = ARRArgs.GetValue(2)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        ' GEOE and GEON are Double fields, so these arguments must be numbers or numeric text. A
        ' missing one becomes 0, and invalid text throws before the Try.
        GEOE = XTypeValue.Value ' Get the 2nd argument.

        Xobj = ARRArgs.GetValue(3)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        GEON = XTypeValue.Value ' Get the 3rd argument.

        Try

            FXDATUM()

            ARQTXT = XDRV + "GDAL\\GEOUTM-GEO.TXT"

            Dim writer As New IO.StreamWriter(ARQTXT)

            ' The & operator formats each Double with the current culture, so the decimal
            ' separator written to the file follows the machine's regional setting. FCUTMGEO3, by
            ' contrast, forces dots in its text input.
            LINHA = GEOE & " " & GEON

            writer.Write(LINHA)
            writer.Close()

            RETCOD = 1

            Dim ARQBAT As String = XDRV + "GDAL-GEOUTM.BAT"
            Dim psi As New ProcessStartInfo(ARQBAT, XDATUM)
            psi.CreateNoWindow = True
            psi.WindowStyle = ProcessWindowStyle.Hidden
            System.Diagnostics.Process.Start(psi).WaitForExit()

            ARQTXT = XDRV + "GDAL\\GEOUTM-UTMX.TXT"

            Dim reader As New IO.StreamReader(ARQTXT)
            LINHA = reader.ReadLine()
            reader.Close()

            ' The first token is stored as VVUTMX and the second as VVUTMY. A line with fewer than
            ' two space-separated tokens fails into the Catch.
            Dim tokens() As String = LINHA.Split(" ")

            VVUTMX = tokens(0)
            VVUTMY = tokens(1)

        Catch ex As System.Exception

            RETCOD = 0
            VVUTMX = "0"
            VVUTMY = "0"

        End Try

        ' The second token (VVUTMY) comes first in the result, then VVUTMX, then the status as a
        ' short integer.
        FCGEOUTM3 = New ResultBuffer(New TypedValue(5005, VVUTMY), New TypedValue(5005, VVUTMX), New TypedValue(5003, RETCOD))

    End Function

    ''' <summary>
    ''' Inverse UTM computed in-process. The arguments are a datum index from 0 to 5, easting,
    ''' northing, the central meridian as a positive whole number of degrees, N or S, and E or W for
    ''' the meridian's side. Returns decimal latitude, decimal longitude, convergence and scale
    ''' factor as reals.
    ''' </summary>
    <Teigha.Runtime.LispFunction("FCUTMGEO2")>
    Public Function FCUTMGEO2(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        Dim ARRArgs As Array, Xobj As Object
        Dim XTypeValue As New TypedValue

        ARRArgs = rbfArgs.AsArray

        Xobj = ARRArgs.GetValue(0)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        ' Each Value is converted to the field's type at run time: a missing argument becomes 0
        ' for numbers and Nothing for text. Text that is not a number throws InvalidCastException
        ' straight to the caller, because this entry point has no Try.
        IDAT = XTypeValue.Value ' Get the 0th argument.

        Xobj = ARRArgs.GetValue(1)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        UTME = XTypeValue.Value ' Get the 1st argument.

        Xobj = ARRArgs.GetValue(2)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        UTMN = XTypeValue.Value ' Get the 2nd argument.

        Xobj = ARRArgs.GetValue(3)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        MC = XTypeValue.Value ' Get the 3rd argument.

        Xobj = ARRArgs.GetValue(4)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        NS = XTypeValue.Value ' Get the 4th argument.

        Xobj = ARRArgs.GetValue(5)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        EW = XTypeValue.Value ' Get the 5th argument.

        ' The fields are passed by value, so the converter works on copies; its only outputs are
        ' VVLATDEC and VVLONDEC.
        CONV_UTMGEO2(IDAT, UTME, UTMN, MC, NS, EW)

        ' Must run after the conversion, because it reads the fresh VVLATDEC and VVLONDEC. It sets
        ' VVCM and VVFE, which are returned below.
        CALCULA_CONVERGENCIA_FATORDEESCALA(VVLATDEC, VVLONDEC, NS, EW)

        FCUTMGEO2 = New ResultBuffer(New TypedValue(5001, VVLATDEC), New TypedValue(5001, VVLONDEC), New TypedValue(5001, VVCM), New TypedValue(5001, VVFE))

    End Function

    ''' <summary>
    ''' Inverse transverse Mercator using series in the third flattening n, with Newton iteration
    ''' for the latitude. It uses scale 0.9996, false easting 500000, and a false northing of
    ''' 10000000 for southern points. The datum index selects the semi-axes; an index outside 0 to 5
    ''' leaves them at 0, so b/a is 0/0 and every result is NaN.
    ''' </summary>
    Private Sub CONV_UTMGEO2(ByVal XIDATUM As Integer, ByVal XUTME As Double, ByVal XUTMN As Double, ByVal XMC As Integer, ByVal XNS As String, ByVal XEW As String)

        Dim N4, E4 As Double
        Dim mc4 As Integer

        N4 = XUTMN
        E4 = XUTME
        mc4 = XMC

        ' Option Compare Text makes "w" match as well, so a meridian of 45 with W becomes -45. The
        ' E test leaves the value unchanged, and any other letter also leaves it positive.
        If XEW = "W" Then mc4 = mc4 * -1
        If XEW = "E" Then mc4 = mc4

        Dim ns4 As Integer
        ' ns4 stays 0 for any letter other than N or S. Every later test checks ns4 = 1 and
        ' otherwise treats the point as southern.
        If XNS = "N" Then ns4 = 1
        If XNS = "S" Then ns4 = -1

        'VERIFICA DATUM
        Dim DMERA, DPOLAR As Double  'MERA: SEMI EIXO MAIOR, POLAR: SEMI EIXO MENOR

        If XIDATUM = 0 Then 'SAD-69
            DMERA = 6378160
            DPOLAR = 6356774.71919531
        End If

        If XIDATUM = 1 Then 'Corrego Alegre
            DMERA = 6378388
            DPOLAR = 6356911.94612795
        End If

        If XIDATUM = 2 Then 'WGS-84
            DMERA = 6378137
            DPOLAR = 6356752.31424518
        End If

        If XIDATUM = 3 Then 'SIRGAS2000
            DMERA = 6378137
            DPOLAR = 6356752.31414036
        End If

        If XIDATUM = 4 Then
            DMERA = 6378388
            DPOLAR = 6356911.9
        End If

        If XIDATUM = 5 Then
            DMERA = 6378137
            DPOLAR = 6356752.3141
        End If

        Dim DEXC As Double
        ' First eccentricity, e = sqrt(1 - (b/a)^2); about 0.0818 for the 6378137 m semi-major
        ' axis used by indexes 2, 3 and 5.
        DEXC = Sqrt(1 - ((DPOLAR / DMERA) ^ 2))

        Dim DFN, DK0, DE1, DFE, DA As Double
        DFN = 0
        DK0 = 0.9996
        DE1 = (1 - Sqrt(1 - DEXC * DEXC)) / (1 + Sqrt(1 - DEXC * DEXC))
        DFE = 500000
        ' Third flattening, n = (a - b)/(a + b). For a = 6378137 and b ≈ 6356752.314 this is about
        ' 0.0016792, small enough that the powers up to n^10 below shrink very fast.
        Dim DN As Double = (DMERA - DPOLAR) / (DMERA + DPOLAR)
        ' Rectifying radius A. A·π/2 is the meridian arc from the equator to the pole, and
        ' dividing a northing by k0·A gives the normalised arc ξ. For the values above, A ≈
        ' 6367449.15 m.
        DA = DMERA / (1 + DN) * (1 + 0.25 * DN ^ 2 + 0.015625 * DN ^ 4 + 0.00390625 * DN ^ 6 + 0.00152587890625 * DN ^ 8 + 0.0007476806640625 * DN ^ 10)

        ' Coefficients of the series that maps the ellipsoidal ξ and η back to their spherical
        ' counterparts. Each is a polynomial in n that starts at the power equal to its index, so
        ' DB7 contributes only from n^7 upward.
        Dim DB1 As Double = 0.5 * DN - 0.6666666666666666 * DN ^ 2 + 0.3854166666666667 * DN ^ 3 - 0.002777777777777778 * DN ^ 4 - 0.158203125 * DN ^ 5 + 0.15905919312169312 * DN ^ 6 - 0.13967600343088624 * DN ^ 7 + 0.11728137696050643 * DN ^ 8 - 0.07564682993845204 * DN ^ 9 + 0.031220110524583594 * DN ^ 10
        Dim DB2 As Double = 0.020833333333333332 * DN ^ 2 + 0.06666666666666667 * DN ^ 3 - 0.3034722222222222 * DN ^ 4 + 0.4380952380952381 * DN ^ 5 - 0.2890188388723545 * DN ^ 6 + 0.04285796957671958 * DN ^ 7 + 0.07104472954787625 * DN ^ 8 - 0.0825257127682723 * DN ^ 9 + 0.10655334542825998 * DN ^ 10
        Dim DB3 As Double = 0.035416666666666666 * DN ^ 3 - 0.04404761904761905 * DN ^ 4 - 0.046651785714285715 * DN ^ 5 + 0.06138668430335097 * DN ^ 6 + 0.15952069210207231 * DN ^ 7 - 0.3639893916847042 * DN ^ 8 + 0.26628241074442655 * DN ^ 9 - 0.04074740799829801 * DN ^ 10
        Dim DB4 As Double = 0.02726314484126984 * DN ^ 4 - 0.021825396825396824 * DN ^ 5 - 0.11439745921516754 * DN ^ 6 + 0.1869933461600128 * DN ^ 7 + 0.042295589017865495 * DN ^ 8 - 0.24099671496199274 * DN ^ 9 - 0.017036401873367607 * DN ^ 10
        Dim DB5 As Double = 0.02841641865079365 * DN ^ 5 - 0.027268468414301746 * DN ^ 6 - 0.1253518412047058 * DN ^ 7 + 0.1838313515830877 * DN ^ 8 + 0.20204924280973116 * DN ^ 9 - 0.5153270518502853 * DN ^ 10
        Dim DB6 As Double = 0.03233083094085698 * DN ^ 6 - 0.031533210231126894 * DN ^ 7 - 0.17070029912733595 * DN ^ 8 + 0.2501531511367821 * DN ^ 9 + 0.3279611048084538 * DN ^ 10
        Dim DB7 As Double = 0.03973552796306703 * DN ^ 7 - 0.03993272440972094 * DN ^ 8 - 0.23917275861375797 * DN ^ 9 + 0.34215442318796035 * DN ^ 10

        Dim DXI As Double
        ' Southern northings are measured down from 10000000, so the distance from the equator is
        ' 10000000 - N. Example: N = 7395000 gives 2605000 m, and ξ = 2605000 / (0.9996 ·
        ' 6367449.15) ≈ 0.4093.
        If ns4 = 1 Then
            DXI = N4 / (DK0 * DA)
        Else
            DXI = (10000000 - N4) / (DK0 * DA)
        End If
        ' η is the easting's offset from the 500000 false easting, in the same normalised units.
        ' For example, E = 333640 gives -166360 / 6364902 ≈ -0.02614.
        Dim DETA As Double = (E4 - DFE) / (DK0 * DA)

        ' Subtracting the series terms gives the spherical ξ' and η'. The sin·cosh and cos·sinh
        ' pairs are the real and imaginary parts of sin(2kζ), where ζ = ξ + iη.
        Dim DXI1 As Double = DXI - (DB1 * Sin(2 * DXI) * Cosh(2 * DETA) + DB2 * Sin(4 * DXI) * Cosh(4 * DETA) + DB3 * Sin(6 * DXI) * Cosh(6 * DETA) + DB4 * Sin(8 * DXI) * Cosh(8 * DETA) + DB5 * Sin(10 * DXI) * Cosh(10 * DETA) + DB6 * Sin(12 * DXI) * Cosh(12 * DETA) + DB7 * Sin(14 * DXI) * Cosh(14 * DETA))
        Dim DETA1 As Double = DETA - (DB1 * Cos(2 * DXI) * Sinh(2 * DETA) + DB2 * Cos(4 * DXI) * Sinh(4 * DETA) + DB3 * Cos(6 * DXI) * Sinh(6 * DETA) + DB4 * Cos(8 * DXI) * Sinh(8 * DETA) + DB5 * Cos(10 * DXI) * Sinh(10 * DETA) + DB6 * Cos(12 * DXI) * Sinh(12 * DETA) + DB7 * Cos(14 * DXI) * Sinh(14 * DETA))
        ' τ' is the tangent of the conformal latitude, and DLAMBDA is the longitude from the
        ' central meridian in radians. In the running example DLAMBDA ≈ atan(sinh(-0.02614) /
        ' cos(0.4093)) ≈ -0.0285 rad, about -1.63°.
        Dim DTAUL As Double = Sin(DXI1) / Sqrt(Sinh(DETA1) ^ 2 + Cos(DXI1) ^ 2)
        Dim DLAMBDA As Double = Atan(Sinh(DETA1) / Cos(DXI1))
        ' Newton's method finds the tangent τ of the geodetic latitude whose conformal tangent
        ' equals τ', starting from τ' itself.
        Dim DTAU0 As Double = DTAUL

        'MELHOR PARA ELIPSE IRREGULAR, INCORPORA EXCENTRICIDADE NO CALCULO
        Dim DSIG1 As Double = Sinh(DEXC * ATanH(DEXC * DTAU0 / Sqrt(1 + DTAU0 ^ 2)))
        ' σ depends on the current τ; DFT1 is the residual f(τ) and DDFT1 its derivative, so DTAU1
        ' is one Newton step. The blocks below repeat the same step, each starting from the
        ' previous τ.
        Dim DFT1 As Double = DTAU0 * Sqrt(1 + DSIG1 ^ 2) - DSIG1 * Sqrt(1 + DTAU0 ^ 2) - DTAUL
        Dim DDFT1 As Double = (Sqrt((1 + DSIG1 ^ 2) * (1 + DTAU0 ^ 2)) - DSIG1 * DTAU0) * (1 - DEXC ^ 2) * Sqrt(1 + DTAU0 ^ 2) / (1 + (1 - DEXC ^ 2) * DTAU0 ^ 2)
        Dim DTAU1 As Double = DTAU0 - DFT1 / DDFT1

        ' Exactly seven steps run, with no convergence test. DTAU7, from the last step, is the
        ' value the latitude is taken from.
        Dim DSIG2 As Double = Sinh(DEXC * ATanH(DEXC * DTAU1 / Sqrt(1 + DTAU1 ^ 2)))
        Dim DFT2 As Double = DTAU1 * Sqrt(1 + DSIG2 ^ 2) - DSIG2 * Sqrt(1 + DTAU1 ^ 2) - DTAUL
        Dim DDFT2 As Double = (Sqrt((1 + DSIG2 ^ 2) * (1 + DTAU1 ^ 2)) - DSIG2 * DTAU1) * (1 - DEXC ^ 2) * Sqrt(1 + DTAU1 ^ 2) / (1 + (1 - DEXC ^ 2) * DTAU1 ^ 2)
        Dim DTAU2 As Double = DTAU1 - DFT2 / DDFT2

        Dim DSIG3 As Double = Sinh(DEXC * ATanH(DEXC * DTAU2 / Sqrt(1 + DTAU2 ^ 2)))
        Dim DFT3 As Double = DTAU2 * Sqrt(1 + DSIG3 ^ 2) - DSIG3 * Sqrt(1 + DTAU2 ^ 2) - DTAUL
        Dim DDFT3 As Double = (Sqrt((1 + DSIG3 ^ 2) * (1 + DTAU2 ^ 2)) - DSIG3 * DTAU2) * (1 - DEXC ^ 2) * Sqrt(1 + DTAU2 ^ 2) / (1 + (1 - DEXC ^ 2) * DTAU2 ^ 2)
        Dim DTAU3 As Double = DTAU2 - DFT3 / DDFT3

        Dim DSIG4 As Double = Sinh(DEXC * ATanH(DEXC * DTAU3 / Sqrt(1 + DTAU3 ^ 2)))
        Dim DFT4 As Double = DTAU3 * Sqrt(1 + DSIG4 ^ 2) - DSIG4 * Sqrt(1 + DTAU3 ^ 2) - DTAUL
        Dim DDFT4 As Double = (Sqrt((1 + DSIG4 ^ 2) * (1 + DTAU3 ^ 2)) - DSIG4 * DTAU3) * (1 - DEXC ^ 2) * Sqrt(1 + DTAU3 ^ 2) / (1 + (1 - DEXC ^ 2) * DTAU3 ^ 2)
        Dim DTAU4 As Double = DTAU3 - DFT4 / DDFT4

        Dim DSIG5 As Double = Sinh(DEXC * ATanH(DEXC * DTAU4 / Sqrt(1 + DTAU4 ^ 2)))
        Dim DFT5 As Double = DTAU4 * Sqrt(1 + DSIG5 ^ 2) - DSIG5 * Sqrt(1 + DTAU4 ^ 2) - DTAUL
        Dim DDFT5 As Double = (Sqrt((1 + DSIG5 ^ 2) * (1 + DTAU4 ^ 2)) - DSIG5 * DTAU4) * (1 - DEXC ^ 2) * Sqrt(1 + DTAU4 ^ 2) / (1 + (1 - DEXC ^ 2) * DTAU4 ^ 2)
        Dim DTAU5 As Double = DTAU4 - DFT5 / DDFT5

        Dim DSIG6 As Double = Sinh(DEXC * ATanH(DEXC * DTAU5 / Sqrt(1 + DTAU5 ^ 2)))
        Dim DFT6 As Double = DTAU5 * Sqrt(1 + DSIG6 ^ 2) - DSIG6 * Sqrt(1 + DTAU5 ^ 2) - DTAUL
        Dim DDFT6 As Double = (Sqrt((1 + DSIG6 ^ 2) * (1 + DTAU5 ^ 2)) - DSIG6 * DTAU5) * (1 - DEXC ^ 2) * Sqrt(1 + DTAU5 ^ 2) / (1 + (1 - DEXC ^ 2) * DTAU5 ^ 2)
        Dim DTAU6 As Double = DTAU5 - DFT6 / DDFT6

        Dim DSIG7 As Double = Sinh(DEXC * ATanH(DEXC * DTAU6 / Sqrt(1 + DTAU6 ^ 2)))
        Dim DFT7 As Double = DTAU6 * Sqrt(1 + DSIG7 ^ 2) - DSIG7 * Sqrt(1 + DTAU6 ^ 2) - DTAUL
        Dim DDFT7 As Double = (Sqrt((1 + DSIG7 ^ 2) * (1 + DTAU6 ^ 2)) - DSIG7 * DTAU6) * (1 - DEXC ^ 2) * Sqrt(1 + DTAU6 ^ 2) / (1 + (1 - DEXC ^ 2) * DTAU6 ^ 2)
        Dim DTAU7 As Double = DTAU6 - DFT7 / DDFT7

        ' Converts to degrees: the longitude offset from the meridian, and latitudes from each
        ' Newton step.
        Dim DLONREL As Double = DLAMBDA * 180 / PI
        Dim DLAT1 As Double = Atan(DTAU1) * 180 / PI
        Dim DLAT2 As Double = Atan(DTAU2) * 180 / PI
        Dim DLAT3 As Double = Atan(DTAU3) * 180 / PI
        Dim DLAT4 As Double = Atan(DTAU4) * 180 / PI
        Dim DLAT5 As Double = Atan(DTAU5) * 180 / PI
        Dim DLAT6 As Double = Atan(DTAU6) * 180 / PI
        Dim DLAT7 As Double = Atan(DTAU7) * 180 / PI
        ' τ is positive in both hemispheres, because southern ξ was measured from 10000000. The
        ' magnitude is therefore taken and the sign restored from ns4.
        Dim DLATABS As Double = Math.Abs(DLAT7)
        Dim DLATDEC As Double
        If ns4 = 1 Then
            DLATDEC = DLATABS
        Else
            DLATDEC = DLATABS * -1
        End If
        ' Adding the signed meridian gives the absolute longitude, for example -45 + (-1.63) =
        ' -46.63.
        Dim DLONDEC As Double = mc4 + DLONREL
        Dim DLONABS As Double = Math.Abs(DLONREL)

        Dim ILATG As Integer = CInt(Math.Truncate(Math.Abs(DLATDEC))) * Math.Sign(DLATDEC)
        Dim ILATM As Integer = CInt(Math.Truncate(Math.Abs(60 * (DLATDEC - ILATG))))
        Dim DLATSEG As Double = 3600 * (Math.Abs(DLATDEC - ILATG) - ILATM / 60)
        Dim SLATGMS As String = CStr(ILATG) & "°" & CStr(ILATM) & "'" & DLATSEG.ToString("F5") & """"

        Dim ILONG As Integer = CInt(Math.Truncate(DLONDEC)) * Math.Sign(DLAT7)
        Dim ILONM As Integer = CInt(Math.Truncate(Math.Abs(60 * (DLONDEC - ILONG))))
        Dim DLONSEG As Double = 3600 * (Math.Abs(DLONDEC - ILONG) - ILONM / 60)
        Dim SLONGMS As String = CStr(ILONG) & "°" & CStr(ILONM) & "'" & DLONSEG.ToString("F5") & """"

        ' These two fields are the routine's outputs. FCUTMGEO2 reads them and passes them on to
        ' CALCULA_CONVERGENCIA_FATORDEESCALA.
        VVLONDEC = DLONDEC
        VVLATDEC = DLATDEC

    End Sub

    ''' <summary>
    ''' Forward UTM. The arguments are a datum index from 0 to 5, latitude and longitude in decimal
    ''' degrees, and a central meridian to force (0 lets the longitude choose it). Returns northing,
    ''' easting, the meridian used, and the convergence packed as D.MMSS by DEGGMS, all as reals.
    ''' </summary>
    <Teigha.Runtime.LispFunction("FCGEOUTM2")>
    Public Function FCGEOUTM2(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        Dim ARRArgs As Array, Xobj As Object
        Dim XTypeValue As New TypedValue

        ARRArgs = rbfArgs.AsArray

        Xobj = ARRArgs.GetValue(0)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        IDAT = XTypeValue.Value ' Get the 0th argument.

        Xobj = ARRArgs.GetValue(1)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        LATGR = XTypeValue.Value ' Get the 1st argument.

        Xobj = ARRArgs.GetValue(2)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        LONGR = XTypeValue.Value ' Get the 2nd argument.

        Xobj = ARRArgs.GetValue(3)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        IMEC = XTypeValue.Value ' Get the 3rd argument.

        ' Works entirely on the fields just set, and leaves UTMN, UTME, MC and CM for the return
        ' below.
        CONV_GEOUTM2()

        FCGEOUTM2 = New ResultBuffer(New TypedValue(5001, UTMN), New TypedValue(5001, UTME), New TypedValue(5001, MC), New TypedValue(5001, CM))

    End Function

    ''' <summary>
    ''' Forward transverse Mercator using the classical power series in p, the longitude difference
    ''' in units of 10000 arc-seconds. It uses scale 0.9996, false easting 500000 and a southern
    ''' false northing of 10000000. Latitude and longitude are used as magnitudes and the hemisphere
    ''' affects only the northing, so the meridian is a positive number of degrees.
    ''' </summary>
    Private Sub CONV_GEOUTM2()

        Dim DLAT, DLON As Double
        Dim XIDATUM As Integer = IDAT
        DLAT = LATGR
        DLON = LONGR
        Dim ISAD69 As Integer = 0
        Dim ICORREGO As Integer = 1
        Dim IWGS84 As Integer = 2
        Dim ISIRGAS As Integer = 3
        Dim IDATUM73 As Integer = 4
        Dim IETRS89 As Integer = 5
        Dim NRDATUM, MC4 As Integer
        Dim NOME_SAD69 As String = "SAD-69"
        Dim NOME_CORREGO As String = "Córrego Alegre"
        Dim NOME_WGS84 As String = "WGS-84"
        Dim NOME_SIRGAS As String = "SIRGAS2000"
        Dim NOME_DATUM73 As String = "PT-DATUM 73"
        Dim NOME_ETRS89 As String = "PT-TM06/ETRS89"
        Dim DA_SAD69 As Double = 6378160
        Dim DA_CORREGO As Double = 6378388
        Dim DA_WGS84 As Double = 6378137
        Dim DA_SIRGAS As Double = 6378137
        Dim DA_DATUM73 As Double = 6378388
        Dim DA_ETRS89 As Double = 6378137
        Dim DIF_SAD69 As Double = 298.25000004
        Dim DIF_CORREGO As Double = 297.00074502
        Dim DIF_WGS84 As Double = 298.257223563
        Dim DIF_SIRGAS As Double = 298.257222101
        Dim DIF_DATUM73 As Double = 297
        Dim DIF_ETRS89 As Double = 298.257222101
        ' The lists below are indexed by IDAT, so IDAT must be 0 to 5. Any other value makes the
        ' List indexer throw ArgumentOutOfRangeException, which nothing in this routine or its
        ' entry point catches.
        NRDATUM = IDAT + 1

        Dim datum_a As Double 'TAMANHO DO RAIO EQUATORIAL (EIXO MAIOR)
        Dim datum_b As Double 'TAMANHO DO RAIO POLAR (EIXO MENOR)
        Dim datum_ie As Double 'INVERSO DO ACHATAMENTO
        Dim datum_c As Double 'PRIMEIRA EXCENTRICIDADE
        Dim datum_d As Double 'SEGUNDA EXCENTRICIDADE
        Dim datum_aa, datum_bb, datum_cc, datum_dd, datum_ee, datum_ff As Double
        Dim DLATRAD, DARCO, DARCO0, DLONABS, DDIFSEG, DP, DNU, DSEN1, DII, DTERMO2, DCONVGMS, DIII, DTERMO4, DA6, DTERMO6, DNORTE As Double
        Dim DIV, DTERMO1, DV, DTERMO3, DB5, DTERMO5, DESTE, DXII, DC1, DXIII, DC3, DC5COEF, DC5, DCONV As Double

        Dim LISTA_A As New List(Of Double)(New Double() {DA_SAD69, DA_CORREGO, DA_WGS84, DA_SIRGAS, DA_DATUM73, DA_ETRS89})
        datum_a = LISTA_A(NRDATUM - 1)
        Dim LISTA_IE As New List(Of Double)(New Double() {DIF_SAD69, DIF_CORREGO, DIF_WGS84, DIF_SIRGAS, DIF_DATUM73, DIF_ETRS89})
        datum_ie = LISTA_IE(NRDATUM - 1)
        ' Derives b from a and the inverse flattening; datum_c is the first eccentricity and
        ' datum_d the second. For example, an inverse flattening of 298.257223563 gives b ≈
        ' 6356752.314 and datum_c² ≈ 0.0066944.
        datum_b = datum_a * (1 - 1 / datum_ie)
        datum_c = Sqrt(datum_a ^ 2 - datum_b ^ 2) / datum_a
        datum_d = Sqrt(datum_a ^ 2 - datum_b ^ 2) / datum_b
        ' Coefficients of the meridian arc series, in powers of datum_c. In VB the / operator
        ' always divides in floating point, so 3 / 4 is 0.75, not 0.
        datum_aa = 1 + 3 / 4 * datum_c ^ 2 + 45 / 64 * datum_c ^ 4 + 175 / 256 * datum_c ^ 6 + 11025 / 16384 * datum_c ^ 8 + 43659 / 65536 * datum_c ^ 10
        datum_bb = 3 / 4 * datum_c ^ 2 + 15 / 16 * datum_c ^ 4 + 525 / 512 * datum_c ^ 6 + 2205 / 2048 * datum_c ^ 8 + 72765 / 65536 * datum_c ^ 10
        datum_cc = 15 / 64 * datum_c ^ 4 + 105 / 256 * datum_c ^ 6 + 2205 / 4096 * datum_c ^ 8 + 10395 / 16384 * datum_c ^ 10
        datum_dd = 35 / 512 * datum_c ^ 6 + 315 / 2048 * datum_c ^ 8 + 31185 / 131072 * datum_c ^ 10
        datum_ee = 315 / 16384 * datum_c ^ 8 + 3465 / 65536 * datum_c ^ 10
        datum_ff = 639 / 131072 * datum_c ^ 10

        ' Uses |latitude|, so the arc is the distance from the equator; the southern case is
        ' handled when the northing is formed.
        DLATRAD = RADIANOS(Math.Abs(LATGR))
        ' Meridian arc length from the equator to the latitude. The next step scales it by 0.9996
        ' to give the northing on the central meridian.
        DARCO = datum_a * (1 - datum_c ^ 2) * (datum_aa * DLATRAD - datum_bb / 2 * Sin(2 * DLATRAD) + datum_cc / 4 * Sin(4 * DLATRAD) - datum_dd / 6 * Sin(6 * DLATRAD) + datum_ee / 8 * Sin(8 * DLATRAD) - datum_ff / 10 * Sin(10 * DLATRAD))
        DARCO0 = 0.9996 * DARCO
        DLONABS = Math.Abs(LONGR)
        'verifica se foi passado M.C, se nao, usa normal
        If IMEC = 0 Then
            MC4 = CInt(Math.Truncate(Math.Abs(DLONABS) / 6) * 6 + 3)
        Else
            MC4 = IMEC
        End If
        ' Offset from the meridian in arc-seconds, then in units of 10000 seconds: (46.63 -
        ' 45)·3600 = 5868 s, so DP = 0.5868. DP is positive when |longitude| exceeds the meridian.
        DDIFSEG = (DLONABS - MC4) * 3600
        DP = DDIFSEG * 0.0001
        ' Radius of curvature in the prime vertical at the latitude.
        DNU = datum_a / Sqrt(1 - datum_c ^ 2 * Sin(DLATRAD) ^ 2)
        ' GMSDEG reads 0.0001 as 0°00'01", so DSEN1 is the sine of one arc-second, the unit the
        ' series coefficients are built on.
        DSEN1 = Sin(RADIANOS(GMSDEG(0.0001)))
        DII = DNU * Sin(DLATRAD) * Cos(DLATRAD) * DSEN1 ^ 2 / 2 * 99960000.0
        ' Even powers of DP add to the northing; odd powers build the easting below.
        DTERMO2 = DII * DP ^ 2
        DIII = DSEN1 ^ 4 * DNU * Sin(DLATRAD) * Cos(DLATRAD) ^ 3 / 24 * (5 - Tan(DLATRAD) ^ 2 + 9 * datum_d ^ 2 * Cos(DLATRAD) ^ 2 + 4 * datum_d ^ 4 * Cos(DLATRAD) ^ 4) * 0.9996 * 1.0E+16
        DTERMO4 = DIII * DP ^ 4
        DA6 = DSEN1 ^ 6 * DNU * Sin(DLATRAD) * Cos(DLATRAD) ^ 5 / 720 * (61 - 58 * Tan(DLATRAD) ^ 2 + Tan(DLATRAD) ^ 4 + 270 * datum_d ^ 2 * Cos(DLATRAD) ^ 2 - 330 * datum_d ^ 2 * Sin(DLATRAD) ^ 2) * 0.9996 * 1.0E+24
        DTERMO6 = DA6 * DP ^ 6
        ' Southern points are numbered down from 10000000, so their northings stay positive.
        If LATGR < 0 Then
            DNORTE = 10000000 - (DARCO0 + DTERMO2 + DTERMO4 + DTERMO6)
        Else
            DNORTE = DARCO0 + DTERMO2 + DTERMO4 + DTERMO6
        End If
        ' DTERMO1 dominates the easting. At latitude 23.55, DIV is about 283500, so DP = 0.5868
        ' gives roughly 166300 m.
        DIV = DNU * Cos(DLATRAD) * DSEN1 * 0.9996 * 10000
        DTERMO1 = DIV * DP
        DV = DSEN1 ^ 3 * DNU * Cos(DLATRAD) ^ 3 / 6 * (1 - Tan(DLATRAD) ^ 2 + datum_d ^ 2 * Cos(DLATRAD) ^ 2) * 0.9996 * 1.0E+12
        DTERMO3 = DV * DP ^ 3
        DB5 = DSEN1 ^ 5 * DNU * Cos(DLATRAD) ^ 5 / 120 * (5 - 18 * Tan(DLATRAD) ^ 2 + Tan(DLATRAD) ^ 4 + 14 * datum_d ^ 2 * Cos(DLATRAD) ^ 2 - 58 * datum_d ^ 2 * Sin(DLATRAD) ^ 2) * 0.9996 * 1.0E+20
        DTERMO5 = DB5 * DP ^ 5
        ' Subtracting places points whose |longitude| lies beyond the meridian at eastings below
        ' 500000: about 333700 in the running example.
        DESTE = 500000 - (DTERMO1 + DTERMO3 + DTERMO5)
        ' Convergence series. DC1 is sin(latitude)·DP·10000, i.e. arc-seconds: about 0.3996 · 5868
        ' ≈ 2345" here. DC3 and DC5 refine it.
        DXII = Sin(DLATRAD) * 10000
        DC1 = DXII * DP
        DXIII = DSEN1 ^ 2 * Sin(DLATRAD) * Cos(DLATRAD) ^ 2 / 3 * (1 + 3 * datum_d ^ 2 * Cos(DLATRAD) ^ 2 + 2 * datum_d ^ 4 * Cos(DLATRAD) ^ 4) * 1.0E+12
        DC3 = DXIII * DP ^ 3
        DC5COEF = DSEN1 ^ 4 * Sin(DLATRAD) * Cos(DLATRAD) ^ 4 / 15 * (2 - Tan(DLATRAD) ^ 2) * 1.0E+20
        DC5 = DC5COEF * DP ^ 5
        ' Converts seconds to degrees: about 0.651° in the example, which DEGGMS then packs as
        ' roughly 0.3905. The sign follows DP alone, because the latitude was made positive.
        DCONV = (DC1 + DC3 + DC5) / 3600
        ' The sign is split off before DEGGMS and reapplied after it, so the packed value keeps
        ' the convergence's sign and a zero convergence stays 0.
        DCONVGMS = Math.Sign(DCONV) * DEGGMS(Math.Sign(DCONV) * DCONV)

        ' Results go to the shared fields that FCGEOUTM2 returns.
        UTME = DESTE
        UTMN = DNORTE
        MC = MC4
        CM = DCONVGMS

    End Sub

    ''' <summary>
    ''' Inverse UTM using the older series routine. The arguments are a datum index from 0 to 5,
    ''' easting, northing, and the central meridian as a positive number of degrees. Returns
    ''' latitude and longitude in decimal degrees and the convergence packed by DEGGMS.
    ''' </summary>
    <Teigha.Runtime.LispFunction("FCUTMGEO")>
    Public Function FCUTMGEO(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        Dim ARRArgs As Array, Xobj As Object
        Dim XTypeValue As New TypedValue

        ARRArgs = rbfArgs.AsArray

        Xobj = ARRArgs.GetValue(0)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        IDAT = XTypeValue.Value ' Get the 0th argument.

        Xobj = ARRArgs.GetValue(1)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        UTME = XTypeValue.Value ' Get the 1st argument.

        Xobj = ARRArgs.GetValue(2)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        UTMN = XTypeValue.Value ' Get the 2nd argument.

        Xobj = ARRArgs.GetValue(3)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        MC = XTypeValue.Value ' Get the 3rd argument.

        ' Reads IDAT, UTME, UTMN and MC from the fields, and overwrites LATGR, LONGR and CM.
        CONV_UTMGEO()

        FCUTMGEO = New ResultBuffer(New TypedValue(5001, LATGR), New TypedValue(5001, LONGR), New TypedValue(5001, CM))

    End Function

    ''' <summary>
    ''' Footpoint-latitude inverse of the series in CONV_GEOUTM. There is no hemisphere argument:
    ''' the northing is always read as measured down from 10000000, and both outputs are negated at
    ''' the end. It therefore returns southern latitudes and, for a positive meridian, negative
    ''' longitudes.
    ''' </summary>
    Private Sub CONV_UTMGEO()

        Dim E4, N4, DMC, datum_ih, datum_if, datum_ig As Double
        Dim XIDATUM As Integer = IDAT
        E4 = UTME
        N4 = UTMN
        DMC = MC
        Dim ISAD69 As Integer = 0
        Dim ICORREGO As Integer = 1
        Dim IWGS84 As Integer = 2
        Dim ISIRGAS As Integer = 3
        Dim IDATUM73 As Integer = 4
        Dim IETRS89 As Integer = 5
        Dim NRDATUM, MERIDIANO, MERIDIANO1, MERIDIANO2, MERIDIANO3, MERIDIANO4, MERIDIANO5, MERIDIANO6 As Integer
        Dim NOME_SAD69 As String = "SAD-69"
        Dim NOME_CORREGO As String = "Córrego Alegre"
        Dim NOME_WGS84 As String = "WGS-84"
        Dim NOME_SIRGAS As String = "SIRGAS2000"
        Dim NOME_DATUM73 As String = "PT-DATUM 73"
        Dim NOME_ETRS89 As String = "PT-TM06/ETRS89"
        Dim DA_SAD69 As Double = 6378160
        Dim DA_CORREGO As Double = 6378388
        Dim DA_WGS84 As Double = 6378137
        Dim DA_SIRGAS As Double = 6378137
        Dim DA_DATUM73 As Double = 6378388
        Dim DA_ETRS89 As Double = 6378137
        Dim DIF_SAD69 As Double = 298.25000004
        Dim DIF_CORREGO As Double = 297.00074502
        Dim DIF_WGS84 As Double = 298.257223563
        Dim DIF_SIRGAS As Double = 298.257222101
        Dim DIF_DATUM73 As Double = 297
        Dim DIF_ETRS89 As Double = 298.257222101

        MERIDIANO = 33
        MERIDIANO1 = MERIDIANO + 6
        MERIDIANO2 = MERIDIANO1 + 6
        MERIDIANO3 = MERIDIANO2 + 6
        MERIDIANO4 = MERIDIANO3 + 6
        MERIDIANO5 = MERIDIANO4 + 6
        MERIDIANO6 = MERIDIANO5 + 6
        ' As in CONV_GEOUTM2, an IDAT outside 0 to 5 makes the list lookups throw.
        NRDATUM = IDAT + 1

        Dim datum_a, datum_b, datum_ie, datum_c, datum_d As Double
        Dim datum_aa, datum_bb, datum_cc, datum_dd, datum_ee, datum_ff As Double
        Dim datum_axy, datum_j2, datum_j4, datum_j6, datum_j8, datum_j10 As Double
        Dim datum_fd, datum_aand, datum_bnd, datum_efcl As Double
        Dim datum_jvap, datum_jvao, datum_jvan, datum_jvam, datum_jval, datum_jvak, datum_jvai As Double
        Dim datum_jvah, datum_sen1, datum_latrad, datum_jvae, datum_jvaf, datum_jvac, datum_jvad, datum_jvab, datum_jvaa As Double
        Dim datum_jv_, datum_iv_, datum_is_, datum_iv9, datum_iv8, datum_iv7, datum_iv6 As Double
        Dim datum_x4, datum_iv5, datum_iv4, datum_iv3, datum_iv2, datum_iv1, datum_iv As Double

        Dim LISTA_A As New List(Of Double)(New Double() {DA_SAD69, DA_CORREGO, DA_WGS84, DA_SIRGAS, DA_DATUM73, DA_ETRS89})
        datum_a = LISTA_A(NRDATUM - 1)
        Dim LISTA_IE As New List(Of Double)(New Double() {DIF_SAD69, DIF_CORREGO, DIF_WGS84, DIF_SIRGAS, DIF_DATUM73, DIF_ETRS89})
        datum_ie = LISTA_IE(NRDATUM - 1)
        datum_b = datum_a * (1 - 1 / datum_ie)
        datum_c = Sqrt(datum_a ^ 2 - datum_b ^ 2) / datum_a
        datum_d = Sqrt(datum_a ^ 2 - datum_b ^ 2) / datum_b
        datum_aa = 1 + 3 / 4 * datum_c ^ 2 + 45 / 64 * datum_c ^ 4 + 175 / 256 * datum_c ^ 6 + 11025 / 16384 * datum_c ^ 8 + 43659 / 65536 * datum_c ^ 10
        datum_bb = 3 / 4 * datum_c ^ 2 + 15 / 16 * datum_c ^ 4 + 525 / 512 * datum_c ^ 6 + 2205 / 2048 * datum_c ^ 8 + 72765 / 65536 * datum_c ^ 10
        datum_cc = 15 / 64 * datum_c ^ 4 + 105 / 256 * datum_c ^ 6 + 2205 / 4096 * datum_c ^ 8 + 10395 / 16384 * datum_c ^ 10
        datum_dd = 35 / 512 * datum_c ^ 6 + 315 / 2048 * datum_c ^ 8 + 31185 / 131072 * datum_c ^ 10
        datum_ee = 315 / 16384 * datum_c ^ 8 + 3465 / 65536 * datum_c ^ 10
        datum_ff = 639 / 131072 * datum_c ^ 10

        ' datum_axy is the linear term of the arc series per degree of latitude, i.e. metres of
        ' meridian per degree: about 111133 for a = 6378137 with inverse flattening 298.257223563.
        ' The J terms are the sine coefficients divided by 2, 4, 6, 8 and 10.
        datum_axy = datum_aa * datum_a * (1 - datum_c ^ 2) * PI / 180
        datum_j2 = datum_bb * datum_a * (1 - datum_c ^ 2) / 2
        datum_j4 = datum_cc * datum_a * (1 - datum_c ^ 2) / 4
        datum_j6 = datum_dd * datum_a * (1 - datum_c ^ 2) / 6
        datum_j8 = datum_ee * datum_a * (1 - datum_c ^ 2) / 8
        datum_j10 = datum_ff * datum_a * (1 - datum_c ^ 2) / 10

        ' Distance from the central meridian in metres, rescaled to units of 10^6 for the power
        ' series. Which side of the meridian the point is on is decided later by comparing E with
        ' 500000.
        datum_aand = Math.Abs(500000 - E4)
        datum_fd = 0.000001 * datum_aand
        ' Distance south of the equator. The first latitude guess ignores the sine terms: N =
        ' 7395000 gives 2605000 / 0.9996 / 111133 ≈ 23.45°.
        datum_bnd = 10000000 - N4
        datum_efcl = datum_bnd / 0.9996 * 1 / datum_axy

        '-----------------------------------
        datum_jvap = (datum_bnd / 0.9996 + datum_j2 * Sin(2 * RADIANOS(datum_efcl)) - datum_j4 * Sin(4 * RADIANOS(datum_efcl)) + datum_j6 * Sin(6 * RADIANOS(datum_efcl)) - datum_j8 * Sin(8 * RADIANOS(datum_efcl)) + datum_j10 * Sin(10 * RADIANOS(datum_efcl))) / datum_axy
        ' Each step feeds the previous latitude back into the sine terms of the arc series. This
        ' fixed-point iteration runs exactly seven times, and the last value, datum_jvai, is the
        ' footpoint latitude in degrees.
        datum_jvao = (datum_bnd / 0.9996 + datum_j2 * Sin(2 * RADIANOS(datum_jvap)) - datum_j4 * Sin(4 * RADIANOS(datum_jvap)) + datum_j6 * Sin(6 * RADIANOS(datum_jvap)) - datum_j8 * Sin(8 * RADIANOS(datum_jvap)) + datum_j10 * Sin(10 * RADIANOS(datum_jvap))) / datum_axy
        datum_jvan = (datum_bnd / 0.9996 + datum_j2 * Sin(2 * RADIANOS(datum_jvao)) - datum_j4 * Sin(4 * RADIANOS(datum_jvao)) + datum_j6 * Sin(6 * RADIANOS(datum_jvao)) - datum_j8 * Sin(8 * RADIANOS(datum_jvao)) + datum_j10 * Sin(10 * RADIANOS(datum_jvao))) / datum_axy
        datum_jvam = (datum_bnd / 0.9996 + datum_j2 * Sin(2 * RADIANOS(datum_jvan)) - datum_j4 * Sin(4 * RADIANOS(datum_jvan)) + datum_j6 * Sin(6 * RADIANOS(datum_jvan)) - datum_j8 * Sin(8 * RADIANOS(datum_jvan)) + datum_j10 * Sin(10 * RADIANOS(datum_jvan))) / datum_axy
        datum_jval = (datum_bnd / 0.9996 + datum_j2 * Sin(2 * RADIANOS(datum_jvam)) - datum_j4 * Sin(4 * RADIANOS(datum_jvam)) + datum_j6 * Sin(6 * RADIANOS(datum_jvam)) - datum_j8 * Sin(8 * RADIANOS(datum_jvam)) + datum_j10 * Sin(10 * RADIANOS(datum_jvam))) / datum_axy
        datum_jvak = (datum_bnd / 0.9996 + datum_j2 * Sin(2 * RADIANOS(datum_jval)) - datum_j4 * Sin(4 * RADIANOS(datum_jval)) + datum_j6 * Sin(6 * RADIANOS(datum_jval)) - datum_j8 * Sin(8 * RADIANOS(datum_jval)) + datum_j10 * Sin(10 * RADIANOS(datum_jval))) / datum_axy
        datum_jvai = (datum_bnd / 0.9996 + datum_j2 * Sin(2 * RADIANOS(datum_jvak)) - datum_j4 * Sin(4 * RADIANOS(datum_jvak)) + datum_j6 * Sin(6 * RADIANOS(datum_jvak)) - datum_j8 * Sin(8 * RADIANOS(datum_jvak)) + datum_j10 * Sin(10 * RADIANOS(datum_jvak))) / datum_axy
        '-----------------------------------

        datum_jvah = datum_a / Sqrt(1 - datum_c ^ 2 * Sin(RADIANOS(datum_jvai)) ^ 2)
        ' Sine of one arc-second (1/3600 degree); the correction coefficients below are built on
        ' it.
        datum_sen1 = Sin(RADIANOS(0.0002777777777777778))
        ' Footpoint latitude in radians for the trigonometric terms. datum_jvah, just above, is
        ' the prime-vertical radius at that latitude.
        datum_latrad = datum_jvai * PI / 180

        ' Latitude correction terms in arc-seconds. Each coefficient is multiplied by the matching
        ' even power of datum_fd, and the three are combined with alternating signs when the
        ' latitude is formed.
        datum_jvae = Tan(datum_latrad) / (2 * datum_jvah ^ 2 * datum_sen1) * (1 + datum_d ^ 2 * Cos(datum_latrad) ^ 2) * 1.000800480256128 * 1.0E+12
        datum_jvaf = datum_jvae * datum_fd ^ 2
        datum_jvac = Tan(datum_latrad) / (24 * datum_jvah ^ 4 * datum_sen1) * (5 + 3 * Tan(datum_latrad) ^ 2 + 6 * datum_d ^ 2 * Cos(datum_latrad) ^ 2 - 6 * datum_d ^ 2 * Sin(datum_latrad) ^ 2 - 3 * datum_d ^ 4 * Cos(datum_latrad) ^ 4 - 9 * datum_d ^ 4 * Cos(datum_latrad) ^ 2 * Sin(datum_latrad) ^ 2) * 1.0016016012808964 * 1.0E+24
        datum_jvad = datum_jvac * datum_fd ^ 4
        datum_jvab = Tan(datum_latrad) / (720 * datum_jvah ^ 6 * datum_sen1) * (61 + 90 * Tan(datum_latrad) ^ 2 + 45 * Tan(datum_latrad) ^ 4 + 107 * datum_d ^ 2 * Cos(datum_latrad) ^ 2 - 162 * datum_d ^ 2 * Sin(datum_latrad) ^ 2 - 45 * datum_d ^ 2 * Tan(datum_latrad) ^ 2 * Sin(datum_latrad) ^ 2) * 1.0024033635872278 * 1.0E+36
        datum_jvaa = datum_jvab * datum_fd ^ 6
        ' The longitude terms use odd powers of datum_fd. datum_iv6 combines them into the
        ' longitude offset from the meridian, in arc-seconds.
        datum_jv_ = 1 / Cos(datum_latrad) / (datum_jvah * datum_sen1) * 1000400.1600640255
        datum_iv_ = datum_jv_ * datum_fd
        datum_is_ = 1 / (Cos(datum_latrad) * 6 * datum_jvah ^ 3 * datum_sen1) * (1 + 2 * Tan(datum_latrad) ^ 2 + datum_d ^ 2 * Cos(datum_latrad) ^ 2) * 1.001200960640384E+18
        datum_iv9 = datum_is_ * datum_fd ^ 3
        datum_iv8 = 1 / (Cos(datum_latrad) * 120 * datum_jvah ^ 5 * datum_sen1) * (5 + 28 * Tan(datum_latrad) ^ 2 + 24 * Tan(datum_latrad) ^ 4 + 6 * datum_d ^ 2 * Cos(datum_latrad) ^ 2 + 8 * datum_d ^ 2 * Sin(datum_latrad) ^ 2) * 1.0020024022417931E+30
        datum_iv7 = datum_iv8 * datum_fd ^ 5
        datum_iv6 = datum_iv_ - datum_iv9 + datum_iv7

        datum_x4 = Tan(datum_latrad) / datum_jvah / datum_sen1 * 1000000 / 0.9996
        datum_iv5 = datum_x4 * datum_fd
        datum_iv4 = Tan(datum_latrad) / (3 * datum_jvah ^ 3 * datum_sen1) * (1 + Tan(datum_latrad) ^ 2 - datum_d ^ 2 * Cos(datum_latrad) ^ 2 - 2 * datum_d ^ 4 * Cos(datum_latrad) ^ 4) * 1.0E+18 / 0.9988004799360002
        datum_iv3 = datum_iv4 * datum_fd ^ 3
        datum_iv2 = Tan(datum_latrad) / 15 / datum_jvah ^ 5 / datum_sen1 * (2 + 5 * Tan(datum_latrad) ^ 5 + 3 * Tan(datum_latrad) ^ 4) * 1.0E+30 / 0.9980015993601282
        datum_iv1 = datum_iv2 * datum_fd ^ 5
        '-----------------------------------
        If E4 > 500000 Then
            ' Points east of 500000 get a negative convergence and points west of it a positive
            ' one. Dividing by 3600 gives the magnitude in degrees.
            datum_iv = (datum_iv5 - datum_iv3 + datum_iv1) / 3600 * (-1)
        Else
            datum_iv = (datum_iv5 - datum_iv3 + datum_iv1) / 3600
        End If

        ' The footpoint latitude minus the corrections, in degrees, is packed by DEGGMS and
        ' negated. The GMSDEG round trip below turns it back into decimal degrees, rounded to the
        ' precision DEGGMS keeps.
        datum_ih = DEGGMS(datum_jvai - datum_jvaf / 3600 + datum_jvad / 3600 - datum_jvaa / 3600) * (-1)

        LATGR = Val(GMSDEG(datum_ih))

        If E4 > 500000 Then
            ' East of 500000 the offset is subtracted from the meridian magnitude, and west of it
            ' added. Negation then makes the longitude negative: a meridian of 45 with a western
            ' offset of 1.63° gives -46.63.
            datum_if = DEGGMS(DMC - datum_iv6 / 3600) * (-1)
        Else
            datum_if = DEGGMS(DMC + datum_iv6 / 3600) * (-1)
        End If

        LONGR = Val(GMSDEG(datum_if))

        ' The convergence is packed by DEGGMS with its sign kept outside, as in CONV_GEOUTM2.
        datum_ig = Math.Sign(datum_iv) * DEGGMS(Math.Sign(datum_iv) * datum_iv)

        CM = datum_ig

    End Sub

    ''' <summary>
    ''' Forward UTM like FCGEOUTM2, but always using the meridian computed from the longitude. The
    ''' arguments are a datum index from 0 to 5, latitude and longitude.
    ''' </summary>
    <Teigha.Runtime.LispFunction("FCGEOUTM")>
    Public Function FCGEOUTM(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        Dim ARRArgs As Array, Xobj As Object
        Dim XTypeValue As New TypedValue

        ARRArgs = rbfArgs.AsArray

        Xobj = ARRArgs.GetValue(0)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        IDAT = XTypeValue.Value ' Get the 0th argument.

        Xobj = ARRArgs.GetValue(1)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        LATGR = XTypeValue.Value ' Get the 1st argument.

        Xobj = ARRArgs.GetValue(2)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        LONGR = XTypeValue.Value ' Get the 2nd argument.

        ' Reads IDAT, LATGR and LONGR, and writes UTMN, UTME, MC and CM. IMEC is not read, so a
        ' value left there by FCGEOUTM2 has no effect.
        CONV_GEOUTM()

        FCGEOUTM = New ResultBuffer(New TypedValue(5001, UTMN), New TypedValue(5001, UTME), New TypedValue(5001, MC), New TypedValue(5001, CM))

    End Function

    ''' <summary>
    ''' Runs the same series as CONV_GEOUTM2 step for step, except that the central meridian is
    ''' always derived from |longitude|. Any change to the series must be made in both routines for
    ''' their results to stay equal.
    ''' </summary>
    Private Sub CONV_GEOUTM()

        Dim DLAT, DLON As Double
        Dim XIDATUM As Integer = IDAT
        DLAT = LATGR
        DLON = LONGR
        Dim ISAD69 As Integer = 0
        Dim ICORREGO As Integer = 1
        Dim IWGS84 As Integer = 2
        Dim ISIRGAS As Integer = 3
        Dim IDATUM73 As Integer = 4
        Dim IETRS89 As Integer = 5
        Dim NRDATUM, MC4 As Integer
        Dim NOME_SAD69 As String = "SAD-69"
        Dim NOME_CORREGO As String = "Córrego Alegre"
        Dim NOME_WGS84 As String = "WGS-84"
        Dim NOME_SIRGAS As String = "SIRGAS2000"
        Dim NOME_DATUM73 As String = "PT-DATUM 73"
        Dim NOME_ETRS89 As String = "PT-TM06/ETRS89"
        Dim DA_SAD69 As Double = 6378160
        Dim DA_CORREGO As Double = 6378388
        Dim DA_WGS84 As Double = 6378137
        Dim DA_SIRGAS As Double = 6378137
        Dim DA_DATUM73 As Double = 6378388
        Dim DA_ETRS89 As Double = 6378137
        Dim DIF_SAD69 As Double = 298.25000004
        Dim DIF_CORREGO As Double = 297.00074502
        Dim DIF_WGS84 As Double = 298.257223563
        Dim DIF_SIRGAS As Double = 298.257222101
        Dim DIF_DATUM73 As Double = 297
        Dim DIF_ETRS89 As Double = 298.257222101
        NRDATUM = IDAT + 1

        Dim datum_a As Double 'TAMANHO DO RAIO EQUATORIAL (EIXO MAIOR)
        Dim datum_b As Double 'TAMANHO DO RAIO POLAR (EIXO MENOR)
        Dim datum_ie As Double 'INVERSO DO ACHATAMENTO
        Dim datum_c As Double 'PRIMEIRA EXCENTRICIDADE
        Dim datum_d As Double 'SEGUNDA EXCENTRICIDADE
        Dim datum_aa, datum_bb, datum_cc, datum_dd, datum_ee, datum_ff As Double
        Dim DLATRAD, DARCO, DARCO0, DLONABS, DDIFSEG, DP, DNU, DSEN1, DII, DTERMO2, DCONVGMS, DIII, DTERMO4, DA6, DTERMO6, DNORTE As Double
        Dim DIV, DTERMO1, DV, DTERMO3, DB5, DTERMO5, DESTE, DXII, DC1, DXIII, DC3, DC5COEF, DC5, DCONV As Double

        Dim LISTA_A As New List(Of Double)(New Double() {DA_SAD69, DA_CORREGO, DA_WGS84, DA_SIRGAS, DA_DATUM73, DA_ETRS89})
        datum_a = LISTA_A(NRDATUM - 1)
        Dim LISTA_IE As New List(Of Double)(New Double() {DIF_SAD69, DIF_CORREGO, DIF_WGS84, DIF_SIRGAS, DIF_DATUM73, DIF_ETRS89})
        datum_ie = LISTA_IE(NRDATUM - 1)
        datum_b = datum_a * (1 - 1 / datum_ie)
        datum_c = Sqrt(datum_a ^ 2 - datum_b ^ 2) / datum_a
        datum_d = Sqrt(datum_a ^ 2 - datum_b ^ 2) / datum_b
        datum_aa = 1 + 3 / 4 * datum_c ^ 2 + 45 / 64 * datum_c ^ 4 + 175 / 256 * datum_c ^ 6 + 11025 / 16384 * datum_c ^ 8 + 43659 / 65536 * datum_c ^ 10
        datum_bb = 3 / 4 * datum_c ^ 2 + 15 / 16 * datum_c ^ 4 + 525 / 512 * datum_c ^ 6 + 2205 / 2048 * datum_c ^ 8 + 72765 / 65536 * datum_c ^ 10
        datum_cc = 15 / 64 * datum_c ^ 4 + 105 / 256 * datum_c ^ 6 + 2205 / 4096 * datum_c ^ 8 + 10395 / 16384 * datum_c ^ 10
        datum_dd = 35 / 512 * datum_c ^ 6 + 315 / 2048 * datum_c ^ 8 + 31185 / 131072 * datum_c ^ 10
        datum_ee = 315 / 16384 * datum_c ^ 8 + 3465 / 65536 * datum_c ^ 10
        datum_ff = 639 / 131072 * datum_c ^ 10

        DLATRAD = RADIANOS(Math.Abs(LATGR))
        DARCO = datum_a * (1 - datum_c ^ 2) * (datum_aa * DLATRAD - datum_bb / 2 * Sin(2 * DLATRAD) + datum_cc / 4 * Sin(4 * DLATRAD) - datum_dd / 6 * Sin(6 * DLATRAD) + datum_ee / 8 * Sin(8 * DLATRAD) - datum_ff / 10 * Sin(10 * DLATRAD))
        DARCO0 = 0.9996 * DARCO
        DLONABS = Math.Abs(LONGR)
        ' Band centre of |longitude|, e.g. 46.63 gives 45; this routine offers no override.
        MC4 = CInt(Math.Truncate(Math.Abs(DLONABS) / 6) * 6 + 3)
        DDIFSEG = (DLONABS - MC4) * 3600
        DP = DDIFSEG * 0.0001
        DNU = datum_a / Sqrt(1 - datum_c ^ 2 * Sin(DLATRAD) ^ 2)
        DSEN1 = Sin(RADIANOS(GMSDEG(0.0001)))
        DII = DNU * Sin(DLATRAD) * Cos(DLATRAD) * DSEN1 ^ 2 / 2 * 99960000.0
        DTERMO2 = DII * DP ^ 2
        DIII = DSEN1 ^ 4 * DNU * Sin(DLATRAD) * Cos(DLATRAD) ^ 3 / 24 * (5 - Tan(DLATRAD) ^ 2 + 9 * datum_d ^ 2 * Cos(DLATRAD) ^ 2 + 4 * datum_d ^ 4 * Cos(DLATRAD) ^ 4) * 0.9996 * 1.0E+16
        DTERMO4 = DIII * DP ^ 4
        DA6 = DSEN1 ^ 6 * DNU * Sin(DLATRAD) * Cos(DLATRAD) ^ 5 / 720 * (61 - 58 * Tan(DLATRAD) ^ 2 + Tan(DLATRAD) ^ 4 + 270 * datum_d ^ 2 * Cos(DLATRAD) ^ 2 - 330 * datum_d ^ 2 * Sin(DLATRAD) ^ 2) * 0.9996 * 1.0E+24
        DTERMO6 = DA6 * DP ^ 6
        If LATGR < 0 Then
            DNORTE = 10000000 - (DARCO0 + DTERMO2 + DTERMO4 + DTERMO6)
        Else
            DNORTE = DARCO0 + DTERMO2 + DTERMO4 + DTERMO6
        End If
        DIV = DNU * Cos(DLATRAD) * DSEN1 * 0.9996 * 10000
        DTERMO1 = DIV * DP
        DV = DSEN1 ^ 3 * DNU * Cos(DLATRAD) ^ 3 / 6 * (1 - Tan(DLATRAD) ^ 2 + datum_d ^ 2 * Cos(DLATRAD) ^ 2) * 0.9996 * 1.0E+12
        DTERMO3 = DV * DP ^ 3
        DB5 = DSEN1 ^ 5 * DNU * Cos(DLATRAD) ^ 5 / 120 * (5 - 18 * Tan(DLATRAD) ^ 2 + Tan(DLATRAD) ^ 4 + 14 * datum_d ^ 2 * Cos(DLATRAD) ^ 2 - 58 * datum_d ^ 2 * Sin(DLATRAD) ^ 2) * 0.9996 * 1.0E+20
        DTERMO5 = DB5 * DP ^ 5
        DESTE = 500000 - (DTERMO1 + DTERMO3 + DTERMO5)
        DXII = Sin(DLATRAD) * 10000
        DC1 = DXII * DP
        DXIII = DSEN1 ^ 2 * Sin(DLATRAD) * Cos(DLATRAD) ^ 2 / 3 * (1 + 3 * datum_d ^ 2 * Cos(DLATRAD) ^ 2 + 2 * datum_d ^ 4 * Cos(DLATRAD) ^ 4) * 1.0E+12
        DC3 = DXIII * DP ^ 3
        DC5COEF = DSEN1 ^ 4 * Sin(DLATRAD) * Cos(DLATRAD) ^ 4 / 15 * (2 - Tan(DLATRAD) ^ 2) * 1.0E+20
        DC5 = DC5COEF * DP ^ 5
        DCONV = (DC1 + DC3 + DC5) / 3600
        DCONVGMS = Math.Sign(DCONV) * DEGGMS(Math.Sign(DCONV) * DCONV)

        UTME = DESTE
        UTMN = DNORTE
        MC = MC4
        CM = DCONVGMS

    End Sub

    ''' <summary>
    ''' Shifts a geographic point between two datums with a first-order translation formula. The
    ''' arguments are source and target indexes (0 to 3 have parameters), latitude and longitude in
    ''' decimal degrees, and height in metres. Returns the target latitude, longitude and height as
    ''' reals. The LISP name is FCDATUM, while the .NET method is FCADTUM.
    ''' </summary>
    <Teigha.Runtime.LispFunction("FCDATUM")>
    Public Function FCADTUM(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        Dim ARRArgs As Array, Xobj As Object
        Dim XTypeValue As New TypedValue

        ARRArgs = rbfArgs.AsArray

        Xobj = ARRArgs.GetValue(0)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        ' Source and target indexes. A missing argument becomes 0, and non-numeric text throws
        ' before any conversion starts.
        IDAT1 = XTypeValue.Value ' Get the 0th argument.

        Xobj = ARRArgs.GetValue(1)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        IDAT2 = XTypeValue.Value ' Get the 1st argument.

        Xobj = ARRArgs.GetValue(2)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        LAT1GR = XTypeValue.Value ' Get the 2nd argument.

        Xobj = ARRArgs.GetValue(3)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        LON1GR = XTypeValue.Value ' Get the 3rd argument.

        Xobj = ARRArgs.GetValue(4)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        ALT1 = XTypeValue.Value ' Get the 4th argument.

        ' Reads IDAT1, IDAT2, LAT1GR, LON1GR and ALT1, and writes LAT2GR, LON2GR and ALT2.
        CONV_DATUM()

        FCADTUM = New ResultBuffer(New TypedValue(5001, LAT2GR), New TypedValue(5001, LON2GR), New TypedValue(5001, ALT2))

    End Function

    ''' <summary>
    ''' Finds the translation for the ordered datum pair, then applies closed-form corrections for
    ''' the translation and for the change in semi-axis and flattening. Only indexes 0 to 3 have
    ''' parameters. For any other index the axis and inverse flattening stay 0, the reciprocal below
    ''' becomes infinite, and the results are not finite numbers.
    ''' </summary>
    Private Sub CONV_DATUM()

        'DATUMS E TRANSFORMACAO
        Dim LAT_INICIAL, LON_INICIAL, ALT_INICIAL, LAT_FINAL, LON_FINAL, ALT_FINAL As Double
        Dim IDATUM_INICIAL As Integer = IDAT1
        Dim IDATUM_FINAL As Integer = IDAT2
        LAT_INICIAL = LAT1GR
        LON_INICIAL = LON1GR
        ALT_INICIAL = ALT1
        Dim ISAD69 As Integer = 0
        Dim ICORREGO As Integer = 1
        Dim IWGS84 As Integer = 2
        Dim ISIRGAS As Integer = 3
        Dim NOME_SAD69 As String = "SAD-69"
        Dim NOME_CORREGO As String = "Córrego Alegre"
        Dim NOME_WGS84 As String = "WGS-84"
        Dim NOME_SIRGAS As String = "SIRGAS2000"
        Dim DA_SAD69 As Double = 6378160
        Dim DA_CORREGO As Double = 6378388
        Dim DA_WGS84 As Double = 6378137
        Dim DA_SIRGAS As Double = 6378137
        Dim DA1, DIF1, DF1, DB1, DE1, DEL1, DX, DY, DZ, DLATRAD, DLAT, DLONRAD, DLON, DN, DM As Double
        Dim DIF_SAD69 As Double = 298.25000004
        Dim DIF_CORREGO As Double = 297.00074502
        Dim DIF_WGS84 As Double = 298.257223563
        Dim DIF_SIRGAS As Double = 298.257222101
        Dim DA2, DIF2, DF2, DDA, DDF, DDLAT, DLATRAD2, DLAT2, DDLON, DLONRAD2, DLON2, DDH As Double

        'PARAMETROS DE TRANSFORMACAO
        Dim DX_SAD_COR As Double = 138.7
        Dim DX_SAD_WGS As Double = -66.87
        ' The COR_WGS components are derived by chaining the other two pairs: -138.7 + (-66.87) =
        ' -205.57 for X, 164.4 + 4.37 = 168.77 for Y, and 34.4 - 38.52 = -4.12 for Z.
        Dim DX_COR_WGS As Double = -DX_SAD_COR + DX_SAD_WGS
        Dim DX_SAD_SIR As Double = -67.348
        Dim DX_COR_SIR As Double = -206.048
        Dim DX_SIR_WGS As Double = 0
        Dim DXPAR As Double
        Dim ISINAL, NRDATUM1 As Integer
        Dim DY_SAD_COR As Double = -164.4
        Dim DY_SAD_WGS As Double = 4.37
        Dim DY_COR_WGS As Double = -DY_SAD_COR + DY_SAD_WGS
        Dim DY_SAD_SIR As Double = 3.879
        Dim DY_COR_SIR As Double = 168.279
        Dim DY_SIR_WGS As Double = 0
        Dim DYPAR As Double
        Dim DZ_SAD_COR As Double = -34.4
        Dim DZ_SAD_WGS As Double = -38.52
        Dim DZ_COR_WGS As Double = -DZ_SAD_COR + DZ_SAD_WGS
        Dim DZ_SAD_SIR As Double = -38.223
        Dim DZ_COR_SIR As Double = -3.823
        Dim DZ_SIR_WGS As Double = 0
        Dim DZPAR As Double
        Dim NRPAR, NRDATUM2, PAR_SAD_COR As Integer

        ' Each pair flag is 1 when the requested direction matches the pair as named, -1 when it
        ' is reversed, and 0 otherwise. A given source and target can match at most one pair, so
        ' at most one flag is nonzero.
        If IDATUM_INICIAL = ISAD69 And IDATUM_FINAL = ICORREGO Then
            PAR_SAD_COR = 1
        ElseIf IDATUM_INICIAL = ICORREGO And IDATUM_FINAL = ISAD69 Then
            PAR_SAD_COR = -1
        Else
            PAR_SAD_COR = 0
        End If

        Dim PAR_SAD_WGS, PAR_COR_WGS, PAR_SAD_SIR, PAR_COR_SIR, PAR_SIR_WGS As Integer
        ' PARMAX and PARMIN collect the largest and smallest flags, so the single nonzero flag, of
        ' either sign, can be found without knowing which pair it belongs to.
        Dim PARMAX As Integer = PAR_SAD_COR
        Dim PARMIN As Integer = PAR_SAD_COR

        If IDATUM_INICIAL = ISAD69 And IDATUM_FINAL = IWGS84 Then
            PAR_SAD_WGS = 1
        ElseIf IDATUM_INICIAL = IWGS84 And IDATUM_FINAL = ISAD69 Then
            PAR_SAD_WGS = -1
        Else
            PAR_SAD_WGS = 0
        End If
        If PAR_SAD_WGS > PARMAX Then PARMAX = PAR_SAD_WGS
        If PAR_SAD_WGS < PARMIN Then PARMIN = PAR_SAD_WGS

        If IDATUM_INICIAL = ICORREGO And IDATUM_FINAL = IWGS84 Then
            PAR_COR_WGS = 1
        ElseIf IDATUM_INICIAL = IWGS84 And IDATUM_FINAL = ICORREGO Then
            PAR_COR_WGS = -1
        Else
            PAR_COR_WGS = 0
        End If
        If PAR_COR_WGS > PARMAX Then PARMAX = PAR_COR_WGS
        If PAR_COR_WGS < PARMIN Then PARMIN = PAR_COR_WGS

        If IDATUM_INICIAL = ISAD69 And IDATUM_FINAL = ISIRGAS Then
            PAR_SAD_SIR = 1
        ElseIf IDATUM_INICIAL = ISIRGAS And IDATUM_FINAL = ISAD69 Then
            PAR_SAD_SIR = -1
        Else
            PAR_SAD_SIR = 0
        End If
        If PAR_SAD_SIR > PARMAX Then PARMAX = PAR_SAD_SIR
        If PAR_SAD_SIR < PARMIN Then PARMIN = PAR_SAD_SIR

        If IDATUM_INICIAL = ICORREGO And IDATUM_FINAL = ISIRGAS Then
            PAR_COR_SIR = 1
        ElseIf IDATUM_INICIAL = ISIRGAS And IDATUM_FINAL = ICORREGO Then
            PAR_COR_SIR = -1
        Else
            PAR_COR_SIR = 0
        End If
        If PAR_COR_SIR > PARMAX Then PARMAX = PAR_COR_SIR
        If PAR_COR_SIR < PARMIN Then PARMIN = PAR_COR_SIR

        If IDATUM_INICIAL = ISIRGAS And IDATUM_FINAL = IWGS84 Then
            PAR_SIR_WGS = 1
        ElseIf IDATUM_INICIAL = IWGS84 And IDATUM_FINAL = ISIRGAS Then
            PAR_SIR_WGS = 1
        Else
            PAR_SIR_WGS = 0
        End If
        If PAR_SIR_WGS > PARMAX Then PARMAX = PAR_SIR_WGS
        If PAR_SIR_WGS < PARMIN Then PARMIN = PAR_SIR_WGS

        Dim LISTA_PAR As New List(Of Integer)(New Integer() {PAR_SAD_COR, PAR_SAD_WGS, PAR_COR_WGS, PAR_SAD_SIR, PAR_COR_SIR, PAR_SIR_WGS})
        ' ISINAL is the nonzero flag, or 0 when source and target form no listed pair, which
        ' includes choosing the same datum twice.
        If PARMAX <> 0 Then
            ISINAL = PARMAX
        Else
            ISINAL = PARMIN
        End If
        ' IndexOf finds the first flag equal to ISINAL, giving the pair's position in the
        ' parameter lists. Example: source 2 and target 0 set only the SAD–WGS flag, to -1, so
        ' NRPAR = 2 and DX = -66.87 · -1 = 66.87. When ISINAL is 0, the first list entry is
        ' chosen, but the multiplication by 0 makes every shift 0.
        NRPAR = LISTA_PAR.IndexOf(ISINAL) + 1
        Dim LISTA_DX As New List(Of Double)(New Double() {DX_SAD_COR, DX_SAD_WGS, DX_COR_WGS, DX_SAD_SIR, DX_COR_SIR, DX_SIR_WGS})
        DXPAR = LISTA_DX(NRPAR - 1) * ISINAL
        NRDATUM1 = IDAT1 + 1
        Dim LISTA_DY As New List(Of Double)(New Double() {DY_SAD_COR, DY_SAD_WGS, DY_COR_WGS, DY_SAD_SIR, DY_COR_SIR, DY_SIR_WGS})
        DYPAR = LISTA_DY(NRPAR - 1) * ISINAL
        Dim LISTA_DZ As New List(Of Double)(New Double() {DZ_SAD_COR, DZ_SAD_WGS, DZ_COR_WGS, DZ_SAD_SIR, DZ_COR_SIR, DZ_SIR_WGS})
        DZPAR = LISTA_DZ(NRPAR - 1) * ISINAL
        NRDATUM2 = IDAT2 + 1

        'VERIFICA DATUM INICIAL E FINAL
        If IDAT1 = ISAD69 Then
            ' Ellipsoid of the source datum. The paired Ifs set source and target independently,
            ' and an index with no match leaves its values at 0.
            DA1 = DA_SAD69
            DIF1 = DIF_SAD69
        End If
        If IDAT2 = ISAD69 Then
            DA2 = DA_SAD69
            DIF2 = DIF_SAD69
        End If
        If IDAT1 = ICORREGO Then
            DA1 = DA_CORREGO
            DIF1 = DIF_CORREGO
        End If
        If IDAT2 = ICORREGO Then
            DA2 = DA_CORREGO
            DIF2 = DIF_CORREGO
        End If
        If IDAT1 = IWGS84 Then
            DA1 = DA_WGS84
            DIF1 = DIF_WGS84
        End If
        If IDAT2 = IWGS84 Then
            DA2 = DA_WGS84
            DIF2 = DIF_WGS84
        End If
        If IDAT1 = ISIRGAS Then
            DA1 = DA_SIRGAS
            DIF1 = DIF_SIRGAS
        End If
        If IDAT2 = ISIRGAS Then
            DA2 = DA_SIRGAS
            DIF2 = DIF_SIRGAS
        End If

        ' Flattening, semi-minor axis and both eccentricities of the source ellipsoid.
        DF1 = 1 / DIF1
        DB1 = DA1 * (1 - DF1)
        DE1 = Sqrt(DA1 ^ 2 - DB1 ^ 2) / DA1
        DEL1 = Sqrt(DA1 ^ 2 - DB1 ^ 2) / DB1
        DX = DXPAR
        DY = DYPAR
        DZ = DZPAR
        DLAT = LAT_INICIAL
        DLON = LON_INICIAL
        DLATRAD = RADIANOS(DLAT)
        DLONRAD = RADIANOS(DLON)
        ' DN is the prime-vertical radius. DM is derived from it and used as the meridian radius
        ' in the latitude shift.
        DN = DA1 / (1 - DE1 ^ 2 * Sin(DLATRAD) ^ 2) ^ 0.5
        DM = DN / (1 + DEL1 ^ 2 * Cos(DLATRAD) ^ 2)
        DF2 = 1 / DIF2
        ' Target minus source, for the semi-major axis and for the flattening. Both are 0 when the
        ' two datums share an ellipsoid, so only the translation remains.
        DDA = DA2 - DA1
        DDF = DF2 - DF1
        ' Latitude shift in degrees, from the translation and the ellipsoid change, rounded to 14
        ' decimal places. The longitude shift below uses only the X and Y translation.
        DDLAT = Math.Round(1 / DM * ((DA1 * DDF + DF1 * DDA) * Sin(2 * DLATRAD) - DX * Sin(DLATRAD) * Cos(DLONRAD) - DY * Sin(DLATRAD) * Sin(DLONRAD) + DZ * Cos(DLATRAD)) * 180 / PI, 14)
        DLATRAD2 = DLATRAD + RADIANOS(DDLAT)
        DDLON = 1 / (DN * Cos(DLATRAD)) * (-DX * Sin(DLONRAD) + DY * Cos(DLONRAD)) * 180 / PI
        DLONRAD2 = DLONRAD + RADIANOS(DDLON)
        ' Height change: the translation projected onto the ellipsoid normal, plus terms for the
        ' change in a and f.
        DDH = DX * Cos(DLATRAD) * Cos(DLONRAD) + DY * Cos(DLATRAD) * Sin(DLONRAD) + DZ * Sin(DLATRAD) - DDA * (DA1 / DN) + DDF * (DB1 / DA1) * DN * Sin(DLATRAD) ^ 2
        DLAT2 = GRAUS(DLATRAD2)
        DLON2 = GRAUS(DLONRAD2)
        LAT_FINAL = DLAT2
        LON_FINAL = DLON2
        ' The new height is the input height plus DDH. With no matching pair and identical
        ' ellipsoids DDH is 0, and the point comes back unchanged.
        ALT_FINAL = ALT_INICIAL + DDH
        LAT2GR = LAT_FINAL
        LON2GR = LON_FINAL
        ALT2 = ALT_FINAL

    End Sub

    ''' <summary>
    ''' Datum shift through Earth-centred Cartesian coordinates. The arguments are the same as for
    ''' FCDATUM (source, target, latitude, longitude, height), but indexes 0 to 5 are accepted.
    ''' Returns the target latitude, longitude and height; the height passes through unchanged.
    ''' </summary>
    <Teigha.Runtime.LispFunction("FCDATUM2")>
    Public Function FCADTUM2(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        Dim ARRArgs As Array, Xobj As Object
        Dim XTypeValue As New TypedValue

        ARRArgs = rbfArgs.AsArray

        Xobj = ARRArgs.GetValue(0)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        IDAT1 = XTypeValue.Value ' Get the 0th argument.

        Xobj = ARRArgs.GetValue(1)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        IDAT2 = XTypeValue.Value ' Get the 1st argument.

        Xobj = ARRArgs.GetValue(2)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        LAT1GR = XTypeValue.Value ' Get the 2nd argument.

        Xobj = ARRArgs.GetValue(3)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        LON1GR = XTypeValue.Value ' Get the 3rd argument.

        Xobj = ARRArgs.GetValue(4)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        ALT1 = XTypeValue.Value ' Get the 4th argument.

        CONV_DATUM2()

        FCADTUM2 = New ResultBuffer(New TypedValue(5001, LAT2GR), New TypedValue(5001, LON2GR), New TypedValue(5001, ALT2))

    End Function

    ''' <summary>
    ''' Each datum carries a semi-major axis, a flattening and a translation to a common frame,
    ''' which is 0 for indexes 2, 3 and 5. The point is turned into X, Y, Z on the source ellipsoid
    ''' and shifted by the source translation minus the target one. It is then converted back to
    ''' latitude on the target ellipsoid by iteration.
    ''' </summary>
    Private Sub CONV_DATUM2()

        Dim IDATUM_INICIAL, IDATUM_FINAL As Integer
        Dim DATUM_INICIAL, DATUM_FINAL As String
        Dim DMERA1, DFLAT1, DX1, DY1, DZ1 As Double 'SEMI EIXO MAIOR E ACHATAMENTO

        ' An index outside 0 to 5 matches no Case and leaves that datum's axis, flattening and
        ' shifts at 0.
        Select Case IDAT1

            Case 0
                IDATUM_INICIAL = 0
                DATUM_INICIAL = "SAD-69"
                DMERA1 = 6378160
                DFLAT1 = 0.00335289187
                DX1 = -67.35
                DY1 = 3.88
                DZ1 = -38.22

            Case 1
                IDATUM_INICIAL = 1
                DATUM_INICIAL = "Córrego Alegre"
                DMERA1 = 6378388
                DFLAT1 = 0.00336700337
                DX1 = -206.05
                DY1 = 168.28
                DZ1 = -3.82

            Case 2
                IDATUM_INICIAL = 2
                DATUM_INICIAL = "WGS-84"
                DMERA1 = 6378137
                DFLAT1 = 0.00335281066
                DX1 = 0
                DY1 = 0
                DZ1 = 0

            Case 3
                IDATUM_INICIAL = 3
                DATUM_INICIAL = "SIRGAS2000"
                DMERA1 = 6378137
                DFLAT1 = 0.00335281068
                DX1 = 0
                DY1 = 0
                DZ1 = 0

            Case 4
                IDATUM_INICIAL = 4
                DATUM_INICIAL = "Datum 73"
                DMERA1 = 6378388
                DFLAT1 = 0.00336700337
                DX1 = -223.2
                DY1 = 110.2
                DZ1 = 36.6

            Case 5
                IDATUM_INICIAL = 5
                DATUM_INICIAL = "ETRS89"
                DMERA1 = 6378137
                DFLAT1 = 0.00335281068
                DX1 = 0
                DY1 = 0
                DZ1 = 0

        End Select

        Dim WLAT1, WLONG1, WH1, DMERA2, DFLAT2, DX2, DY2, DZ2 As Double

        ' Target table, holding the same values as the source table above, so a change to one
        ' datum's parameters has to be made in both.
        Select Case IDAT2

            Case 0
                IDATUM_FINAL = 0
                DATUM_FINAL = "SAD-69"
                DMERA2 = 6378160
                DFLAT2 = 0.00335289187
                DX2 = -67.35
                DY2 = 3.88
                DZ2 = -38.22

            Case 1
                IDATUM_FINAL = 1
                DATUM_FINAL = "Córrego Alegre"
                DMERA2 = 6378388
                DFLAT2 = 0.00336700337
                DX2 = -206.05
                DY2 = 168.28
                DZ2 = -3.82

            Case 2
                IDATUM_FINAL = 2
                DATUM_FINAL = "WGS-84"
                DMERA2 = 6378137
                DFLAT2 = 0.00335281066
                DX2 = 0
                DY2 = 0
                DZ2 = 0

            Case 3
                IDATUM_FINAL = 3
                DATUM_FINAL = "SIRGAS2000"
                DMERA2 = 6378137
                DFLAT2 = 0.00335281068
                DX2 = 0
                DY2 = 0
                DZ2 = 0

            Case 4
                IDATUM_FINAL = 4
                DATUM_FINAL = "Datum 73"
                DMERA2 = 6378388
                DFLAT2 = 0.00336700337
                DX2 = -223.2
                DY2 = 110.2
                DZ2 = 36.6

            Case 5
                IDATUM_FINAL = 5
                DATUM_FINAL = "ETRS89"
                DMERA2 = 6378137
                DFLAT2 = 0.00335281068
                DX2 = 0
                DY2 = 0
                DZ2 = 0

        End Select

        'variaveis de entrada
        WLAT1 = LAT1GR * PI / 180
        ' Converts the input angles to radians; the height stays in metres.
        WLONG1 = LON1GR * PI / 180
        WH1 = ALT1

        Dim WLAT2, WLONG2, WH2 As Double

        'coordenadas cartesianas no datum inicial
        Dim E2A1 As Double = 2 * DFLAT1 - (1 * DFLAT1) ^ 2
        ' E2A1, computed as 2f - f², is the squared first eccentricity, and NRP1 is the
        ' prime-vertical radius. The Z component uses (1 - e²) because the ellipsoid normal
        ' crosses the axis away from the centre.
        Dim NRP1 As Double = DMERA1 / Sqrt(1 - E2A1 * Sin(WLAT1) ^ 2)
        Dim WX1 As Double = (NRP1 + WH1) * Cos(WLAT1) * Cos(WLONG1)
        Dim WY1 As Double = (NRP1 + WH1) * Cos(WLAT1) * Sin(WLONG1)
        Dim WZ1 As Double = (NRP1 * (1 - E2A1) + WH1) * Sin(WLAT1)
        Dim E2A2, NRP2 As Double

        'translacao
        Dim WX As Double = WX1 + (DX1 - DX2)
        ' Shifting by the difference of the two translations moves the point from the source frame
        ' to the target frame. Example: source 0 and target 2 add -67.35, 3.88 and -38.22 m;
        ' between two datums with zero translation nothing moves.
        Dim WY As Double = WY1 + (DY1 - DY2)
        Dim WZ As Double = WZ1 + (DZ1 - DZ2)

        'coordenadas geograficas no datum final
        E2A2 = 2 * DFLAT2 - (1 * DFLAT2) ^ 2
        ' Starts from the source latitude. The loop recomputes the radius and the latitude until
        ' the radius changes by no more than 1e-11 m between passes, and Do…Loop While always runs
        ' the body at least once.
        WLAT2 = WLAT1
        Dim DIFERENCA As Double
        Do
            NRP2 = DMERA2 / Sqrt(1 - E2A2 * Sin(WLAT2) ^ 2)
            WLAT2 = Atan((WZ + NRP2 * E2A2 * Sin(WLAT2)) / Sqrt(WX * WX + WY * WY))
            DIFERENCA = DMERA2 / Sqrt(1 - E2A2 * Sin(WLAT2) ^ 2) - NRP2
        Loop While Math.Abs(DIFERENCA) > 0.00000000001
        ' Target longitude in radians from the ratio of the shifted Y and X.
        WLONG2 = Atan(WY / WX)
        WH2 = WH1

        LAT2GR = WLAT2 * 180 / PI
        LON2GR = WLONG2 * 180 / PI
        ALT2 = WH2

    End Sub

    ''' <summary>
    ''' Uses the same pair selection and first-order formulas as CONV_DATUM, with different
    ''' translation values for the COR–SIR and SIR–WGS pairs. Its outputs go to the same LAT2GR,
    ''' LON2GR and ALT2 fields.
    ''' </summary>
    Private Sub CONV_DATUMX()

        'DATUMS E TRANSFORMACAO
        Dim LAT_INICIAL, LON_INICIAL, ALT_INICIAL, LAT_FINAL, LON_FINAL, ALT_FINAL As Double
        Dim IDATUM_INICIAL As Integer = IDAT1
        Dim IDATUM_FINAL As Integer = IDAT2
        LAT_INICIAL = LAT1GR
        LON_INICIAL = LON1GR
        ALT_INICIAL = ALT1
        Dim ISAD69 As Integer = 0
        Dim ICORREGO As Integer = 1
        Dim IWGS84 As Integer = 2
        Dim ISIRGAS As Integer = 3
        Dim NOME_SAD69 As String = "SAD-69"
        Dim NOME_CORREGO As String = "Córrego Alegre"
        Dim NOME_WGS84 As String = "WGS-84"
        Dim NOME_SIRGAS As String = "SIRGAS2000"
        Dim DA_SAD69 As Double = 6378160
        Dim DA_CORREGO As Double = 6378388
        Dim DA_WGS84 As Double = 6378137
        Dim DA_SIRGAS As Double = 6378137
        Dim DA1, DIF1, DF1, DB1, DE1, DEL1, DX, DY, DZ, DLATRAD, DLAT, DLONRAD, DLON, DN, DM As Double
        Dim DIF_SAD69 As Double = 298.25000004
        Dim DIF_CORREGO As Double = 297.00074502
        Dim DIF_WGS84 As Double = 298.257223563
        Dim DIF_SIRGAS As Double = 298.257222101
        Dim DA2, DIF2, DF2, DDA, DDF, DDLAT, DLATRAD2, DLAT2, DDLON, DLONRAD2, DLON2, DDH As Double

        'PARAMETROS DE TRANSFORMACAO
        Dim DX_SAD_COR As Double = 138.7
        Dim DX_SAD_WGS As Double = -66.87
        Dim DX_COR_WGS As Double = -DX_SAD_COR + DX_SAD_WGS
        Dim DX_SAD_SIR As Double = -67.348
        Dim DX_COR_SIR As Double = -206.048
        Dim DX_SIR_WGS As Double = 0.478
        Dim DXPAR As Double
        Dim ISINAL, NRDATUM1 As Integer
        Dim DY_SAD_COR As Double = -164.4
        Dim DY_SAD_WGS As Double = 4.37
        Dim DY_COR_WGS As Double = -DY_SAD_COR + DY_SAD_WGS
        Dim DY_SAD_SIR As Double = 3.879
        Dim DY_COR_SIR As Double = 160.52100000000002
        Dim DY_SIR_WGS As Double = 0.491
        Dim DYPAR As Double
        Dim DZ_SAD_COR As Double = -34.4
        Dim DZ_SAD_WGS As Double = -38.52
        Dim DZ_COR_WGS As Double = -DZ_SAD_COR + DZ_SAD_WGS
        Dim DZ_SAD_SIR As Double = -38.223
        Dim DZ_COR_SIR As Double = -3.8230000000000004
        Dim DZ_SIR_WGS As Double = -0.297
        Dim DZPAR As Double
        Dim NRPAR, NRDATUM2, PAR_SAD_COR As Integer

        If IDATUM_INICIAL = ISAD69 And IDATUM_FINAL = ICORREGO Then
            PAR_SAD_COR = 1
        ElseIf IDATUM_INICIAL = ICORREGO And IDATUM_FINAL = ISAD69 Then
            PAR_SAD_COR = -1
        Else
            PAR_SAD_COR = 0
        End If

        Dim PAR_SAD_WGS, PAR_COR_WGS, PAR_SAD_SIR, PAR_COR_SIR, PAR_SIR_WGS As Integer
        Dim PARMAX As Integer = PAR_SAD_COR
        Dim PARMIN As Integer = PAR_SAD_COR

        If IDATUM_INICIAL = ISAD69 And IDATUM_FINAL = IWGS84 Then
            PAR_SAD_WGS = 1
        ElseIf IDATUM_INICIAL = IWGS84 And IDATUM_FINAL = ISAD69 Then
            PAR_SAD_WGS = -1
        Else
            PAR_SAD_WGS = 0
        End If
        If PAR_SAD_WGS > PARMAX Then PARMAX = PAR_SAD_WGS
        If PAR_SAD_WGS < PARMIN Then PARMIN = PAR_SAD_WGS

        If IDATUM_INICIAL = ICORREGO And IDATUM_FINAL = IWGS84 Then
            PAR_COR_WGS = 1
        ElseIf IDATUM_INICIAL = IWGS84 And IDATUM_FINAL = ICORREGO Then
            PAR_COR_WGS = -1
        Else
            PAR_COR_WGS = 0
        End If
        If PAR_COR_WGS > PARMAX Then PARMAX = PAR_COR_WGS
        If PAR_COR_WGS < PARMIN Then PARMIN = PAR_COR_WGS

        If IDATUM_INICIAL = ISAD69 And IDATUM_FINAL = ISIRGAS Then
            PAR_SAD_SIR = 1
        ElseIf IDATUM_INICIAL = ISIRGAS And IDATUM_FINAL = ISAD69 Then
            PAR_SAD_SIR = -1
        Else
            PAR_SAD_SIR = 0
        End If
        If PAR_SAD_SIR > PARMAX Then PARMAX = PAR_SAD_SIR
        If PAR_SAD_SIR < PARMIN Then PARMIN = PAR_SAD_SIR

        If IDATUM_INICIAL = ICORREGO And IDATUM_FINAL = ISIRGAS Then
            PAR_COR_SIR = 1
        ElseIf IDATUM_INICIAL = ISIRGAS And IDATUM_FINAL = ICORREGO Then
            PAR_COR_SIR = -1
        Else
            PAR_COR_SIR = 0
        End If
        If PAR_COR_SIR > PARMAX Then PARMAX = PAR_COR_SIR
        If PAR_COR_SIR < PARMIN Then PARMIN = PAR_COR_SIR

        If IDATUM_INICIAL = ISIRGAS And IDATUM_FINAL = IWGS84 Then
            PAR_SIR_WGS = 1
        ElseIf IDATUM_INICIAL = IWGS84 And IDATUM_FINAL = ISIRGAS Then
            PAR_SIR_WGS = 1
        Else
            PAR_SIR_WGS = 0
        End If
        If PAR_SIR_WGS > PARMAX Then PARMAX = PAR_SIR_WGS
        If PAR_SIR_WGS < PARMIN Then PARMIN = PAR_SIR_WGS

        Dim LISTA_PAR As New List(Of Integer)(New Integer() {PAR_SAD_COR, PAR_SAD_WGS, PAR_COR_WGS, PAR_SAD_SIR, PAR_COR_SIR, PAR_SIR_WGS})
        If PARMAX <> 0 Then
            ISINAL = PARMAX
        Else
            ISINAL = PARMIN
        End If
        NRPAR = LISTA_PAR.IndexOf(ISINAL) + 1
        Dim LISTA_DX As New List(Of Double)(New Double() {DX_SAD_COR, DX_SAD_WGS, DX_COR_WGS, DX_SAD_SIR, DX_COR_SIR, DX_SIR_WGS})
        DXPAR = LISTA_DX(NRPAR - 1) * ISINAL
        NRDATUM1 = IDAT1 + 1
        Dim LISTA_DY As New List(Of Double)(New Double() {DY_SAD_COR, DY_SAD_WGS, DY_COR_WGS, DY_SAD_SIR, DY_COR_SIR, DY_SIR_WGS})
        DYPAR = LISTA_DY(NRPAR - 1) * ISINAL
        Dim LISTA_DZ As New List(Of Double)(New Double() {DZ_SAD_COR, DZ_SAD_WGS, DZ_COR_WGS, DZ_SAD_SIR, DZ_COR_SIR, DZ_SIR_WGS})
        DZPAR = LISTA_DZ(NRPAR - 1) * ISINAL
        NRDATUM2 = IDAT2 + 1

        'VERIFICA DATUM INICIAL E FINAL
        If IDAT1 = ISAD69 Then
            DA1 = DA_SAD69
            DIF1 = DIF_SAD69
        End If
        If IDAT2 = ISAD69 Then
            DA2 = DA_SAD69
            DIF2 = DIF_SAD69
        End If
        If IDAT1 = ICORREGO Then
            DA1 = DA_CORREGO
            DIF1 = DIF_CORREGO
        End If
        If IDAT2 = ICORREGO Then
            DA2 = DA_CORREGO
            DIF2 = DIF_CORREGO
        End If
        If IDAT1 = IWGS84 Then
            DA1 = DA_WGS84
            DIF1 = DIF_WGS84
        End If
        If IDAT2 = IWGS84 Then
            DA2 = DA_WGS84
            DIF2 = DIF_WGS84
        End If
        If IDAT1 = ISIRGAS Then
            DA1 = DA_SIRGAS
            DIF1 = DIF_SIRGAS
        End If
        If IDAT2 = ISIRGAS Then
            DA2 = DA_SIRGAS
            DIF2 = DIF_SIRGAS
        End If

        DF1 = 1 / DIF1
        DB1 = DA1 * (1 - DF1)
        DE1 = Sqrt(DA1 ^ 2 - DB1 ^ 2) / DA1
        DEL1 = Sqrt(DA1 ^ 2 - DB1 ^ 2) / DB1
        DX = DXPAR
        DY = DYPAR
        DZ = DZPAR
        DLAT = LAT_INICIAL
        DLON = LON_INICIAL
        DLATRAD = RADIANOS(DLAT)
        DLONRAD = RADIANOS(DLON)
        DN = DA1 / (1 - DE1 ^ 2 * Sin(DLATRAD) ^ 2) ^ 0.5
        DM = DN / (1 + DEL1 ^ 2 * Cos(DLATRAD) ^ 2)
        DF2 = 1 / DIF2
        DDA = DA2 - DA1
        DDF = DF2 - DF1
        DDLAT = Math.Round(1 / DM * ((DA1 * DDF + DF1 * DDA) * Sin(2 * DLATRAD) - DX * Sin(DLATRAD) * Cos(DLONRAD) - DY * Sin(DLATRAD) * Sin(DLONRAD) + DZ * Cos(DLATRAD)) * 180 / PI, 14)
        DLATRAD2 = DLATRAD + RADIANOS(DDLAT)
        DDLON = 1 / (DN * Cos(DLATRAD)) * (-DX * Sin(DLONRAD) + DY * Cos(DLONRAD)) * 180 / PI
        DLONRAD2 = DLONRAD + RADIANOS(DDLON)
        DDH = DX * Cos(DLATRAD) * Cos(DLONRAD) + DY * Cos(DLATRAD) * Sin(DLONRAD) + DZ * Sin(DLATRAD) - DDA * (DA1 / DN) + DDF * (DB1 / DA1) * DN * Sin(DLATRAD) ^ 2
        DLAT2 = GRAUS(DLATRAD2)
        DLON2 = GRAUS(DLONRAD2)
        LAT_FINAL = DLAT2
        LON_FINAL = DLON2
        ALT_FINAL = ALT_INICIAL + DDH
        LAT2GR = LAT_FINAL
        LON2GR = LON_FINAL
        ALT2 = ALT_FINAL

    End Sub

    ''' <summary>
    ''' Converts the decimal latitude and longitude to packed D.MMSSsssss numbers and back, taking
    ''' the hemisphere signs from the letters. It then computes the centre of the longitude's 6°
    ''' band, the scale factor and the meridian convergence. Only VVCM and VVFE leave the routine.
    ''' </summary>
    Private Sub CALCULA_CONVERGENCIA_FATORDEESCALA(ByVal XXLATDEC As Double, ByVal XXLONDEC As Double, ByVal XXNS As String, ByVal XXEW As String)

        Dim SLATGR, SLATMIN, SLATSEG, SLATCSEG As String
        Dim SLONGR, SLONMIN, SLONSEG, SLONCSEG As String
        Dim XCM_GMS, XFE_STR As String
        Dim DLATGMS, DLONGMS, XLATDEC, XLONDEC As Double
        Dim XMC, XFUSO, XMC2, XFUSO2 As Integer
        Dim XFATOR, DSINALLAT, DLATABS, DLATG, DLATMINX, DLATMIN, DLATSEG As Double
        Dim DSINALLON, DLONABS, DLONG, DLONMINX, DLONMIN, DLONSEG, XCONV As Double
        Dim XSINAL As String

        'LATITUDE EM GRAUS, MINUTOS E SEGUNDOS
        Dim XANG As Double = XXLATDEC
        ' Degrees, minutes and seconds are taken from the magnitude, so the input's sign is
        ' dropped here and restored from XXNS and XXEW. Example: -23.5125 gives "23", "30" and
        ' seconds formatted as "45.00000".
        Dim XGR As String = CStr(Math.Abs(Fix(XANG)))
        Dim XMIN As String = CStr(Math.Abs(Fix((XANG - Fix(XANG)) * 60)))
        Dim XSEG As String = Format(Math.Abs(((XANG - Fix(XANG)) * 60 - Fix((XANG - Fix(XANG)) * 60)) * 60), "00.00000")
        SLATGR = XGR
        SLATMIN = XMIN.PadLeft(2, "0"c)
        ' The seconds are split into whole seconds (two digits) and a five-digit fraction;
        ' 45.00000 gives "45" and "00000".
        Dim XAUX As Double = Fix(Val(XSEG))
        SLATSEG = XAUX.ToString().PadLeft(2, "0"c)
        XAUX = Val(XSEG)
        SLATCSEG = XAUX.ToString()
        XAUX = Fix((Val(SLATCSEG) - Fix(Val(SLATSEG))) * 100000)
        SLATCSEG = XAUX.ToString().PadLeft(5, "0"c)

        'LONGITUDE EM GRAUS, MINUTOS E SEGUNDOS
        XANG = XXLONDEC
        XGR = CStr(Math.Abs(Fix(XANG)))
        XMIN = CStr(Math.Abs(Fix((XANG - Fix(XANG)) * 60)))
        XSEG = Format(Math.Abs(((XANG - Fix(XANG)) * 60 - Fix((XANG - Fix(XANG)) * 60)) * 60), "00.00000")
        SLONGR = XGR
        SLONMIN = XMIN.PadLeft(2, "0"c)
        XAUX = Fix(Val(XSEG))
        SLONSEG = XAUX.ToString().PadLeft(2, "0"c)
        XAUX = Val(XSEG)
        SLONCSEG = XAUX.ToString()
        XAUX = Fix((Val(SLONCSEG) - Fix(Val(SLONSEG))) * 100000)
        SLONCSEG = XAUX.ToString().PadLeft(5, "0"c)

        ' Concatenation builds the packed value degrees.MMSSsssss: "23." & "30" & "45" & "00000"
        ' is read by Val as 23.3045.
        DLATGMS = Val(SLATGR & "." & SLATMIN & SLATSEG & SLATCSEG)
        DLONGMS = Val(SLONGR & "." & SLONMIN & SLONSEG & SLONCSEG)

        ' Signs come from the letters: W makes the longitude negative and S the latitude; any
        ' other letter leaves the value positive.
        If XXEW = "W" Then DLONGMS = DLONGMS * (-1)
        If XXEW = "E" Then DLONGMS = DLONGMS

        If XXNS = "N" Then DLATGMS = DLATGMS
        If XXNS = "S" Then DLATGMS = DLATGMS * (-1)

        ' Unpacking: minutes are the first two fractional digits, rounded to 10 places to remove
        ' binary noise, and the rest times 100 gives seconds. So 23.3045 gives 23, 30.45 → 30 and
        ' 45, i.e. 23 + 30/60 + 45/3600 = 23.5125.
        DSINALLAT = Math.Sign(DLATGMS)
        DLATABS = DLATGMS * DSINALLAT
        DLATG = Int(DLATABS)
        DLATMINX = Math.Round((DLATABS - DLATG) * 100, 10)
        DLATMIN = Int(DLATMINX)
        DLATSEG = (DLATMINX - DLATMIN) * 100

        DSINALLON = Math.Sign(DLONGMS)
        DLONABS = DLONGMS * DSINALLON
        DLONG = Int(DLONABS)
        DLONMINX = Math.Round((DLONABS - DLONG) * 100, 10)
        DLONMIN = Int(DLONMINX)
        DLONSEG = (DLONMINX - DLONMIN) * 100

        XLATDEC = (DLATG + DLATMIN / 60 + DLATSEG / 3600) * DSINALLAT
        XLONDEC = (DLONG + DLONMIN / 60 + DLONSEG / 3600) * DSINALLON

        ' Int rounds toward negative infinity, so negative longitudes land in the right band:
        ' -46.63/6 = -7.77 → Int gives -8 → -48 + 3 = -45.
        XMC = CInt(Int(XLONDEC / 6) * 6 + 3)
        XFUSO = CInt(Int(XMC / 6) + 31)
        XMC2 = XMC
        XFUSO2 = CInt(Int(XMC2 / 6) + 31)

        'FATOR DE ESCALA
        XFATOR = 0.9996 / Sqrt(1 - (Cos(RADIANOS(XLATDEC)) * Sin(RADIANOS(XLONDEC - XMC2))) ^ 2)

        'CONVERGENCIA MERIDIANA
        XCONV = (XLONDEC - XMC2) * Sin(RADIANOS(XLATDEC))

        If XCONV < 0 Then
            XSINAL = "-"
        Else
            XSINAL = "+"
        End If

        XANG = XCONV
        ' VVCM is Δλ · sin φ in decimal degrees: for Δλ = -46.63 - (-45) = -1.63° at latitude
        ' -23.55 it is about (-1.63)(-0.3996) ≈ +0.651.
        VVCM = XANG
        XGR = CStr(Math.Abs(Fix(XANG)))
        XMIN = CStr(Math.Abs(Fix((XANG - Fix(XANG)) * 60)))
        XSEG = Format(Math.Abs(((XANG - Fix(XANG)) * 60 - Fix((XANG - Fix(XANG)) * 60)) * 60), "00.000")

        XCM_GMS = XSINAL & XGR & "°" & XMIN & "'" & XSEG & """ "

        ' VVFE is 0.9996 / sqrt(1 - (cos φ · sin Δλ)²). At latitude -23.55 with Δλ = -1.63°, cos φ
        ' · sin Δλ ≈ 0.0261, so the factor is about 0.99994.
        VVFE = XFATOR
        XFE_STR = Format(XFATOR, "#0.00000000")

    End Sub

    ''' <summary>
    ''' Downloads the text at the address given as the only argument, and returns it as a plain
    ''' String, or an empty string on any error.
    ''' </summary>
    <Teigha.Runtime.LispFunction("FCDECLINA")>
    Public Function FCDECLINA(ByVal rbfArgs As ResultBuffer) As String

        Dim ARRArgs As Array, Xobj As Object
        Dim XTypeValue As New TypedValue

        ARRArgs = rbfArgs.AsArray

        Xobj = ARRArgs.GetValue(0)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        Dim url_fim As String = XTypeValue.Value ' Get the 0th argument.

        Dim result_url As String
        Try
            Dim wClient As New System.Net.WebClient()
            ' Sets the process-wide protocol list to TLS 1.2 only, which also applies to any later
            ' HTTPS connection this process makes through WebClient and similar classes.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
            ' DownloadString blocks the caller until the whole reply has arrived or the request
            ' fails.
            result_url = wClient.DownloadString(url_fim)
        Catch ex As System.Exception
            result_url = ""
        End Try

        Return result_url
    End Function

    ''' <summary>
    ''' Copies an image to the clipboard, rotating it first when an angle is given. The arguments
    ''' are the source image path and a rotation angle in degrees. The result is also written as
    ''' myimg.jpg next to the source, overwriting any earlier one, and the source path is returned.
    ''' There is no Try, so a missing file or a busy clipboard raises to the caller.
    ''' </summary>
    <Teigha.Runtime.LispFunction("FIMGOLE")>
    Public Function FIMGOLE(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        Dim ARRArgs As Array, Xobj As Object
        Dim XTypeValue As New TypedValue

        Dim origemPng As String
        Dim anguloRotacao As Single
        Dim destinoTempJpg As String

        ARRArgs = rbfArgs.AsArray

        Xobj = ARRArgs.GetValue(0)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        origemPng = XTypeValue.Value ' Get the 0th argument.

        Xobj = ARRArgs.GetValue(1)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        anguloRotacao = XTypeValue.Value ' Get the 1st argument.

        Dim LarguraExtra, AlturaExtra As Integer

        ' The temporary JPEG always has the same name in the source's folder, so successive calls
        ' reuse and overwrite it.
        destinoTempJpg = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(origemPng), "myimg.jpg")

        Dim bmp As System.Drawing.Image = New System.Drawing.Bitmap(origemPng)

        ' For any nonzero angle the canvas grows by 5 pixels in each direction. Whatever the
        ' rotation moves outside that canvas is cut off.
        If anguloRotacao = 0 Then
            LarguraExtra = 0
            AlturaExtra = 0
        Else
            LarguraExtra = 5
            AlturaExtra = 5
        End If

        ' The target bitmap gets the source's resolution, so the pasted image keeps the same
        ' physical size.
        Dim bmp3 As New System.Drawing.Bitmap(bmp.Width + LarguraExtra, bmp.Height + AlturaExtra)
        bmp3.SetResolution(bmp.HorizontalResolution, bmp.VerticalResolution)
        Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(bmp3)
            ' Areas the rotated picture does not cover, including the extra margin, stay white;
            ' JPEG has no transparency to preserve.
            g.Clear(System.Drawing.Color.White)
            ' Moving the origin to the bottom-left corner, rotating, then moving back makes the
            ' rotation pivot on that corner. With GDI+'s downward y axis, a positive angle turns
            ' the picture clockwise on screen.
            g.TranslateTransform(0, bmp.Height)

            g.RotateTransform(anguloRotacao)
            g.TranslateTransform(0, -bmp.Height)

            g.DrawImage(bmp, New System.Drawing.PointF(0, 0))

        End Using

        ' Saving as JPEG flattens the image; it is then read back from that file.
        bmp3.Save(destinoTempJpg, System.Drawing.Imaging.ImageFormat.Jpeg)
        ' Image.FromFile keeps its file locked while the image exists. The picture is therefore
        ' copied to a MemoryStream, the file-backed image is disposed, and a stream-backed image
        ' is used instead, which leaves myimg.jpg free for the next call.
        Dim img As System.Drawing.Image = System.Drawing.Image.FromFile(destinoTempJpg)
        Dim imgStream As New System.IO.MemoryStream()
        img.Save(imgStream, System.Drawing.Imaging.ImageFormat.Jpeg)
        img.Dispose()
        imgStream.Position = 0
        img = System.Drawing.Image.FromStream(imgStream)

        ' Places the stream-backed image on the Windows clipboard.
        System.Windows.Forms.Clipboard.SetImage(img)

        FIMGOLE = New ResultBuffer(New TypedValue(5005, origemPng))

    End Function

    ''' <summary>
    ''' Downloads a file from an address to a local path; the arguments are the source address and
    ''' the destination path. Every error is swallowed and the destination path is returned whether
    ''' or not the download worked, so the caller has to check the file itself.
    ''' </summary>
    <Teigha.Runtime.LispFunction("FIMGIMP")>
    Public Function FIMGIMP(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        Dim ARRArgs As Array, Xobj As Object
        Dim XTypeValue As New TypedValue
        Dim origem, destino As String

        ARRArgs = rbfArgs.AsArray

        Xobj = ARRArgs.GetValue(0)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        origem = XTypeValue.Value ' Get the 0th argument.

        Xobj = ARRArgs.GetValue(1)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        destino = XTypeValue.Value ' Get the 1st argument.

        Try

            Dim wClient As New System.Net.WebClient()

            ' DownloadFile creates or overwrites the destination and blocks until the transfer
            ' ends.
            wClient.DownloadFile(origem, destino)

        Catch ex As System.Exception
        End Try

        FIMGIMP = New ResultBuffer(New TypedValue(5005, destino))

    End Function

    ''' <summary>
    ''' Forward projection for the RTM system computed by CONV_GEORTM. The arguments are a datum
    ''' index from 0 to 5, latitude and longitude in decimal degrees, the central meridian as a
    ''' positive whole number, N or S, and E or W. Returns northing and easting.
    ''' </summary>
    <Teigha.Runtime.LispFunction("FCGEORTM")>
    Public Function FCGEORTM(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        Dim ARRArgs As Array, Xobj As Object
        Dim XTypeValue As New TypedValue

        ARRArgs = rbfArgs.AsArray

        Xobj = ARRArgs.GetValue(0)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        IDAT = XTypeValue.Value ' Get the 0th argument.

        Xobj = ARRArgs.GetValue(1)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        LATGR = XTypeValue.Value ' Get the 1st argument.

        Xobj = ARRArgs.GetValue(2)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        LONGR = XTypeValue.Value ' Get the 2nd argument.

        Xobj = ARRArgs.GetValue(3)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        IMEC = XTypeValue.Value ' Get the 3rd argument.

        Xobj = ARRArgs.GetValue(4)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        NS = XTypeValue.Value ' Get the 4th argument.

        Xobj = ARRArgs.GetValue(5)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        EW = XTypeValue.Value ' Get the 5th argument.

        ' The fields are passed by value. The routine also reads LATGR and LONGR directly, and at
        ' this point they hold the same values as the parameters.
        CONV_GEORTM(IDAT, LATGR, LONGR, IMEC, NS, EW)

        FCGEORTM = New ResultBuffer(New TypedValue(5001, RTMN), New TypedValue(5001, RTME))

    End Function

    ''' <summary>
    ''' Transverse Mercator with scale 0.999995, false easting 400000 and a southern false northing
    ''' of 5000000. It uses the same p-series structure as CONV_GEOUTM2, with the eccentricity
    ''' expressions written out inline from the two semi-axes.
    ''' </summary>
    Private Sub CONV_GEORTM(ByVal XIDATUM As Integer, ByVal XLATGR As Double, ByVal XLONGR As Double, ByVal XMC As Integer, ByVal XNS As String, ByVal XEW As String)

        Dim DMERA, DPOLAR As Double
        Dim MC4 As Integer
        Dim DLAT As Double = LATGR
        Dim DLON As Double = LONGR

        MC4 = IMEC
        ' The meridian comes from the argument, and W makes it negative: 51 with W gives -51.
        MC4 = XMC
        If XEW = "W" Then MC4 = MC4 * -1
        If XEW = "E" Then MC4 = MC4

        'VERIFICA DATUM
        '  DMERA: SEMI EIXO MAIOR, DPOLAR: SEMI EIXO MENOR

        If XIDATUM = 0 Then 'SAD-69
            DMERA = 6378160
            DPOLAR = 6356774.719
        End If

        If XIDATUM = 1 Then 'Corrego Alegre
            DMERA = 6378388
            DPOLAR = 6356912
        End If

        If XIDATUM = 2 Then 'WGS-84
            DMERA = 6378137
            DPOLAR = 6356752.31424518
        End If

        If XIDATUM = 3 Then 'SIRGAS2000
            DMERA = 6378137
            DPOLAR = 6356752.3141
        End If

        If XIDATUM = 4 Then
            DMERA = 6378388
            DPOLAR = 6356911.9
        End If

        If XIDATUM = 5 Then
            DMERA = 6378137
            DPOLAR = 6356752.3141
        End If

        ' First and second eccentricities; the coefficient expressions below repeat the same
        ' sub-expressions inline.
        Dim DEXC1 As Double = Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA
        Dim DEXC2 As Double = Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DPOLAR
        ' Meridian arc series coefficients: the same polynomials in e as in CONV_GEOUTM2.
        Dim DA1 As Double = 1 + 3 / 4 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 2 + 45 / 64 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 4 + 175 / 256 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 6 + 11025 / 16384 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 8 + 43659 / 65536 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 10
        Dim DB1 As Double = 3 / 4 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 2 + 15 / 16 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 4 + 525 / 512 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 6 + 2205 / 2048 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 8 + 72765 / 65536 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 10
        Dim DC1 As Double = 15 / 64 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 4 + 105 / 256 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 6 + 2205 / 4096 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 8 + 10395 / 16384 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 10
        Dim DD1 As Double = 35 / 512 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 6 + 315 / 2048 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 8 + 31185 / 131072 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 10
        Dim DE1 As Double = 315 / 16384 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 8 + 3465 / 65536 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 10
        Dim DF1 As Double = 639 / 131072 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 10

        Dim DA6, DB5, DARCO0, DARCO, DII, DIII, DIV, DV, DP, DESTE, DNORTE As Double

        DA6 = 1.29852166793243E-32 * (DMERA / Sqrt(1 - (DMERA ^ 2 - DPOLAR ^ 2) / DMERA ^ 2 * Sin(RADIANOS(DLAT)) ^ 2)) * Sin(RADIANOS(DLAT * Math.Sign(DLAT))) * Cos(RADIANOS(DLAT * Math.Sign(DLAT))) ^ 5 / 720 * (61 - 58 * Tan(RADIANOS(DLAT * Math.Sign(DLAT))) ^ 2 + Tan(RADIANOS(DLAT * Math.Sign(DLAT))) ^ 4 + 270 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DPOLAR) ^ 2 * Cos(DLAT * Math.Sign(DLAT)) ^ 2 - 330 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DPOLAR) ^ 2 * Sin(DLAT * Math.Sign(DLAT)) ^ 2) * 0.999995 * 1.0E+24

        DB5 = 2.6783932024479E-27 * (DMERA / Sqrt(1 - (DMERA ^ 2 - DPOLAR ^ 2) / DMERA ^ 2 * Sin(RADIANOS(DLAT)) ^ 2)) * Cos(RADIANOS(DLAT * Math.Sign(DLAT))) ^ 5 / 120 * (5 - 18 * Tan(RADIANOS(DLAT * Math.Sign(DLAT))) ^ 2 + Tan(RADIANOS(DLAT * Math.Sign(DLAT))) ^ 4 + 14 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DPOLAR) ^ 2 * Cos(RADIANOS(DLAT * Math.Sign(DLAT))) ^ 2 - 58 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DPOLAR) ^ 2 * Sin(RADIANOS(DLAT * Math.Sign(DLAT))) ^ 2) * 0.999995 * 1.0E+20

        ' Meridian arc length to |latitude|, because multiplying by Math.Sign turns a negative
        ' latitude positive. The next step scales it by 0.999995.
        DARCO = DMERA * (1 - (DMERA ^ 2 - DPOLAR ^ 2) / DMERA ^ 2) * (DA1 * (DLAT * Math.Sign(DLAT) * PI / 180) - DB1 * Sin(RADIANOS(2 * DLAT) * Math.Sign(DLAT)) / 2 + DC1 * Sin(RADIANOS(4 * DLAT) * Math.Sign(DLAT)) / 4 - DD1 * Sin(RADIANOS(6 * DLAT) * Math.Sign(DLAT)) / 6 + DE1 * Sin(RADIANOS(8 * DLAT) * Math.Sign(DLAT)) / 8 - DF1 * Sin(RADIANOS(10 * DLAT) * Math.Sign(DLAT)) / 10)
        DARCO0 = 0.999995 * DARCO

        DII = DMERA / Sqrt(1 - (DMERA ^ 2 - DPOLAR ^ 2) / DMERA ^ 2 * Sin(RADIANOS(DLAT)) ^ 2) * Sin(RADIANOS(DLAT * Math.Sign(DLAT))) * Cos(RADIANOS(DLAT * Math.Sign(DLAT))) * 0.0000000000235044305389 / 2 * 99999500.0

        DIII = 5.5245825495862E-22 * (DMERA / Sqrt(1 - (DMERA ^ 2 - DPOLAR ^ 2) / DMERA ^ 2 * Sin(RADIANOS(DLAT)) ^ 2)) * Sin(RADIANOS(DLAT * Math.Sign(DLAT))) * Cos(RADIANOS(DLAT * Math.Sign(DLAT))) ^ 3 / 24 * (5 - Tan(RADIANOS(DLAT * Math.Sign(DLAT))) ^ 2 + 9 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DPOLAR) ^ 2 * Cos(RADIANOS(DLAT * Math.Sign(DLAT))) ^ 2 + 4 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DPOLAR) ^ 4 * Cos(RADIANOS(DLAT * Math.Sign(DLAT))) ^ 4) * 0.999995 * 1.0E+16

        DIV = DMERA / Sqrt(1 - (DMERA ^ 2 - DPOLAR ^ 2) / DMERA ^ 2 * Sin(RADIANOS(DLAT)) ^ 2) * Cos(RADIANOS(DLAT * Math.Sign(DLAT))) * 0.00000484813681107636 * 0.999995 * 10000

        DV = 1.13952694919095E-16 * (DMERA / Sqrt(1 - (DMERA ^ 2 - DPOLAR ^ 2) / DMERA ^ 2 * Sin(RADIANOS(DLAT)) ^ 2)) * (Cos(RADIANOS(DLAT * Math.Sign(DLAT))) ^ 3 / 6) * (1 - Tan(RADIANOS(DLAT * Math.Sign(DLAT))) ^ 2 + (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DPOLAR) ^ 2 * Cos(RADIANOS(DLAT * Math.Sign(DLAT))) ^ 2) * 0.999995 * 1.0E+12

        ' DP is |longitude - meridian| in units of 10000 arc-seconds; multiplying by the sign of
        ' the same product takes the absolute value. Example: longitude -52.5 with meridian -51
        ' gives 1.5 · 3600 · 0.0001 = 0.54.
        DP = 0.0001 * ((DLON - MC4) * 3600) * Math.Sign(0.0001 * ((DLON - MC4) * 3600))

        ' Because DP is a magnitude, the side is chosen here: points east of the meridian (MC4 <
        ' longitude) add to 400000, and points west subtract. In the example, -51 < -52.5 is
        ' false, so the easting falls below 400000.
        If MC4 < DLON Then
            DESTE = 400000 + (DIV * DP + DV * DP ^ 3 + DB5 * DP ^ 5)
        Else
            DESTE = 400000 - (DIV * DP + DV * DP ^ 3 + DB5 * DP ^ 5)
        End If

        ' Southern points count down from 5000000; northern points use the arc directly.
        If DLAT < 0 Then
            DNORTE = 5000000 - (DARCO0 + DII * DP ^ 2 + DIII * DP ^ 4 + DA6 * DP ^ 6)
        Else
            DNORTE = DARCO0 + DII * DP ^ 2 + DIII * DP ^ 4 + DA6 * DP ^ 6
        End If

        RTMN = DNORTE
        RTME = DESTE

    End Sub

    ''' <summary>
    ''' Inverse of FCGEORTM. The arguments are a datum index from 0 to 5, easting, northing, the
    ''' meridian magnitude, N or S, and E or W. Returns decimal latitude and longitude.
    ''' </summary>
    <Teigha.Runtime.LispFunction("FCRTMGEO")>
    Public Function FCRTMGEO(ByVal rbfArgs As ResultBuffer) As ResultBuffer

        Dim ARRArgs As Array, Xobj As Object
        Dim XTypeValue As New TypedValue

        ARRArgs = rbfArgs.AsArray

        Xobj = ARRArgs.GetValue(0)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        IDAT = XTypeValue.Value ' Get the 0th argument.

        Xobj = ARRArgs.GetValue(1)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        RTME = XTypeValue.Value ' Get the 1st argument.

        Xobj = ARRArgs.GetValue(2)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        RTMN = XTypeValue.Value ' Get the 2nd argument.

        Xobj = ARRArgs.GetValue(3)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        MC = XTypeValue.Value ' Get the 3rd argument.

        Xobj = ARRArgs.GetValue(4)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        NS = XTypeValue.Value ' Get the 4th argument.

        Xobj = ARRArgs.GetValue(5)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        EW = XTypeValue.Value ' Get the 5th argument.

        CONV_RTMGEO(IDAT, RTME, RTMN, MC, NS, EW)

        FCRTMGEO = New ResultBuffer(New TypedValue(5001, VVLATDEC), New TypedValue(5001, VVLONDEC))

    End Function

    ''' <summary>
    ''' Footpoint-latitude inverse for the RTM system, using the same 0.999995 scale, 400000 false
    ''' easting and 5000000 southern false northing as CONV_GEORTM.
    ''' </summary>
    Private Sub CONV_RTMGEO(ByVal XIDATUM As Integer, ByVal XRTME As Double, ByVal XRTMN As Double, ByVal XMC As Integer, ByVal XNS As String, ByVal XEW As String)

        Dim DMERA, DPOLAR As Double

        'VERIFICA DATUM
        '  DMERA: SEMI EIXO MAIOR, DPOLAR: SEMI EIXO MENOR

        If XIDATUM = 0 Then 'SAD-69
            DMERA = 6378160
            DPOLAR = 6356774.719
        End If

        If XIDATUM = 1 Then 'Corrego Alegre
            DMERA = 6378388
            DPOLAR = 6356912
        End If

        If XIDATUM = 2 Then 'WGS-84
            DMERA = 6378137
            DPOLAR = 6356752.31424518
        End If

        If XIDATUM = 3 Then 'SIRGAS2000
            DMERA = 6378137
            DPOLAR = 6356752.3141
        End If

        If XIDATUM = 4 Then
            DMERA = 6378388
            DPOLAR = 6356911.9
        End If

        If XIDATUM = 5 Then
            DMERA = 6378137
            DPOLAR = 6356752.3141
        End If

        Dim MC4 As Integer

        MC4 = XMC

        ' W makes the meridian negative, as in CONV_GEORTM.
        If XEW = "W" Then MC4 = MC4 * -1
        If XEW = "E" Then MC4 = MC4

        Dim WE4 As Double = XRTME
        Dim WF4 As Double = XRTMN
        Dim WH4, WI4, WJ4, WK4, WL4, WM4, WN4, WO4, WP4, WQ4, WR4, WS4, WT4, WU4, WV4, WX4, WW4, WY4, WZ4 As Double
        Dim WG4 As String = XNS

        ' WH4 is |400000 - E|, the distance from the meridian in metres; the side is applied later
        ' by comparing E with 400000.
        WH4 = (400000 - WE4) * Math.Sign(400000 - WE4)
        ' Distance from the equator. Southern northings count down from 5000000, and N replaces
        ' this with the northing itself, so any letter other than N takes the southern form.
        WI4 = 5000000 - WF4
        If XNS = "N" Then WI4 = WF4

        WS4 = 1 + 3 / 4 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 2 + 45 / 64 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 4 + 175 / 256 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 6 + 11025 / 16384 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 8 + 43659 / 65536 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 10
        WT4 = 3 / 4 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 2 + 15 / 16 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 4 + 525 / 512 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 6 + 2205 / 2048 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 8 + 72765 / 65536 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 10
        ' WY4 is metres of meridian per degree, as datum_axy in CONV_UTMGEO. WJ4 is the first
        ' latitude guess, from distance alone.
        WY4 = WS4 * DMERA * (1 - (DMERA ^ 2 - DPOLAR ^ 2) / DMERA ^ 2) * PI / 180
        WJ4 = WI4 / 0.999995 * (1 / WY4)
        WZ4 = WT4 * DMERA * (1 - (DMERA ^ 2 - DPOLAR ^ 2) / DMERA ^ 2) / 2
        WU4 = 15 / 64 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 4 + 105 / 256 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 6 + 2205 / 4096 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 8 + 10395 / 16384 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 10
        WV4 = 35 / 512 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 6 + 315 / 2048 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 8 + 31185 / 131072 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 10
        WW4 = 315 / 16384 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 8 + 3465 / 65536 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 10
        WX4 = 639 / 131072 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DMERA) ^ 10
        Dim WAA4 As Double = WU4 * DMERA * (1 - (DMERA ^ 2 - DPOLAR ^ 2) / DMERA ^ 2) / 4
        Dim WAB4 As Double = WV4 * DMERA * (1 - (DMERA ^ 2 - DPOLAR ^ 2) / DMERA ^ 2) / 6
        Dim WAC4 As Double = WW4 * DMERA * (1 - (DMERA ^ 2 - DPOLAR ^ 2) / DMERA ^ 2) / 8
        Dim WAD4 As Double = WX4 * DMERA * (1 - (DMERA ^ 2 - DPOLAR ^ 2) / DMERA ^ 2) / 10

        ' Fixed-point iteration on the footpoint latitude: each step feeds the previous degrees
        ' back into the sine terms. Five rounds run, and WO4 is the value used below.
        WK4 = 1 / WY4 * (WI4 / 0.999995 + WZ4 * Sin(2 * RADIANOS(WJ4)) - WAA4 * Sin(4 * RADIANOS(WJ4)) + WAB4 * Sin(6 * RADIANOS(WJ4)) - WAC4 * Sin(8 * RADIANOS(WJ4)) + WAD4 * Sin(10 * RADIANOS(WJ4)))
        WL4 = 1 / WY4 * (WI4 / 0.999995 + WZ4 * Sin(2 * RADIANOS(WK4)) - WAA4 * Sin(4 * RADIANOS(WK4)) + WAB4 * Sin(6 * RADIANOS(WK4)) - WAC4 * Sin(8 * RADIANOS(WK4)) + WAD4 * Sin(10 * RADIANOS(WK4)))
        WM4 = 1 / WY4 * (WI4 / 0.999995 + WZ4 * Sin(2 * RADIANOS(WL4)) - WAA4 * Sin(4 * RADIANOS(WL4)) + WAB4 * Sin(6 * RADIANOS(WL4)) - WAC4 * Sin(8 * RADIANOS(WL4)) + WAD4 * Sin(10 * RADIANOS(WL4)))
        WN4 = 1 / WY4 * (WI4 / 0.999995 + WZ4 * Sin(2 * RADIANOS(WM4)) - WAA4 * Sin(4 * RADIANOS(WM4)) + WAB4 * Sin(6 * RADIANOS(WM4)) - WAC4 * Sin(8 * RADIANOS(WM4)) + WAD4 * Sin(10 * RADIANOS(WM4)))
        WO4 = 1 / WY4 * (WI4 / 0.999995 + WZ4 * Sin(2 * RADIANOS(WN4)) - WAA4 * Sin(4 * RADIANOS(WN4)) + WAB4 * Sin(6 * RADIANOS(WN4)) - WAC4 * Sin(8 * RADIANOS(WN4)) + WAD4 * Sin(10 * RADIANOS(WN4)))

        Dim WAE4, WAF4, WAG4, WAH4, WAI4, WAJ4, WAK4, WAM4, WAN4, WAO4, WAP4, WAQ4, WAR4, WAS4 As Double
        Dim WAL4 As Double = 0

        ' Coefficients of the latitude corrections (even powers) and the longitude corrections
        ' (odd powers), each evaluated at the footpoint WO4, with Math.Sign making the angle
        ' positive.
        WAE4 = Tan(RADIANOS(WO4) * Math.Sign(WO4)) / (720 * (DMERA / Sqrt(1 - (DMERA ^ 2 - DPOLAR ^ 2) / DMERA ^ 2 * Sin(RADIANOS(WO4)) ^ 2)) ^ 6 * Sin(RADIANOS(0.000277777777777777))) * (61 + 90 * Tan(RADIANOS(WO4) * Math.Sign(WO4)) ^ 2 + 45 * Tan(RADIANOS(WO4) * Math.Sign(WO4)) ^ 4 + 107 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DPOLAR) ^ 2 * Cos(RADIANOS(WO4) * Math.Sign(WO4)) ^ 2 - 162 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DPOLAR) ^ 2 * Sin(RADIANOS(WO4) * Math.Sign(WO4)) ^ 2 - 45 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DPOLAR) ^ 2 * Tan(RADIANOS(WO4) * Math.Sign(WO4)) ^ 2 * Sin(RADIANOS(WO4) * Math.Sign(WO4)) ^ 2) * 1.0000300005250071 * 1.0E+36

        WAF4 = 1 / Cos(RADIANOS(WO4) * Math.Sign(WO4)) / (120 * (DMERA / Sqrt(1 - (DMERA ^ 2 - DPOLAR ^ 2) / DMERA ^ 2 * Sin(RADIANOS(WO4)) ^ 2)) ^ 5 * Sin(RADIANOS(0.000277777777777777))) * (5 + 28 * Tan(RADIANOS(WO4) * Math.Sign(WO4)) ^ 2 + 24 * Tan(RADIANOS(WO4) * Math.Sign(WO4)) ^ 4 + 6 * ((DMERA ^ 2 - DPOLAR ^ 2) / DPOLAR ^ 2) * Cos(RADIANOS(WO4) * Math.Sign(WO4)) ^ 2 + 8 * ((DMERA ^ 2 - DPOLAR ^ 2) / DPOLAR ^ 2) * Sin(RADIANOS(WO4) * Math.Sign(WO4)) ^ 2) * 1.0000250003750044 * 1.0E+30

        WAG4 = Tan(RADIANOS(WO4) * Math.Sign(WO4)) / (2 * (DMERA / Sqrt(1 - (DMERA ^ 2 - DPOLAR ^ 2) / DMERA ^ 2 * Sin(RADIANOS(WO4)) ^ 2)) ^ 2 * Sin(RADIANOS(0.000277777777777777))) * (1 + (DMERA ^ 2 - DPOLAR ^ 2) / DPOLAR ^ 2 * Cos(RADIANOS(WO4) * Math.Sign(WO4)) ^ 2) * 1.0000100000750005 * 1.0E+12

        WAH4 = Tan(RADIANOS(WO4) * Math.Sign(WO4)) / (24 * (DMERA / Sqrt(1 - (DMERA ^ 2 - DPOLAR ^ 2) / DMERA ^ 2 * Sin(RADIANOS(WO4)) ^ 2)) ^ 4 * Sin(RADIANOS(0.000277777777777777))) * (5 + 3 * Tan(RADIANOS(WO4) * Math.Sign(WO4)) ^ 2 + 6 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DPOLAR) ^ 2 * Cos(RADIANOS(WO4) * Math.Sign(WO4)) ^ 2 - 6 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DPOLAR) ^ 2 * Sin(RADIANOS(WO4) * Math.Sign(WO4)) ^ 2 - 3 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DPOLAR) ^ 4 * Cos(RADIANOS(WO4) * Math.Sign(WO4)) ^ 4 - 9 * (Sqrt(DMERA ^ 2 - DPOLAR ^ 2) / DPOLAR) ^ 4 * Cos(RADIANOS(WO4) * Math.Sign(WO4)) ^ 4 * Sin(RADIANOS(WO4) * Math.Sign(WO4)) ^ 2) * 1.0000200002500026 * 1.0E+24

        WAI4 = 1 / Cos(RADIANOS(WO4) * Math.Sign(WO4)) / (DMERA / Sqrt(1 - (DMERA ^ 2 - DPOLAR ^ 2) / DMERA ^ 2 * Sin(RADIANOS(WO4)) ^ 2) * Sin(RADIANOS(0.000277777777777777))) * 1.0000050000250003 * 1000000.0

        WAJ4 = 1 / Cos(RADIANOS(WO4) * Math.Sign(WO4)) / (6 * (DMERA / Sqrt(1 - (DMERA ^ 2 - DPOLAR ^ 2) / DMERA ^ 2 * Sin(RADIANOS(WO4)) ^ 2)) ^ 3 * Sin(RADIANOS(0.000277777777777777))) * (1 + 2 * Tan(RADIANOS(WO4) * Math.Sign(WO4)) ^ 2 + (DMERA ^ 2 - DPOLAR ^ 2) / DPOLAR ^ 2 * Cos(RADIANOS(WO4) * Math.Sign(WO4)) ^ 2) * 1.0000150001500012 * 1.0E+18

        ' Distance from the meridian in units of 10^6 m, the variable of the correction series.
        WAK4 = 0.000001 * WH4

        ' Latitude in degrees: the footpoint in seconds minus the even-power corrections,
        ' converted back to degrees. WQ4 is the longitude offset from the meridian in degrees.
        WP4 = (WO4 * 3600 - WAG4 * WAK4 ^ 2 + WAH4 * WAK4 ^ 4 - WAE4 * WAK4 ^ 6) / 3600
        WQ4 = (WAI4 * WAK4 - WAJ4 * WAK4 ^ 3 + WAF4 * WAK4 ^ 5) / 3600

        ' East of 400000 the offset is added to the signed meridian; west of it, it is subtracted.
        If WE4 > 400000 Then
            WR4 = MC4 + WQ4
        Else
            WR4 = MC4 - WQ4
        End If

        ' Hemisphere sign for the latitude. With a letter other than N or S, the latitude stays at
        ' its initial value of 0, while the longitude is still returned.
        If XNS = "N" Then WAL4 = WP4
        If XNS = "S" Then WAL4 = WP4 * (-1)

        WAM4 = Int(WAL4 * Math.Sign(WAL4)) * Math.Sign(WAL4)
        WAN4 = Int((WAL4 * Math.Sign(WAL4) - Int(WAL4 * Math.Sign(WAL4))) * 60)
        WAO4 = ((WAL4 * Math.Sign(WAL4) - Int(WAL4 * Math.Sign(WAL4))) * 60 - Int((WAL4 * Math.Sign(WAL4) - Int(WAL4 * Math.Sign(WAL4))) * 60)) * 60

        WAP4 = WR4
        WAQ4 = Int(WAP4 * Math.Sign(WAP4)) * Math.Sign(WAP4)
        WAR4 = Int((WAP4 * Math.Sign(WAP4) - Int(WAP4 * Math.Sign(WAP4))) * 60)
        WAS4 = ((WAP4 * Math.Sign(WAP4) - Int(WAP4 * Math.Sign(WAP4))) * 60 - Int((WAP4 * Math.Sign(WAP4) - Int(WAP4 * Math.Sign(WAP4))) * 60)) * 60

        ' Outputs that FCRTMGEO reads and returns.
        VVLONDEC = WR4
        VVLATDEC = WAL4

    End Sub

    ''' <summary>
    ''' Formats decimal degrees as degree-minute-second text, with three decimals on the seconds.
    ''' The arguments are the angle and a kind: "LAT" appends N or S, "LON" appends E or W, and
    ''' anything else puts a leading minus on negative angles. Example: -46.6375 with "LON" gives
    ''' 46°38'15.000"W.
    ''' </summary>
    <Teigha.Runtime.LispFunction("FCDEGGMS")>
    Public Function FCDEGGMS(ByVal rbfArgs As ResultBuffer) As String
        Dim ARRArgs As Array, Xobj As Object
        Dim XTypeValue As New TypedValue

        Dim WW As String
        Dim N3 As Integer
        Dim dvdeg, dvmin, dvseg, WG As Double
        Dim dvd, DVM, DVS, WP As String

        ARRArgs = rbfArgs.AsArray

        Xobj = ARRArgs.GetValue(0)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        ' The angle must be a number or numeric text; a missing argument becomes 0.
        WG = XTypeValue.Value ' Get the 0th argument.

        Xobj = ARRArgs.GetValue(1)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        WW = XTypeValue.Value ' Get the 1st argument.

        ' The precision is fixed at three decimals here; FCDEGGMS2 takes it as an argument.
        N3 = 3


        ' Fix truncates toward zero, so degrees, minutes and seconds all carry the input's sign
        ' and are made positive below: -46.6375 gives -46, -38 and -15.
        dvdeg = Fix(WG)
        dvmin = Fix((WG - dvdeg) * 60)
        dvseg = ((WG - dvdeg) * 60 - dvmin) * 60

        dvd = Math.Abs(dvdeg)
        DVM = Math.Abs(dvmin)
        ' Format uses the current culture's decimal separator. The three-decimal default is
        ' replaced by the matching pattern when N3 is from 0 to 8.
        DVS = Format(Math.Abs(dvseg), "00.000")
        If N3 = 0 Then
            DVS = Format(Math.Abs(dvseg), "00")
        End If
        If N3 = 1 Then
            DVS = Format(Math.Abs(dvseg), "00.0")
        End If
        If N3 = 2 Then
            DVS = Format(Math.Abs(dvseg), "00.00")
        End If
        If N3 = 3 Then
            DVS = Format(Math.Abs(dvseg), "00.000")
        End If
        If N3 = 4 Then
            DVS = Format(Math.Abs(dvseg), "00.0000")
        End If
        If N3 = 5 Then
            DVS = Format(Math.Abs(dvseg), "00.00000")
        End If
        If N3 = 6 Then
            DVS = Format(Math.Abs(dvseg), "00.000000")
        End If
        If N3 = 7 Then
            DVS = Format(Math.Abs(dvseg), "00.0000000")
        End If
        If N3 = 8 Then
            DVS = Format(Math.Abs(dvseg), "00.00000000")
        End If
        ' Formatting can round the seconds up to 60; SEG60 carries that into minutes and degrees
        ' before the text is assembled.
        SEG60(dvd, DVM, DVS)

        Select Case WW
            Case "LAT"
                WP = "S"
                ' An angle of exactly 0 is not greater than 0, so it gets S or W. Option Compare
                ' Text lets "lat" and "lon" match as well.
                If WG > 0 Then WP = "N"
                FCDEGGMS = dvd & "°" & DVM & "'" & DVS & """" & WP
            Case "LON"
                WP = "W"
                If WG > 0 Then WP = "E"
                FCDEGGMS = dvd & "°" & DVM & "'" & DVS & """" & WP
            Case Else
                WP = ""
                If WG < 0 Then WP = "-"
                FCDEGGMS = WP & dvd & "°" & DVM & "'" & DVS & """"
        End Select

    End Function

    ''' <summary>
    ''' Same as FCDEGGMS, except that the third argument sets the number of decimals on the seconds,
    ''' 0 to 8; any other value keeps three.
    ''' </summary>
    <Teigha.Runtime.LispFunction("FCDEGGMS2")>
    Public Function FCDEGGMS2(ByVal rbfArgs As ResultBuffer) As String
        Dim ARRArgs As Array, Xobj As Object
        Dim XTypeValue As New TypedValue

        Dim WW As String
        Dim N3 As Integer
        Dim dvdeg, dvmin, dvseg, WG As Double
        Dim dvd, DVM, DVS, WP As String

        ARRArgs = rbfArgs.AsArray

        Xobj = ARRArgs.GetValue(0)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        WG = XTypeValue.Value ' Get the 0th argument.

        Xobj = ARRArgs.GetValue(1)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        WW = XTypeValue.Value ' Get the 1st argument.

        Xobj = ARRArgs.GetValue(2)
        If Xobj Is Nothing Then
            XTypeValue = New TypedValue()
        Else
            XTypeValue = Xobj
        End If
        ' A missing third argument becomes 0, which gives whole seconds.
        N3 = XTypeValue.Value ' Get the 2nd argument.

        dvdeg = Fix(WG)
        dvmin = Fix((WG - dvdeg) * 60)
        dvseg = ((WG - dvdeg) * 60 - dvmin) * 60

        dvd = Math.Abs(dvdeg)
        DVM = Math.Abs(dvmin)
        DVS = Format(Math.Abs(dvseg), "00.000")
        If N3 = 0 Then
            DVS = Format(Math.Abs(dvseg), "00")
        End If
        If N3 = 1 Then
            DVS = Format(Math.Abs(dvseg), "00.0")
        End If
        If N3 = 2 Then
            DVS = Format(Math.Abs(dvseg), "00.00")
        End If
        If N3 = 3 Then
            DVS = Format(Math.Abs(dvseg), "00.000")
        End If
        If N3 = 4 Then
            DVS = Format(Math.Abs(dvseg), "00.0000")
        End If
        If N3 = 5 Then
            DVS = Format(Math.Abs(dvseg), "00.00000")
        End If
        If N3 = 6 Then
            DVS = Format(Math.Abs(dvseg), "00.000000")
        End If
        If N3 = 7 Then
            DVS = Format(Math.Abs(dvseg), "00.0000000")
        End If
        If N3 = 8 Then
            DVS = Format(Math.Abs(dvseg), "00.00000000")
        End If
        SEG60(dvd, DVM, DVS)

        Select Case WW
            Case "LAT"
                WP = "S"
                If WG > 0 Then WP = "N"
                FCDEGGMS2 = dvd & "°" & DVM & "'" & DVS & """" & WP
            Case "LON"
                WP = "W"
                If WG > 0 Then WP = "E"
                FCDEGGMS2 = dvd & "°" & DVM & "'" & DVS & """" & WP
            Case Else
                WP = ""
                If WG < 0 Then WP = "-"
                FCDEGGMS2 = WP & dvd & "°" & DVM & "'" & DVS & """"
        End Select

    End Function

    ''' <summary>
    ''' Carries a rounded 60 in the seconds text into minutes and degrees, updating the ByRef
    ''' strings in place for the caller. Example: 59.9996 formatted as "60.000" becomes "00.000"
    ''' with one minute added. If the minutes then reach 60 they become "0" and the degrees go up by
    ''' one.
    ''' </summary>
    Private Sub SEG60(ByRef dvd As String, ByRef DVM As String, ByRef DVS As String)
        'SEGUNDOS ARREDONDADOS A 60: VAI UM PARA OS MINUTOS, E DESTES PARA OS GRAUS
        If Val(DVS) < 60 Then Return
        ' The "00" pattern always gives the seconds text two integer digits, so replacing the
        ' first two characters keeps the decimals as formatted. For "60" with no decimals, Mid
        ' returns an empty string and the result is "00".
        DVS = "00" & Mid(DVS, 3)
        DVM = Val(DVM) + 1
        If Val(DVM) < 60 Then Return
        DVM = "0"
        dvd = Val(dvd) + 1
    End Sub

    ''' <summary>
    ''' Converts a packed D.MMSS angle, such as 23.3045 for 23°30'45", to decimal degrees: 23 +
    ''' 30/60 + 45/3600 = 23.5125. The sign is removed before unpacking and restored at the end, so
    ''' -23.3045 gives -23.5125 and 0 gives 0.
    ''' </summary>
    Public Function GMSDEG(ByVal AngGMS As Double) As Double
        'DADOS EM ANGULO GRAUS, MINUTOS E SEGUNDOS, ESTA FUNCAO RETORNA O ANGULO EM DECIMAL DE GRAUS (DG)
        Dim PI As Double
        Dim SinalG As Integer
        Dim ang2, ag, am, AS0 As Double

        'AngGMS: Angulo no formato GMS com sinal

        PI = 4 * Atan(1)
        SinalG = Math.Sign(AngGMS)
        AngGMS = AngGMS * SinalG
        ang2 = AngGMS
        ag = Fix(ang2)
        ' Rounding to 10 decimals removes binary noise, so a fraction such as .30 times 100 gives
        ' 30 instead of 29.999…, whose Fix would be 29.
        ang2 = Math.Round((ang2 - ag) * 100, 10)

        am = Fix(ang2)
        AS0 = (ang2 - am) * 100
        GMSDEG = (ag + am / 60 + AS0 / 3600) * SinalG

    End Function

    ''' <summary>
    ''' Converts decimal degrees to the packed D.MMSS form that GMSDEG reads: 23.5125 → 23 + 30/100
    ''' + 45/10000 = 23.3045. It works on the magnitude and reapplies the sign.
    ''' </summary>
    Public Function DEGGMS(ByVal AngDeg As Double) As Double
        'DADO UM ANGULO EM DECIMAL DE GRAUS, ESTA FUNCAO RETORNA O ANGULO EM GRAUS, MINUTOS E SEGUNDOS (GMS)
        Dim pi As Double
        Dim ag, AM, aseg, ang2 As Double
        Dim SinalG As Integer

        'AngDeg: Angulo em decimal de graus

        SinalG = Math.Sign(AngDeg)
        AngDeg = AngDeg * SinalG
        pi = 4 * Atan(1)   '3.14159265358979

        ' Degrees are rounded to 9 decimals and minutes to 7 to remove binary noise before Fix
        ' splits the parts.
        ang2 = Math.Round(AngDeg, 9)
        ag = Fix(ang2)
        ang2 = Math.Round((ang2 - ag) * 60, 7)

        If ang2 >= 60 Then
            ang2 = ang2 - 60
        End If
        AM = Fix(ang2)
        If AM >= 60 Then
            AM = AM - 60
            ag = ag + 1
        End If

        aseg = (ang2 - AM) * 60
        ' Seconds that round to 60 at 5 decimals carry one minute, and minutes that then reach 60
        ' carry one degree, so the packed value never shows 60 seconds.
        If Math.Round(aseg, 5) >= 60 Then
            aseg = Math.Round(aseg, 5) - 60
            AM = AM + 1
            If AM >= 60 Then
                AM = AM - 60
                ag = ag + 1
            End If
        End If

        ' Minutes fill the first two decimals and seconds the next two; any fraction of a second
        ' continues beyond the fourth decimal.
        DEGGMS = (ag + AM / 100 + aseg / 10000) * SinalG

    End Function

    ''' <summary>
    ''' Degrees to radians, with π computed as 4·atan(1), so 180 gives π. The ByRef parameter also
    ''' accepts expressions, because VB passes a temporary copy when the argument is not a variable.
    ''' </summary>
    Private Function RADIANOS(ByRef ANGG As Double) As Double
        'RADIANOS(ANGULO GRAUS) RETORNA O ANGULO EM RADIANOS
        RADIANOS = ANGG * (4 * Math.Atan(1) / 180)
    End Function

    ''' <summary>
    ''' Radians to degrees; the inverse of RADIANOS.
    ''' </summary>
    Private Function GRAUS(ByRef ANGR As Double) As Double
        GRAUS = ANGR * (180 / (4 * Math.Atan(1)))
    End Function

    ''' <summary>
    ''' Inverse hyperbolic tangent written as ½·ln((1/x + 1)/(1/x - 1)), which equals ½·ln((1 +
    ''' x)/(1 - x)) for nonzero x in (-1, 1). At x = 0 both reciprocals are infinite and the result
    ''' is NaN.
    ''' </summary>
    Public Function ATanH(ByVal value As Double) As Double

        Return Math.Log((1 / value + 1) / (1 / value - 1)) / 2

    End Function

    ''' <summary>
    ''' Inverse hyperbolic sine, ln(x + sqrt(x² + 1)), defined for every real x.
    ''' </summary>
    Public Function ASinH(ByVal value As Double) As Double

        Return Math.Log(value + Math.Sqrt(value * value + 1))

    End Function

End Class
