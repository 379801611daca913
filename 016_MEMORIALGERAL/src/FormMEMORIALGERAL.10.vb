' Converts UTM easting and northing, read as text from _utmX and _utmY, into geographic latitude
' and longitude, and stores the results in form fields both as degree-minute-second text and as
' numbers. In both converters IDATUM picks the ellipsoid axes and NCDG picks the number of
' decimals in the seconds. CONVERTEUTMGEO inverts the projection with a seven-term series in the
' third flattening and seven Newton steps. It takes the hemisphere from ComboBox3 and the central
' meridian from ComboBox4, and calls ATanH and CarrySeconds. CONVERTEUTMGEOX uses a shorter
' closed-form approximation that always treats the point as southern and takes the central
' meridian from CentralMeridian. Both overwrite _longitude, _latitude, Longitude and Latitude, so
' whichever runs last wins.
Partial Public Class FormMEMORIALGERAL
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Takes no parameters. It reads _utmX, _utmY, NCDC, NCDG, IDATUM, ComboBox3 and ComboBox4, and
    ''' writes _longitude, _latitude, VLOD, VLAD, VLODEC, VLADEC, Longitude and Latitude.
    ''' </summary>
    Private Sub CONVERTEUTMGEO()

        Pi = 3.14159265358979


        Dim X, Y As Double
        Dim FUSO As Integer
        Dim NS As Integer
        Dim ZERO, CENTRO As Boolean

        ' Val always reads "." as the decimal mark, so the rounding goes through en-US text. For
        ' example, "512345.6789" with NCDC = 2 becomes 512345.68.
        X = Val(Val(_utmX).ToString("F" & NCDC, System.Globalization.CultureInfo.CreateSpecificCulture("en-US")))
        Y = Val(Val(_utmY).ToString("F" & NCDC, System.Globalization.CultureInfo.CreateSpecificCulture("en-US")))
        ' ComboBox4 holds the central meridian as a positive number of degrees. CInt rounds any
        ' fraction, and text that Val cannot read gives 0.
        FUSO = CInt(Val(ComboBox4.Text))

        ZERO = True

        ' Negated so the meridian lies west of Greenwich. With "51" in ComboBox4, FUSO is -51, and
        ' an offset of -1.2 degrees later gives LONGRADD = -52.2.
        FUSO = FUSO * (-1)

        CENTRO = False

        ' Any text other than "N" or "S" leaves NS at 0, which every later test handles like the
        ' southern case.
        If ComboBox3.Text = "N" Then NS = 1
        If ComboBox3.Text = "S" Then NS = -1

        ' Constantes do datum
        Dim VD, VA, E1, N, I0, K0, K1, ECC, E0, N0, No As Double
        Dim P1, P2, P3, P4, P5, P6, P7 As Double
        Dim Xi0, Eta0, Xsi, EEs, TAU0, LAMB, Etam, Sinh As Double
        Dim Pf1, DF1, Ls1, Pf2, DF2, Ls2, Pf3, DF3, Ls3, Pf4, DF4, Ls4 As Double
        Dim Pf5, DF5, Ls5, Pf6, DF6, Ls6, Pf7, DF7, Ls7 As Double
        Dim LONDIF, LAT1GRAUS, LAT2GRAUS, LAT3GRAUS, LAT4GRAUS, LAT5GRAUS, LAT6GRAUS, LAT7GRAUS As Double
        Dim LATABS, LATDEC, LONGRADM, LONGRADD, LONDEG As Double
        Dim LATD, LATM, LONGD, LONGM As Integer
        Dim LATS, LONGS As Double
        Dim LATI, LONGI As String
        Dim VALOR As Double
        Dim GRAUSLO, MINUTOSLO, SEGUNDOSLO As String
        Dim GRAUSLA, MINUTOSLA, SEGUNDOSLA As String
        Dim SINAL As String

        ' IDATUM sets the semi-major axis VD and the semi-minor axis VA in metres. A value outside
        ' 0 to 3 leaves both at 0, and 0/0 then turns E1 and every result into NaN.
        If IDATUM = 0 Then
            VD = 6378160  'GRS80 ANTIGO
            VA = 6356774.71919531
        End If
        If IDATUM = 1 Then
            VD = 6378388  'HAYFORD-1909-INTERNACIONAL
            VA = 6356911.94612795
        End If
        If IDATUM = 2 Then
            VD = 6378137  'GRS80-2000
            VA = 6356752.31424518
        End If
        If IDATUM = 3 Then
            VD = 6378137  'WGS84
            VA = 6356752.31414036
        End If

        ' N is set equal to the first eccentricity, so all seven
        ' Newton steps use the same value.
        E1 = Math.Sqrt(1 - ((VA / VD) ^ 2))
        N = E1
        I0 = 0
        ' K0 is the UTM central scale factor, and K1 is the copy used in the divisions below.
        K0 = 0.9996
        K1 = K0

        ECC = (1 - Math.Sqrt(1 - E1 * E1)) / (1 + Math.Sqrt(1 - E1 * E1))

        ' False easting: the central meridian sits at X = 500000 m.
        E0 = 500000

        ' N0 is the third flattening, about 0.0016792 for WGS84, so its powers shrink quickly and
        ' the tenth-order terms below are tiny.
        N0 = (VD - VA) / (VD + VA)


        ' No is the rectifying radius, a/(1+n) times a series in n, without the scale factor. For
        ' WGS84 it comes to about 6367449 m.
        No = (VD / (1 + N0)) * (1 + ((1 / 4) * (N0 ^ 2)) + ((1 / 64) * (N0 ^ 4)) + ((1 / 256) * (N0 ^ 6)) + ((25 / 16384) * (N0 ^ 8)) + ((49 / 65536) * (N0 ^ 10)))
        ' P1 to P7 weight the sine and hyperbolic terms of the inverse series. For WGS84, P1 is
        ' about 0.000838 and each later coefficient is far smaller.
        P1 = (1 / 2) * N0 - (2 / 3) * N0 ^ 2 + (37 / 96) * N0 ^ 3 - (1 / 360) * N0 ^ 4 - (81 / 512) * N0 ^ 5 + (96199 / 604800) * N0 ^ 6 - (5406467 / 38707200) * N0 ^ 7 + (7944359 / 67737600) * N0 ^ 8 - (7378753979 / 97542144000) * N0 ^ 9 + 0.031220110524583594 * N0 ^ 10
        P2 = (1 / 48) * N0 ^ 2 + (1 / 15) * N0 ^ 3 - (437 / 1440) * N0 ^ 4 + (46 / 105) * N0 ^ 5 - (1118711 / 3870720) * N0 ^ 6 + (51841 / 1209600) * N0 ^ 7 + (24749483 / 348364800) * N0 ^ 8 - (115295683 / 1397088000) * N0 ^ 9 + 0.10655334542825998 * N0 ^ 10
        P3 = (17 / 480) * N0 ^ 3 - (37 / 840) * N0 ^ 4 - (209 / 4480) * N0 ^ 5 + (5569 / 90720) * N0 ^ 6 + (9261899 / 58060800) * N0 ^ 7 - (6457463 / 17740800) * N0 ^ 8 + 0.26628241074442655 * N0 ^ 9 - 0.04074740799829801 * N0 ^ 10
        P4 = (4397 / 161280) * N0 ^ 4 - (11 / 504) * N0 ^ 5 - (830251 / 7257600) * N0 ^ 6 + (466511 / 2494800) * N0 ^ 7 + (324154477 / 7664025600) * N0 ^ 8 - (937932223 / 3891888000) * N0 ^ 9 - 0.017036401873367607 * N0 ^ 10
        P5 = (4583 / 161280) * N0 ^ 5 - (108847 / 3991680) * N0 ^ 6 - (8005831 / 63866880) * N0 ^ 7 + (22894433 / 124540416) * N0 ^ 8 + (112731569449 / 557941063680) * N0 ^ 9 - 0.5153270518502853 * N0 ^ 10
        P6 = 0.03233083094085698 * N0 ^ 6 - 0.031533210231126894 * N0 ^ 7 - 0.17070029912733595 * N0 ^ 8 + 0.2501531511367821 * N0 ^ 9 + 0.3279611048084538 * N0 ^ 10
        P7 = 0.03973552796306703 * N0 ^ 7 - 0.03993272440972094 * N0 ^ 8 - 0.23917275861375797 * N0 ^ 9 + 0.34215442318796035 * N0 ^ 10

        ' Southern northings carry a 10,000,000 m false northing, so Y = 7400000 becomes 2600000 m
        ' from the equator before it is scaled to an angle.
        If NS = 1 Then
            Xi0 = Y / (K1 * No)
        Else
            Xi0 = (10000000 - Y) / (K1 * No)
        End If

        ' Example: X = 512345.68 with WGS84 gives 12345.68 / 6364902, roughly 0.00194 radians east
        ' of the central meridian.
        Eta0 = (X - E0) / (K1 * No)

        ' Xsi and EEs remove the ellipsoidal ripples from the scaled coordinates, leaving sphere
        ' coordinates that feed the conformal latitude and LAMB.
        Xsi = Xi0 - ((P1 * Math.Sin(2 * Xi0) * Math.Cosh(2 * Eta0)) + (P2 * Math.Sin(4 * Xi0) * Math.Cosh(4 * Eta0)) + (P3 * Math.Sin(6 * Xi0) * Math.Cosh(6 * Eta0)) + (P4 * Math.Sin(8 * Xi0) * Math.Cosh(8 * Eta0)) + (P5 * Math.Sin(10 * Xi0) * Math.Cosh(10 * Eta0)) + (P6 * Math.Sin(12 * Xi0) * Math.Cosh(12 * Eta0)) + (P7 * Math.Sin(14 * Xi0) * Math.Cosh(14 * Eta0)))

        EEs = Eta0 - ((P1 * Math.Cos(2 * Xi0) * Math.Sinh(2 * Eta0)) + (P2 * Math.Cos(4 * Xi0) * Math.Sinh(4 * Eta0)) + (P3 * Math.Cos(6 * Xi0) * Math.Sinh(6 * Eta0)) + (P4 * Math.Cos(8 * Xi0) * Math.Sinh(8 * Eta0)) + (P5 * Math.Cos(10 * Xi0) * Math.Sinh(10 * Eta0)) + (P6 * Math.Cos(12 * Xi0) * Math.Sinh(12 * Eta0)) + (P7 * Math.Cos(14 * Xi0) * Math.Sinh(14 * Eta0)))


        ' TAU0 is the tangent of the conformal latitude. Southern points are measured from the
        ' equator as positive distances, so TAU0 stays positive and NS supplies the sign later.
        TAU0 = Math.Sin(Xsi) / Math.Sqrt((Math.Sinh(EEs)) ^ 2 + (Math.Cos(Xsi)) ^ 2)

        ' The longitude difference from the central meridian in radians.
        LAMB = Math.Atan(Math.Sinh(EEs) / Math.Cos(Xsi))

        ' The conformal tangent serves as the first guess for the tangent of the geodetic
        ' latitude, because the two differ only slightly.
        Etam = TAU0

        ' Etam / Sqrt(1 + Etam^2) is the sine of the latitude whose tangent is Etam. ATanH
        ' therefore receives a magnitude below E1 and never reaches its ±1 poles.
        Sinh = Math.Sinh(E1 * ATanH(E1 * Etam / Math.Sqrt(1 + Etam ^ 2)))

        ' Pf is the gap between the conformal tangent implied by the current estimate and TAU0,
        ' and DF is its derivative. The next six steps repeat this, and only Ls7 reaches the
        ' result.
        Pf1 = Etam * Math.Sqrt(1 + Sinh ^ 2) - Sinh * Math.Sqrt(1 + Etam ^ 2) - TAU0

        DF1 = ((Math.Sqrt((1 + Sinh ^ 2) * (1 + Etam ^ 2)) - Sinh * Etam) * (1 - E1 ^ 2) * Math.Sqrt(1 + Etam ^ 2)) / (1 + (1 - E1 ^ 2) * Etam ^ 2)

        ' Newton step: the tangent estimate moves against the gap Pf1 by the slope DF1.
        Ls1 = Etam - Pf1 / DF1

        Sinh = Math.Sinh(N * ATanH(N * Ls1 / Math.Sqrt(1 + Ls1 ^ 2)))
        Pf2 = Ls1 * Math.Sqrt(1 + Sinh ^ 2) - Sinh * Math.Sqrt(1 + Ls1 ^ 2) - TAU0

        DF2 = ((Math.Sqrt((1 + Sinh ^ 2) * (1 + Ls1 ^ 2)) - Sinh * Ls1) * (1 - N ^ 2) * Math.Sqrt(1 + Ls1 ^ 2)) / (1 + (1 - N ^ 2) * Ls1 ^ 2)

        Ls2 = Ls1 - Pf2 / DF2

        Sinh = Math.Sinh(N * ATanH(N * Ls2 / Math.Sqrt(1 + Ls2 ^ 2)))
        Pf3 = Ls2 * Math.Sqrt(1 + Sinh ^ 2) - Sinh * Math.Sqrt(1 + Ls2 ^ 2) - TAU0

        DF3 = ((Math.Sqrt((1 + Sinh ^ 2) * (1 + Ls2 ^ 2)) - Sinh * Ls2) * (1 - N ^ 2) * Math.Sqrt(1 + Ls2 ^ 2)) / (1 + (1 - N ^ 2) * Ls2 ^ 2)

        Ls3 = Ls2 - Pf3 / DF3

        Sinh = Math.Sinh(N * ATanH(N * Ls3 / Math.Sqrt(1 + Ls3 ^ 2)))
        Pf4 = Ls3 * Math.Sqrt(1 + Sinh ^ 2) - Sinh * Math.Sqrt(1 + Ls3 ^ 2) - TAU0

        DF4 = ((Math.Sqrt((1 + Sinh ^ 2) * (1 + Ls3 ^ 2)) - Sinh * Ls3) * (1 - N ^ 2) * Math.Sqrt(1 + Ls3 ^ 2)) / (1 + (1 - N ^ 2) * Ls3 ^ 2)

        Ls4 = Ls3 - Pf4 / DF4

        Sinh = Math.Sinh(N * ATanH(N * Ls4 / Math.Sqrt(1 + Ls4 ^ 2)))
        Pf5 = Ls4 * Math.Sqrt(1 + Sinh ^ 2) - Sinh * Math.Sqrt(1 + Ls4 ^ 2) - TAU0

        DF5 = ((Math.Sqrt((1 + Sinh ^ 2) * (1 + Ls4 ^ 2)) - Sinh * Ls4) * (1 - N ^ 2) * Math.Sqrt(1 + Ls4 ^ 2)) / (1 + (1 - N ^ 2) * Ls4 ^ 2)

        Ls5 = Ls4 - Pf5 / DF5

        Sinh = Math.Sinh(N * ATanH(N * Ls5 / Math.Sqrt(1 + Ls5 ^ 2)))
        Pf6 = Ls5 * Math.Sqrt(1 + Sinh ^ 2) - Sinh * Math.Sqrt(1 + Ls5 ^ 2) - TAU0

        DF6 = ((Math.Sqrt((1 + Sinh ^ 2) * (1 + Ls5 ^ 2)) - Sinh * Ls5) * (1 - N ^ 2) * Math.Sqrt(1 + Ls5 ^ 2)) / (1 + (1 - N ^ 2) * Ls5 ^ 2)

        Ls6 = Ls5 - Pf6 / DF6

        Sinh = Math.Sinh(N * ATanH(N * Ls6 / Math.Sqrt(1 + Ls6 ^ 2)))
        Pf7 = Ls6 * Math.Sqrt(1 + Sinh ^ 2) - Sinh * Math.Sqrt(1 + Ls6 ^ 2) - TAU0

        DF7 = ((Math.Sqrt((1 + Sinh ^ 2) * (1 + Ls6 ^ 2)) - Sinh * Ls6) * (1 - N ^ 2) * Math.Sqrt(1 + Ls6 ^ 2)) / (1 + (1 - N ^ 2) * Ls6 ^ 2)

        Ls7 = Ls6 - Pf7 / DF7


        ' LAMB is in radians, so 0.0349 becomes about 2.0 degrees of longitude difference.
        LONDIF = LAMB * 180 / Pi

        LAT1GRAUS = Math.Atan(Ls1) * 180 / Pi

        LAT2GRAUS = Math.Atan(Ls2) * 180 / Pi

        LAT3GRAUS = Math.Atan(Ls3) * 180 / Pi

        LAT4GRAUS = Math.Atan(Ls4) * 180 / Pi

        LAT5GRAUS = Math.Atan(Ls5) * 180 / Pi

        LAT6GRAUS = Math.Atan(Ls6) * 180 / Pi

        LAT7GRAUS = Math.Atan(Ls7) * 180 / Pi

        ' The sign of the series result is discarded, and the hemisphere alone decides the sign of
        ' LATDEC.
        LATABS = Math.Abs(LAT7GRAUS)

        If NS = 1 Then
            LATDEC = LATABS
        Else
            LATDEC = LATABS * (-1)
        End If

        LONGRADM = LONDIF
        ' Adds the zone meridian, so west offsets make the value more negative and east offsets
        ' make it less negative.
        LONGRADD = FUSO + LONGRADM


        LONDEG = Math.Abs(LONGRADM)

        LATD = CInt(Fix(Math.Abs(LATDEC))) * Math.Sign(LATDEC)

        LATM = CInt(Fix(Math.Abs(60 * (LATDEC - LATD))))

        LATS = 3600 * (Math.Abs(LATDEC - LATD) - LATM / 60)

        LATI = CStr(LATD) & "°" & CStr(LATM) & "'" & LATS.ToString("F5") & """"

        LONGD = CInt(Fix(LONGRADD)) * Math.Sign(LAT7GRAUS)

        LONGM = CInt(Fix(Math.Abs(60 * (LONGRADD - LONGD))))

        LONGS = 3600 * (Math.Abs(LONGRADD - LONGD) - LONGM / 60)

        LONGI = CStr(LONGD) & "°" & CStr(LONGM) & "'" & LONGS.ToString("F5") & """"

        ' VLOD keeps the signed decimal degrees before any rounding for text.
        VLOD = LONGRADD

        ' Splits the signed degrees by truncation and drops the signs with Abs. For example,
        ' -52.2075 gives degrees "52", minutes "12" (from -12.45) and seconds about 27 (from -0.45
        ' × 60).
        VALOR = LONGRADD
        GRAUSLO = CStr(Math.Abs(Fix(VALOR)))
        MINUTOSLO = CStr(Math.Abs(Fix((VALOR - Fix(VALOR)) * 60)))
        SEGUNDOSLO = ""
        ' NCDG 0 to 12 sets the decimals of the seconds, and any other value leaves them empty.
        ' "00" pads to two digits, so 5.3 with NCDG = 1 gives "05.3".
        If NCDG = 0 Then SEGUNDOSLO = Format(Math.Abs(((VALOR - Fix(VALOR)) * 60 - Fix((VALOR - Fix(VALOR)) * 60)) * 60), "00")
        If NCDG = 1 Then SEGUNDOSLO = Format(Math.Abs(((VALOR - Fix(VALOR)) * 60 - Fix((VALOR - Fix(VALOR)) * 60)) * 60), "00.0")
        If NCDG = 2 Then SEGUNDOSLO = Format(Math.Abs(((VALOR - Fix(VALOR)) * 60 - Fix((VALOR - Fix(VALOR)) * 60)) * 60), "00.00")
        If NCDG = 3 Then SEGUNDOSLO = Format(Math.Abs(((VALOR - Fix(VALOR)) * 60 - Fix((VALOR - Fix(VALOR)) * 60)) * 60), "00.000")
        If NCDG = 4 Then SEGUNDOSLO = Format(Math.Abs(((VALOR - Fix(VALOR)) * 60 - Fix((VALOR - Fix(VALOR)) * 60)) * 60), "00.0000")
        If NCDG = 5 Then SEGUNDOSLO = Format(Math.Abs(((VALOR - Fix(VALOR)) * 60 - Fix((VALOR - Fix(VALOR)) * 60)) * 60), "00.00000")
        If NCDG = 6 Then SEGUNDOSLO = Format(Math.Abs(((VALOR - Fix(VALOR)) * 60 - Fix((VALOR - Fix(VALOR)) * 60)) * 60), "00.000000")
        If NCDG = 7 Then SEGUNDOSLO = Format(Math.Abs(((VALOR - Fix(VALOR)) * 60 - Fix((VALOR - Fix(VALOR)) * 60)) * 60), "00.0000000")
        If NCDG = 8 Then SEGUNDOSLO = Format(Math.Abs(((VALOR - Fix(VALOR)) * 60 - Fix((VALOR - Fix(VALOR)) * 60)) * 60), "00.00000000")
        If NCDG = 9 Then SEGUNDOSLO = Format(Math.Abs(((VALOR - Fix(VALOR)) * 60 - Fix((VALOR - Fix(VALOR)) * 60)) * 60), "00.000000000")
        If NCDG = 10 Then SEGUNDOSLO = Format(Math.Abs(((VALOR - Fix(VALOR)) * 60 - Fix((VALOR - Fix(VALOR)) * 60)) * 60), "00.0000000000")
        If NCDG = 11 Then SEGUNDOSLO = Format(Math.Abs(((VALOR - Fix(VALOR)) * 60 - Fix((VALOR - Fix(VALOR)) * 60)) * 60), "00.00000000000")
        If NCDG = 12 Then SEGUNDOSLO = Format(Math.Abs(((VALOR - Fix(VALOR)) * 60 - Fix((VALOR - Fix(VALOR)) * 60)) * 60), "00.000000000000")
        ' Forces a comma as the decimal mark whatever culture Format used, so the Val calls in
        ' CarrySeconds read only the whole seconds.
        SEGUNDOSLO = Replace(SEGUNDOSLO, ".", ",")
        ' Rounding can produce "60" seconds, and this call carries them into the minutes and, if
        ' needed, the degrees.
        CarrySeconds(GRAUSLO, MINUTOSLO, SEGUNDOSLO)

        ' GRAUSLO holds absolute degrees, so the west side shows only through the " W" suffix here
        ' and the "-" prefix in VLODEC.
        _longitude = GRAUSLO & "°" & MINUTOSLO & "'" & SEGUNDOSLO & """ W"
        VLODEC = "-" & GRAUSLO & "°" & MINUTOSLO & "'" & SEGUNDOSLO & """ "
        ' Longitude receives signed decimal degrees.
        Longitude = LONGRADD

        VLAD = LATDEC

        ' Applies the same split and formatting as for the longitude, this time to the signed
        ' latitude.
        VALOR = LATDEC
        GRAUSLA = CStr(Math.Abs(Fix(VALOR)))
        MINUTOSLA = CStr(Math.Abs(Fix((VALOR - Fix(VALOR)) * 60)))
        SEGUNDOSLA = ""
        If NCDG = 0 Then SEGUNDOSLA = Format(Math.Abs(((VALOR - Fix(VALOR)) * 60 - Fix((VALOR - Fix(VALOR)) * 60)) * 60), "00")
        If NCDG = 1 Then SEGUNDOSLA = Format(Math.Abs(((VALOR - Fix(VALOR)) * 60 - Fix((VALOR - Fix(VALOR)) * 60)) * 60), "00.0")
        If NCDG = 2 Then SEGUNDOSLA = Format(Math.Abs(((VALOR - Fix(VALOR)) * 60 - Fix((VALOR - Fix(VALOR)) * 60)) * 60), "00.00")
        If NCDG = 3 Then SEGUNDOSLA = Format(Math.Abs(((VALOR - Fix(VALOR)) * 60 - Fix((VALOR - Fix(VALOR)) * 60)) * 60), "00.000")
        If NCDG = 4 Then SEGUNDOSLA = Format(Math.Abs(((VALOR - Fix(VALOR)) * 60 - Fix((VALOR - Fix(VALOR)) * 60)) * 60), "00.0000")
        If NCDG = 5 Then SEGUNDOSLA = Format(Math.Abs(((VALOR - Fix(VALOR)) * 60 - Fix((VALOR - Fix(VALOR)) * 60)) * 60), "00.00000")
        If NCDG = 6 Then SEGUNDOSLA = Format(Math.Abs(((VALOR - Fix(VALOR)) * 60 - Fix((VALOR - Fix(VALOR)) * 60)) * 60), "00.000000")
        If NCDG = 7 Then SEGUNDOSLA = Format(Math.Abs(((VALOR - Fix(VALOR)) * 60 - Fix((VALOR - Fix(VALOR)) * 60)) * 60), "00.0000000")
        If NCDG = 8 Then SEGUNDOSLA = Format(Math.Abs(((VALOR - Fix(VALOR)) * 60 - Fix((VALOR - Fix(VALOR)) * 60)) * 60), "00.00000000")
        If NCDG = 9 Then SEGUNDOSLA = Format(Math.Abs(((VALOR - Fix(VALOR)) * 60 - Fix((VALOR - Fix(VALOR)) * 60)) * 60), "00.000000000")
        If NCDG = 10 Then SEGUNDOSLA = Format(Math.Abs(((VALOR - Fix(VALOR)) * 60 - Fix((VALOR - Fix(VALOR)) * 60)) * 60), "00.0000000000")
        If NCDG = 11 Then SEGUNDOSLA = Format(Math.Abs(((VALOR - Fix(VALOR)) * 60 - Fix((VALOR - Fix(VALOR)) * 60)) * 60), "00.00000000000")
        If NCDG = 12 Then SEGUNDOSLA = Format(Math.Abs(((VALOR - Fix(VALOR)) * 60 - Fix((VALOR - Fix(VALOR)) * 60)) * 60), "00.000000000000")
        SEGUNDOSLA = Replace(SEGUNDOSLA, ".", ",")
        CarrySeconds(GRAUSLA, MINUTOSLA, SEGUNDOSLA)

        ' The hemisphere letter is the ComboBox3 text itself, not one derived from the numbers.
        _latitude = GRAUSLA & "°" & MINUTOSLA & "'" & SEGUNDOSLA & """ " & ComboBox3.Text

        SINAL = ""
        ' VALOR still holds LATDEC here, so southern and unrecognised hemispheres get a minus
        ' sign.
        If VALOR < 0 Then SINAL = "-"

        VLADEC = SINAL & GRAUSLA & "°" & MINUTOSLA & "'" & SEGUNDOSLA & """ "

        Latitude = LATDEC


    End Sub
    ''' <summary>
    ''' Returns half of log((1 + value) / (1 - value)), the inverse hyperbolic tangent of a value
    ''' between -1 and 1.
    ''' </summary>
    Public Function ATanH(ByVal value As Double) As Double
        ' At value = 1 the division gives positive infinity, and at -1 the log of zero gives
        ' negative infinity. Beyond that range the ratio is negative and Math.Log returns NaN.
        Return Math.Log((1 + value) / (1 - value)) / 2
    End Function
    ''' <summary>
    ''' Seconds that rounded up to 60 become 0 and carry one minute; 60 minutes carry one degree.
    ''' </summary>
    Private Sub CarrySeconds(ByRef degrees As String, ByRef minutes As String, ByRef seconds As String)
        ' Val stops at the comma, so only the whole-second part is compared with 60.
        If Val(seconds) >= 60 Then
            ' Replaces only the first "6", turning "60,00" into "00,00" while keeping the decimal
            ' digits.
            seconds = Replace(seconds, "6", "0", 1, 1)
            minutes = CStr(Val(minutes) + 1)
            ' Compares text, which works because CStr writes "60" exactly. The reset minutes are
            ' "0", without padding.
            If minutes = "60" Then
                minutes = "0"
                degrees = CStr(Val(degrees) + 1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Public converter using a short closed-form inverse. It reads the central meridian from
    ''' CentralMeridian instead of ComboBox4 and ignores ComboBox3 and NCDC.
    ''' </summary>
    Public Sub CONVERTEUTMGEOX()

        Dim SemiEixo, SemiEixoMenor As Double
        Dim Ecc2, ESemiEixoMaior, ESemiEixoMenor, C As Double
        Dim X, Y, N1, XMC1, YMC As Double
        Dim ES As String
        Dim FI, NI, A, A1, A2, J2, J4, J6, ALFA, BETA, GAMA, BFI, B, ZETA, XI, ETA, SENHXI, DLAMBDA, TAU As Double
        Dim LONGT, LATRAD, LATT As Double
        Dim LONGG, LONGM, LONGS, LATG, LATM, LATS As Double
        Dim FORMATO, TLONGG, TLONGM, TLONGS, TLATG, TLATM, TLATS, LADO, HEMIS As String

        Pi = 3.14159265358979

        ' Offers the same IDATUM choices as above. Values outside 0 to 3 leave both axes at 0, and
        ' the eccentricity divisions then give NaN.
        If IDATUM = 0 Then
            SemiEixo = 6378160
            SemiEixoMenor = 6356774.71919531
        End If
        If IDATUM = 1 Then
            SemiEixo = 6378388
            SemiEixoMenor = 6356911.94612795
        End If
        If IDATUM = 2 Then
            SemiEixo = 6378137
            SemiEixoMenor = 6356752.31424518
        End If
        If IDATUM = 3 Then
            SemiEixo = 6378137
            SemiEixoMenor = 6356752.31
        End If


        ' These are the first and second eccentricities, and only the second is used, squared, as
        ' Ecc2.
        ESemiEixoMaior = Math.Sqrt((SemiEixo ^ 2) - (SemiEixoMenor ^ 2)) / SemiEixo
        ESemiEixoMenor = Math.Sqrt((SemiEixo ^ 2) - (SemiEixoMenor ^ 2)) / SemiEixoMenor

        Ecc2 = ESemiEixoMenor ^ 2
        ' C = a^2 / b is the radius of curvature at the pole, and NI and BFI scale it by 0.9996.
        C = SemiEixo * SemiEixo / SemiEixoMenor

        ' The names swap here: Y holds the easting and X the northing for the rest of the method.
        Y = Val(_utmX)
        X = Val(_utmY)

        ES = "S"

        ' Subtracting the 10,000,000 m false northing assumes the southern hemisphere, so N1 is
        ' negative; for example, 7400000 gives -2600000.
        N1 = X - 10000000

        ' CentralMeridian is read as degrees west and negated, so "51" gives -51.
        XMC1 = Val(CentralMeridian) * (-1)
        YMC = (XMC1 + 183) / 6

        ' FI is a first latitude in radians, obtained from N1 over a fixed divisor that does not
        ' change with IDATUM.
        FI = N1 / 6363651.2449104
        ' NI is the scaled prime-vertical radius at FI, equal to C / Sqrt(1 + Ecc2 cos^2 FI) times
        ' 0.9996.
        NI = C / (1 + Ecc2 * Math.Cos(FI) ^ 2) ^ 0.5 * 0.9996
        ' A is the offset of the easting from 500000 m, expressed in units of NI.
        A = (Y - 500000) / NI
        ' A1, A2 and J2 to J6 build the meridian-arc terms. Together with ALFA, BETA and GAMA from
        ' Ecc2, they give BFI, the scaled arc length to FI.
        A1 = Math.Sin(2 * FI)
        A2 = A1 * Math.Cos(FI) ^ 2
        J2 = FI + A1 / 2
        J4 = (3 * J2 + A2) / 4
        J6 = (5 * J4 + A2 * Math.Cos(FI) ^ 2) / 3
        ALFA = 0.75 * Ecc2
        BETA = (5 / 3) * ALFA ^ 2
        GAMA = (35 / 27) * ALFA ^ 3
        BFI = 0.9996 * C * (FI - ALFA * J2 + BETA * J4 - GAMA * J6)
        ' B is the northing left over after the arc to FI, again in units of NI.
        B = (N1 - BFI) / NI
        ZETA = Ecc2 * A ^ 2 / 2 * Math.Cos(FI) ^ 2
        XI = A * (1 - ZETA / 3)
        ETA = B * (1 - ZETA) + FI
        ' SENHXI is sinh(XI) written with Math.Exp, and DLAMBDA is then the longitude difference
        ' in radians.
        SENHXI = (Math.Exp(XI) - Math.Exp(-XI)) / 2
        DLAMBDA = Math.Atan(SENHXI / Math.Cos(ETA))
        ' TAU is a latitude on the sphere, which the next step maps back to the ellipsoid around
        ' FI.
        TAU = Math.Atan(Math.Cos(DLAMBDA) * Math.Tan(ETA))

        ' Example: DLAMBDA = 0.0349 rad is about 2 degrees, and with XMC1 = -51 this gives LONGT =
        ' -49.
        LONGT = DLAMBDA / Pi * 180 + XMC1

        ' The correction is quadratic in TAU - FI, with coefficients taken from Ecc2 at FI.
        LATRAD = FI + (1 + Ecc2 * Math.Cos(FI) ^ 2 - 1.5 * Ecc2 * Math.Sin(FI) * Math.Cos(FI) * (TAU - FI)) * (TAU - FI)
        LATT = LATRAD / Pi * 180

        ' Fix truncates toward zero, so for negative angles the degrees, minutes and seconds all
        ' stay negative until Abs removes the sign.
        LONGG = Fix(LONGT)
        LONGM = Fix((LONGT - LONGG) * 60)
        LONGS = ((LONGT - LONGG) * 60 - LONGM) * 60

        LATG = Fix(LATT)
        LATM = Fix((LATT - LATG) * 60)
        LATS = ((LATT - LATG) * 60 - LATM) * 60

        ' Only NCDG 1 to 6 change this format. Any other value rounds to whole seconds.
        FORMATO = "00"
        If NCDG = 1 Then FORMATO = "00.0"
        If NCDG = 2 Then FORMATO = "00.00"
        If NCDG = 3 Then FORMATO = "00.000"
        If NCDG = 4 Then FORMATO = "00.0000"
        If NCDG = 5 Then FORMATO = "00.00000"
        If NCDG = 6 Then FORMATO = "00.000000"

        TLONGG = CStr(Math.Abs(LONGG))
        TLONGM = CStr(Math.Abs(LONGM))
        TLONGS = Format(Math.Abs(LONGS), FORMATO)

        ' A value of exactly 0 counts as west.
        If LONGT > 0 Then
            LADO = "E"
        Else
            LADO = "W"
        End If

        _longitude = TLONGG & "°" & TLONGM & "'" & TLONGS & """ " & LADO

        TLATG = CStr(Math.Abs(LATG))
        TLATM = CStr(Math.Abs(LATM))
        TLATS = Format(Math.Abs(LATS), FORMATO)

        ' Always south, matching the false northing subtracted above.
        HEMIS = "S"

        _latitude = TLATG & "°" & TLATM & "'" & TLATS & """ " & HEMIS

        ' Packs degrees, minutes and seconds into one number instead of decimal degrees. For
        ' example, -49°30'15" gives -49 - 0.30 - 0.0015 = -49.3015.
        Longitude = LONGG + LONGM / 100 + LONGS / 10000
        Latitude = LATG + LATM / 100 + LATS / 10000
    End Sub
End Class
