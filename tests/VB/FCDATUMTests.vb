Imports System.IO
Imports System.Net
Imports FCDATUM
Imports Teigha.DatabaseServices
Imports Xunit

''' <summary>
''' These tests cover ClassFCDATUM's conversions, the datum shift, the angle texts, the web calls,
''' the clipboard and the GDAL file hand-off.
''' </summary>
Public Class FCDATUMTests

    Private ReadOnly fc As New ClassFCDATUM()
    ''' <summary>
    ''' These are shared, so the settings are read once per class. Servers keeps only the scheme,
    ''' host and port of the elevation URL, for the test-only endpoints.
    ''' </summary>
    Private Shared ElevationUrl, Servers As String

    Shared Sub New()
        ElevationUrl = UseTestSettings(GetType(ClassFCDATUM))("URLALTITUDE") & "?locations=-46.6,-23.5&key=K"
        Servers = New Uri(ElevationUrl).GetLeftPart(UriPartial.Authority)
    End Sub

    Private Function Run(f As Func(Of ResultBuffer, Object), ParamArray args() As Object) As Object()
        ' Arguments go in as LISP-style values, and the results come back as a plain object array.
        Return Lisp(Of ResultBuffer, TypedValue)(f, args)
    End Function

    <Fact>
    Public Sub FCGEOUTM_converts_geographic_to_utm()
        Dim r = Run(AddressOf fc.FCGEOUTM, 3S, -23.5, -46.6)
        Assert.Equal(7400218.86, CDbl(r(0)), 2)
        Assert.Equal(336625.13, CDbl(r(1)), 2)
        ' -46.6 lies in the zone whose central meridian is 45° W. That meridian comes back as the
        ' third value.
        Assert.Equal(45.0, r(2))
    End Sub

    <Fact>
    Public Sub FCUTMGEO_returns_the_whole_minute_FCGEOUTM_started_from()
        Dim u = Run(AddressOf fc.FCGEOUTM, 3S, -23.5, -46.6)
        ' The values are fed back as easting, northing, meridian, which is u(1), u(0), u(2), the
        ' reverse of how FCGEOUTM returns N and E.
        Dim r = Run(AddressOf fc.FCUTMGEO, 3S, u(1), u(0), u(2))
        Assert.Equal(-23.5, CDbl(r(0)), 7)
        Assert.Equal(-46.6, CDbl(r(1)), 7)
    End Sub

    <Fact>
    Public Sub FCGEOUTM2_uses_the_meridian_given()
        Dim r = Run(AddressOf fc.FCGEOUTM2, 3S, -23.5, -48.1, 45S)
        Assert.Equal(7397710.953, CDbl(r(0)), 2)
        ' Forcing meridian 45 on -48.1 puts the point about 316.6 km west of the meridian: 500000
        ' - 183383.
        Assert.Equal(183383.367, CDbl(r(1)), 2)
    End Sub

    <Fact>
    Public Sub FCUTMGEO2_converts_utm_to_geographic()
        ' The S and W letters give the returned latitude and longitude their negative signs.
        Dim r = Run(AddressOf fc.FCUTMGEO2, 3S, 336625.1319, 7400218.8603, 45S, "S", "W")
        Assert.Equal(-23.5, CDbl(r(0)), 7)
        Assert.Equal(-46.6, CDbl(r(1)), 7)
    End Sub

    <Fact>
    Public Sub FCUTMGEO2_convergence_and_scale_factor_of_a_whole_minute_point()
        Dim r = Run(AddressOf fc.FCUTMGEO2, 3S, 684623.673264708, 7466421.40074764, 45S, "S", "W")
        Assert.Equal(-0.7004, CDbl(r(2)), 4)
        ' The third value is the convergence and the fourth the scale factor. A point 184.6 km
        ' east of the meridian has a scale above 1.
        Assert.Equal(1.0000187, CDbl(r(3)), 7)
    End Sub

    <Fact>
    Public Sub FCGEORTM_converts_geographic_to_rtm()
        Dim r = Run(AddressOf fc.FCGEORTM, 3S, -23.5, -45.5, 45S, "S", "W")
        Assert.Equal(2400012.802, CDbl(r(0)), 2)
        ' RTM comes back as northing first, then easting.
        Assert.Equal(348929.293, CDbl(r(1)), 2)
    End Sub

    <Theory>
    <InlineData(-23.5, -45.5, 45, "S")>
    <InlineData(2.5, -60.2, 60, "N")>
    Public Sub FCRTMGEO_inverts_FCGEORTM(lat As Double, lon As Double, mc As Short, ns As String)
        Dim rtm = Run(AddressOf fc.FCGEORTM, 3S, lat, lon, mc, ns, "W")
        ' The round trip passes rtm(1) first and rtm(0) second. It must return to the starting
        ' point to 7 decimals in both hemispheres.
        Dim r = Run(AddressOf fc.FCRTMGEO, 3S, rtm(1), rtm(0), mc, ns, "W")
        Assert.Equal(lat, CDbl(r(0)), 7)
        Assert.Equal(lon, CDbl(r(1)), 7)
    End Sub

    <Fact>
    Public Sub FCDATUM_shifts_SAD69_to_SIRGAS2000()
        Dim r = Run(AddressOf fc.FCADTUM, 0S, 3S, -23.5, -46.6, 0.0)
        Assert.Equal(-23.5004893, CDbl(r(0)), 6)
        Assert.Equal(-46.600453, CDbl(r(1)), 6)
    End Sub

    <Fact>
    Public Sub FCDATUM2_shifts_SAD69_to_SIRGAS2000()
        ' FCADTUM and FCADTUM2 must give the same shifted point for the same input.
        Dim r = Run(AddressOf fc.FCADTUM2, 0S, 3S, -23.5, -46.6, 0.0)
        Assert.Equal(-23.5004893, CDbl(r(0)), 6)
        Assert.Equal(-46.600453, CDbl(r(1)), 6)
    End Sub

    <Theory>
    <InlineData(-46.5125, "LON", "46°30'45.000""W")>
    <InlineData(-23.99999999, "LAT", "24°0'00.000""S")>
    Public Sub FCDEGGMS_writes_degrees_minutes_seconds(deg As Double, kind As String, text As String)
        ' Minutes have no leading zero; seconds have two digits and three decimals. -23.99999999
        ' rounds up so far that the carry reaches 24°0'.
        Assert.Equal(text, Run(AddressOf fc.FCDEGGMS, deg, kind)(0))
    End Sub

    <Fact>
    Public Sub FCDEGGMS2_carries_60_seconds_into_the_degrees()
        ' The third argument sets 2 decimals. The empty kind leaves off the hemisphere letter, and
        ' the carry reaches 60°.
        Assert.Equal("60°0'00.00""", Run(AddressOf fc.FCDEGGMS2, 59.9999999, "", 2S)(0))
    End Sub

    <Fact>
    Public Sub IMPALTGH_is_denied_while_unpaid()
        ' Until the test server marks the service as paid, IMPALTGH returns the status text the
        ' server answers.
        Assert.Equal("REQUEST_DENIED", Run(AddressOf fc.IMPALTGH, "-46.6", "-23.5", "KEY")(0))
    End Sub

    <Fact>
    Public Sub IMPALTGH_reads_the_elevation_once_paid()
        Dim web As New WebClient()
        ' Posting to /_test/paid/elevation marks the service as paid. The DELETE in Finally undoes
        ' it, so other tests still see the denial.
        web.UploadString(Servers & "/_test/paid/elevation", "")
        Try
            ' This sets the elevation the server answers for this location. OK and the value are
            ' the first two results.
            web.UploadString(Servers & "/_test/elevation?locations=-46.6,-23.5", "812.4")
            Assert.Equal({"OK", "812.4"}, Run(AddressOf fc.IMPALTGH, "-46.6", "-23.5", "KEY").Take(2))
        Finally
            web.UploadString(Servers & "/_test/paid/elevation", "DELETE", "")
        End Try
    End Sub

    <Fact>
    Public Sub FCUMAP_opens_the_map_with_the_marker()
        Dim log = Environment.GetEnvironmentVariable("BROWSER_LOG")
        Assert.Equal(1S, Run(AddressOf fc.FCUMAP, -23.5, -46.6)(0))
        ' Latitude then longitude go into the marker, in the order they were passed.
        Assert.True(Threading.SpinWait.SpinUntil(Function() IO.File.Exists(log) AndAlso IO.File.ReadAllText(log).Contains("&marker=-23.5;-46.6;;Ponto%20Indicado;;TOPOCAD2000" & vbLf), 5000))
    End Sub

    <Fact>
    Public Sub FCDECLINA_returns_the_page_at_the_url()
        ' The elevation URL is used here only as a page that answers XML, and the body comes back
        ' as text.
        Assert.Contains("<ElevationResponse>", CStr(Run(AddressOf fc.FCDECLINA, ElevationUrl)(0)))
    End Sub

    <Fact>
    Public Sub FIMGIMP_downloads_the_url_to_the_file()
        Dim target = Path.Combine(Scratch(), "img.png")
        ' The target path is returned on success.
        Assert.Equal(target, Run(AddressOf fc.FIMGIMP, ElevationUrl, target)(0))
        Assert.Contains("<ElevationResponse>", File.ReadAllText(target))
    End Sub

    <Fact>
    Public Sub FIMGOLE_puts_the_image_on_the_clipboard()
        Dim png = Path.Combine(Scratch(), "a.png")
        Call New Bitmap(4, 3).Save(png, Imaging.ImageFormat.Png)
        Assert.Equal(png, Run(AddressOf fc.FIMGOLE, png, 0.0)(0))
        Assert.True(Clipboard.ContainsImage())
    End Sub

    <Fact>
    Public Sub FCGEOUTM3_hands_the_point_to_GDAL_and_answers_text()
        Dim drv = Scratch() & "\"
        Directory.CreateDirectory(drv & "GDAL")
        ' This is called directly with a ResultBuffer: 5005 for the folder string, 5003 for the
        ' short code, and 5001 for the real longitude and latitude.
        Dim r = fc.FCGEOUTM3(New ResultBuffer(New TypedValue(5005, drv), New TypedValue(5003, 3S), New TypedValue(5001, -46.6), New TypedValue(5001, -23.5))).AsArray()
        Assert.Equal("-46.6 -23.5", File.ReadAllText(drv & "GDAL\GEOUTM-GEO.TXT"))
        ' The answer is two strings and a short.
        Assert.Equal({5005S, 5005S, 5003S}, r.Select(Function(v) v.TypeCode))
    End Sub

    <Fact>
    Public Sub FCUTMGEO3_hands_the_point_to_GDAL()
        Dim drv = Scratch() & "\"
        Directory.CreateDirectory(drv & "GDAL")
        Dim r = Run(AddressOf fc.FCUTMGEO3, drv, 3S, "336625,13", "7400218,86")
        ' Comma decimals in the input are written with points in the GDAL file. The third result
        ' is 0.
        Assert.Equal("336625.13 7400218.86", File.ReadAllText(drv & "GDAL\UTMGEO-UTM.TXT"))
        Assert.Equal(0S, r(2))
    End Sub

End Class
