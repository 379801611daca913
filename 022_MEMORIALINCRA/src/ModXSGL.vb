''' <summary>
''' Local geodetic system (SGL) of the INCRA rules. CALCULA_LOCAL_SGL1/SGL2 fill the XCells inputs,
''' ConvertLatLonAltToSgl1/2 turn the vertices (GRS80) into geocentric and then local topocentric
''' coordinates about the mean point, with azimuths, distances, perimeter and area.
''' </summary>
Module ModXSGL

    Public XCells13 As Double                 ' central meridian, degrees (west negative)
    Public XCells15 As Integer
    Public XNCDA As Integer                   ' decimals of the azimuth seconds
    Public XCELLNPT As Integer                ' number of distinct vertices
    ''' <summary>
    ''' There is one index per vertex, from 0 to XCELLNPT-1. Which meaning applies depends on
    ''' whether ConvertLatLonAltToSgl1 or ConvertLatLonAltToSgl2 reads them.
    ''' </summary>
    Public XCellsI2(9999), XCellsI4(9999), XCellsI6(9999) As String   ' E or lon, N or lat, h
    ''' <summary>
    ''' These are filled by SGL for each vertex: I16 east, I17 north and I18 up in the local system,
    ''' and I20 the distance to the next vertex. I19 holds that side's azimuth text.
    ''' </summary>
    Public XCellsI16(9999), XCellsI17(9999), XCellsI18(9999), XCellsI20(9999) As Double
    Public XCellsI19(9999) As String
    Public XCells111, XCells19, XCells191 As Double  ' perimeter m, area ha, area m2

    ''' <summary>
    ''' GRS80 semi-major axis in metres and its flattening, used by both the UTM inverse and the
    ''' geocentric step.
    ''' </summary>
    Private Const SGA As Double = 6378137, SGF As Double = 1 / 298.257222101

    Public Function Cosh(ByVal X As Double) As Double
        Return Math.Cosh(X)
    End Function

    Public Function Sinh(ByVal X As Double) As Double
        Return Math.Sinh(X)
    End Function

    ''' <summary>Vertices as UTM E, N (southern hemisphere) and h on the meridian XCells13.</summary>
    Public Sub ConvertLatLonAltToSgl1()
        ' These are the transverse Mercator inverse series: n is the third flattening and A the
        ' rectifying radius. BE undoes the projection series, and DE turns conformal latitude into
        ' geodetic latitude.
        Dim n As Double = SGF / (2 - SGF)
        Dim A As Double = SGA / (1 + n) * (1 + n ^ 2 / 4 + n ^ 4 / 64)
        Dim BE() As Double = {n / 2 - 2 * n ^ 2 / 3 + 37 * n ^ 3 / 96, n ^ 2 / 48 + n ^ 3 / 15, 17 * n ^ 3 / 480}
        Dim DE() As Double = {2 * n - 2 * n ^ 2 / 3 - 2 * n ^ 3, 7 * n ^ 2 / 3 - 8 * n ^ 3 / 5, 56 * n ^ 3 / 15}
        ' The arrays are sized from XCELLNPT, so it must be set, and be at least 1, before this
        ' call.
        Dim FI(XCELLNPT - 1), LA(XCELLNPT - 1) As Double
        For k = 0 To XCELLNPT - 1
            ' The false northing of 10,000,000 and false easting of 500,000 are removed and the
            ' scale 0.9996 divided out, so the input is taken as southern-hemisphere UTM. For
            ' example, E 500000 gives ETA 0, a point on the central meridian.
            Dim XI As Double = (Val(XCellsI4(k)) - 10000000) / (0.9996 * A)
            Dim ETA As Double = (Val(XCellsI2(k)) - 500000) / (0.9996 * A)
            Dim XI1 As Double = XI, ETA1 As Double = ETA
            For j = 1 To 3
                XI1 -= BE(j - 1) * Math.Sin(2 * j * XI) * Cosh(2 * j * ETA)
                ETA1 -= BE(j - 1) * Math.Cos(2 * j * XI) * Sinh(2 * j * ETA)
            Next
            ' CHI is the conformal latitude. The DE series below adds the correction to geodetic
            ' latitude.
            Dim CHI As Double = Math.Asin(Math.Sin(XI1) / Cosh(ETA1))
            FI(k) = CHI
            For j = 1 To 3
                FI(k) += DE(j - 1) * Math.Sin(2 * j * CHI)
            Next
            ' With ETA1 = 0 the Atan2 term is 0, so the point sits on XCells13 converted to
            ' radians.
            LA(k) = XCells13 * Math.PI / 180 + Math.Atan2(Sinh(ETA1), Math.Cos(XI1))
        Next
        SGL(FI, LA)
    End Sub

    ''' <summary>Vertices as longitude and latitude texts (-45°30'00,000") and h.</summary>
    Public Sub ConvertLatLonAltToSgl2()
        Dim FI(XCELLNPT - 1), LA(XCELLNPT - 1) As Double
        For k = 0 To XCELLNPT - 1
            FI(k) = GMSRAD(XCellsI4(k))
            LA(k) = GMSRAD(XCellsI2(k))
        Next
        SGL(FI, LA)
    End Sub

    Private Function GMSRAD(ByVal T As String) As Double
        ' For example, -45°30'00,000" splits into -45, 30 and 00,000. The comma is changed to a
        ' point because Val reads only a point as the decimal separator, giving 45 + 0.5 + 0 =
        ' 45.5.
        Dim P() As String = T.Trim.Split("°"c, "'"c, """"c)
        Dim G As Double = Math.Abs(Val(P(0))) + Val(P(1)) / 60 + Val(P(2).Replace(",", ".")) / 3600
        ' The sign comes from the degrees text, not its value, so -0°30' still comes out negative.
        If P(0).StartsWith("-") Then G = -G
        Return G * Math.PI / 180
    End Function

    Private Sub SGL(ByVal FI() As Double, ByVal LA() As Double)
        Dim NP As Integer = XCELLNPT
        ' E2 is the first eccentricity squared, derived from the flattening.
        Dim E2 As Double = SGF * (2 - SGF)
        Dim X(NP - 1), Y(NP - 1), Z(NP - 1) As Double
        Dim F0, L0, H0 As Double
        For k = 0 To NP - 1
            Dim H As Double = Val(XCellsI6(k))
            Dim N As Double = SGA / Math.Sqrt(1 - E2 * Math.Sin(FI(k)) ^ 2)
            X(k) = (N + H) * Math.Cos(FI(k)) * Math.Cos(LA(k))
            Y(k) = (N + H) * Math.Cos(FI(k)) * Math.Sin(LA(k))
            Z(k) = (N * (1 - E2) + H) * Math.Sin(FI(k))
            ' Each term is divided by NP as it is added, so after the loop F0, L0 and H0 are the
            ' plain means.
            F0 += FI(k) / NP
            L0 += LA(k) / NP
            H0 += H / NP
        Next
        ' Origin: the mean point of the vertices.
        Dim N0 As Double = SGA / Math.Sqrt(1 - E2 * Math.Sin(F0) ^ 2)
        Dim X0 As Double = (N0 + H0) * Math.Cos(F0) * Math.Cos(L0)
        Dim Y0 As Double = (N0 + H0) * Math.Cos(F0) * Math.Sin(L0)
        Dim Z0 As Double = (N0 * (1 - E2) + H0) * Math.Sin(F0)
        For k = 0 To NP - 1
            Dim DX As Double = X(k) - X0, DY As Double = Y(k) - Y0, DZ As Double = Z(k) - Z0
            ' The geocentric offset is rotated into east, north and up about F0 and L0. The origin
            ' itself maps to 0, 0, 0.
            XCellsI16(k) = -Math.Sin(L0) * DX + Math.Cos(L0) * DY
            XCellsI17(k) = -Math.Sin(F0) * Math.Cos(L0) * DX - Math.Sin(F0) * Math.Sin(L0) * DY + Math.Cos(F0) * DZ
            XCellsI18(k) = Math.Cos(F0) * Math.Cos(L0) * DX + Math.Cos(F0) * Math.Sin(L0) * DY + Math.Sin(F0) * DZ
        Next
        XCells111 = 0
        Dim S As Double = 0
        For k = 0 To NP - 1
            ' k1 wraps to 0 after the last vertex, so the last side runs back to the first vertex
            ' and closes the polygon.
            Dim k1 As Integer = (k + 1) Mod NP
            Dim DE As Double = XCellsI16(k1) - XCellsI16(k), DN As Double = XCellsI17(k1) - XCellsI17(k)
            XCellsI20(k) = Math.Sqrt(DE ^ 2 + DN ^ 2)
            ' Atan2(DE, DN) measures from north toward east, so a side pointing due east gives
            ' 90°. Negative values are wrapped in AZTEXTO.
            XCellsI19(k) = AZTEXTO(Math.Atan2(DE, DN) * 180 / Math.PI)
            XCells111 += XCellsI20(k)
            ' This is the shoelace sum. Its absolute half is the area in either direction of
            ' traversal: the square 0,0 10,0 10,10 0,10 gives S = 200, so 100 m2.
            S += XCellsI16(k) * XCellsI17(k1) - XCellsI16(k1) * XCellsI17(k)
        Next
        XCells191 = Math.Abs(S) / 2
        ' There are 10,000 m2 in a hectare.
        XCells19 = XCells191 / 10000
    End Sub

    ' Azimuth text D°MM'SS,s" with XNCDA decimals (-1: degrees and minutes only).
    Private Function AZTEXTO(ByVal AZ As Double) As String
        ' A negative XNCDA means minutes only, so the decimal count is clamped to 0 for the
        ' format.
        Dim ND As Integer = Math.Max(XNCDA, 0)
        ' The angle is rounded in seconds of arc before it is split, so a round-up carries into
        ' the minutes and degrees. For example, 10.99999° with 0 decimals gives 39600 s, which is
        ' 11°00'00". With XNCDA < 0 the angle is rounded to whole minutes.
        Dim S As Double = If(XNCDA < 0, Math.Round(AZ * 60) * 60, Math.Round(AZ * 3600, ND))
        ' 1,296,000 seconds is 360°, so -90° (-324000 s) becomes 972000 s, which is 270°00'.
        If S < 0 Then S += 1296000
        If S >= 1296000 Then S -= 1296000
        Dim G As Integer = Fix(S / 3600), M As Integer = Fix((S - G * 3600) / 60)
        Dim T As String = G & "°" & Format(M, "00") & "'"
        If XNCDA < 0 Then Return T
        ' The point in the formatted seconds is replaced by a comma. For example, 45.5 s with 1
        ' decimal is written 45,5.
        Return T & Format(S - G * 3600 - M * 60, "00" & If(ND > 0, "." & New String("0"c, ND), "")).Replace(".", ",") & """"
    End Function

End Module
