' Converts a UTM easting and northing into geographic latitude and longitude, and formats both as
' degree, minute and second text for the form. CONVERTE_UTMGEO reads the coordinate fields and the
' zone and hemisphere combo boxes, and picks ellipsoid axes from IDATUM. It inverts the transverse
' Mercator projection with a series in the third flattening, then recovers geodetic latitude by a
' fixed Newton iteration that uses ATanH. Results are written to form-level fields as decimal
' degrees (VLOD, VLOCM, VLAD, VLACM) and as strings (VLO, VLODEC, VLA, VLADEC) whose seconds have
' NCDG decimals and a decimal comma. CarrySeconds normalises rounded seconds and minutes before
' each string is joined.
Option Explicit On
Imports BRAPI
Imports System.Data.OleDb
Imports System.Data.OleDb.OleDbTransaction
Imports Bricscad.ApplicationServices
Imports Teigha.DatabaseServices
Imports Teigha.Runtime
Imports Teigha.Geometry
Imports Bricscad.EditorInput
Imports Teigha.GraphicsInterface
Imports Bricscad.Windows
Imports System.Windows.Forms
Imports System.Math


Imports Teigha.Colors
Imports Teigha.GraphicsSystem

Imports BricscadDb
Imports BricscadApp

Imports System.Globalization

Partial Public Class FormMEMORIALINCRA
    Inherits System.Windows.Forms.Form

    Private Sub CONVERTE_UTMGEO()

        ' PI is a shared field rather than a local, and every radian-to-degree conversion below
        ' depends on it.
        PI = 3.14159265358979

        Dim Xu, Yu As Double
        ' Rounding to NCDC decimals uses en-US so the text has a point separator, which Val reads
        ' in full; a comma would make Val stop at the integer part.
        Xu = Val(Val(VUTMX).ToString("F" & NCDC, CultureInfo.CreateSpecificCulture("en-US")))
        Yu = Val(Val(VUTMY).ToString("F" & NCDC, CultureInfo.CreateSpecificCulture("en-US")))

        Dim Skm As Integer

        ' Val yields 0 for empty or non-numeric text; the value is then negated, so a zone
        ' meridian typed as 45 becomes -45 and longitudes come out negative (west).
        Skm = Val(ComboBox4.Text)
        Dim SSulnorte As Integer
        Dim UTM_northernHemisphere As Boolean = True
        Skm = Skm * -1
        Dim S_SemSinal As Boolean = False
        ' Only "N" gives 1; "S", empty or any other text leaves 0 or -1, and both of those take
        ' the southern branches below.
        If ComboBox3.Text = "N" Then SSulnorte = 1
        If ComboBox3.Text = "S" Then SSulnorte = -1

        Dim Elips_Sz, Elips_b As Double

        ' If IDATUM is outside 0 to 3 both axes stay 0, the eccentricity becomes 0/0, and every
        ' later value is NaN.
        If IDATUM = 0 Then

            Elips_Sz = 6378160
            Elips_b = 6356774.71919531

        End If
        If IDATUM = 1 Then
            Elips_Sz = 6378388
            Elips_b = 6356911.94612795
        End If
        If IDATUM = 2 Then
            Elips_Sz = 6378137
            Elips_b = 6356752.31424518
        End If
        If IDATUM = 3 Then
            Elips_Sz = 6378137
            Elips_b = 6356752.31414036
        End If
        Dim Elips_e As Double
        ' First eccentricity from the semi-axes, e = √(1 − (b/a)²); it drives only the latitude
        ' iteration.
        Elips_e = Sqrt(1 - Pow(Elips_b / Elips_Sz, 2))
        Dim UTM_f0, UTM_lat0, UTM_k0, UTM_x0, UTM_A, UTM_n_ln As Double
        UTM_lat0 = 0
        UTM_f0 = 0.9996
        UTM_k0 = UTM_f0
        Dim UTM_e2 As Double
        UTM_e2 = (1 - Sqrt(1 - Elips_e * Elips_e)) / (1 + Sqrt(1 - Elips_e * Elips_e))
        UTM_x0 = 500000
        ' Third flattening n = (a − b)/(a + b); all the series below are powers of it.
        UTM_n_ln = (Elips_Sz - Elips_b) / (Elips_Sz + Elips_b)
        ' Rectifying radius: a/(1+n) times an even series in n. Multiplied by k0 it turns metres
        ' into the dimensionless ξ and η used below.
        UTM_A = Elips_Sz / (1 + UTM_n_ln) * ((1) + (1 / 4 * Pow(UTM_n_ln, 2)) + (1 / 64 * Pow(UTM_n_ln, 4)) + (1 / 256 * Pow(UTM_n_ln, 6)) + (25 / 16384 * Pow(UTM_n_ln, 8)) + (49 / 65536 * Pow(UTM_n_ln, 10)))
        Dim UTM_L2, UTM_L4, UTM_L6, UTM_L8, UTM_L10, UTM_L12, UTM_L14 As Double
        ' Inverse-series coefficients L2..L14, each a polynomial in n up to n¹⁰; the term for
        ' angle multiple 2j starts at nʲ, so higher terms shrink fast.
        UTM_L2 = ((1 / 2) * UTM_n_ln) - ((2 / 3) * Pow(UTM_n_ln, 2)) + ((37 / 96) * Pow(UTM_n_ln, 3)) - ((1 / 360) * Pow(UTM_n_ln, 4)) - ((81 / 512) * Pow(UTM_n_ln, 5)) + ((96199 / 604800) * Pow(UTM_n_ln, 6)) - ((5406467 / 38707200) * Pow(UTM_n_ln, 7)) + ((7944359 / 67737600) * Pow(UTM_n_ln, 8)) - ((7378753979 / 97542144000) * Pow(UTM_n_ln, 9)) + ((25123531261 / 804722688000) * Pow(UTM_n_ln, 10))
        UTM_L4 = ((1 / 48) * Pow(UTM_n_ln, 2)) + ((1 / 15) * Pow(UTM_n_ln, 3)) - ((437 / 1440) * Pow(UTM_n_ln, 4)) + ((46 / 105) * Pow(UTM_n_ln, 5)) - ((1118711 / 3870720) * Pow(UTM_n_ln, 6)) + ((51841 / 1209600) * Pow(UTM_n_ln, 7)) + ((24749483 / 348364800) * Pow(UTM_n_ln, 8)) - ((115295683 / 1397088000) * Pow(UTM_n_ln, 9)) + (0.10655334542825998 * Pow(UTM_n_ln, 10))
        UTM_L6 = ((17 / 480) * Pow(UTM_n_ln, 3)) - ((37 / 840) * Pow(UTM_n_ln, 4)) - ((209 / 4480) * Pow(UTM_n_ln, 5)) + ((5569 / 90720) * Pow(UTM_n_ln, 6)) + ((9261899 / 58060800) * Pow(UTM_n_ln, 7)) - ((6457463 / 17740800) * Pow(UTM_n_ln, 8)) + ((2473691167 / 9289728000) * Pow(UTM_n_ln, 9)) - (0.04074740799829801 * Pow(UTM_n_ln, 10))
        UTM_L8 = ((4397 / 161280) * Pow(UTM_n_ln, 4)) - ((11 / 504) * Pow(UTM_n_ln, 5)) - ((830251 / 7257600) * Pow(UTM_n_ln, 6)) + ((466511 / 2494800) * Pow(UTM_n_ln, 7)) + ((324154477 / 7664025600) * Pow(UTM_n_ln, 8)) - (0.24099671496199274 * Pow(UTM_n_ln, 9)) - (0.017036401873367607 * Pow(UTM_n_ln, 10))
        UTM_L10 = ((4583 / 161280) * Pow(UTM_n_ln, 5)) - ((108847 / 3991680) * Pow(UTM_n_ln, 6)) - ((8005831 / 63866880) * Pow(UTM_n_ln, 7)) + ((22894433 / 124540416) * Pow(UTM_n_ln, 8)) + (0.20204924280973116 * Pow(UTM_n_ln, 9)) - (0.5153270518502853 * Pow(UTM_n_ln, 10))
        UTM_L12 = ((20648693 / 638668800) * Pow(UTM_n_ln, 6)) - ((16363163 / 518918400) * Pow(UTM_n_ln, 7)) - ((2204645983 / 12915302400) * Pow(UTM_n_ln, 8)) + ((4543317553 / 18162144000) * Pow(UTM_n_ln, 9)) + (0.3279611048084538 * Pow(UTM_n_ln, 10))
        UTM_L14 = ((219941297 / 5535129600) * Pow(UTM_n_ln, 7)) - ((497323811 / 12454041600) * Pow(UTM_n_ln, 8)) - (0.23917275861375797 * Pow(UTM_n_ln, 9)) + (0.34215442318796035 * Pow(UTM_n_ln, 10))
        Dim Gama As Double

        ' The northing is measured from the equator in the north and from a false northing of
        ' 10,000,000 m in the south. Example: Y = 7,500,000 S gives Gama = 2,500,000/(A·0.9996), a
        ' positive angle whose sign is restored later.
        If SSulnorte = 1 Then Gama = Yu / (UTM_A * UTM_k0) Else Gama = (10000000 - Yu) / (UTM_A * UTM_k0)

        Dim y_PHI_n, x_lambda_zero_0 As Double
        ' Easting relative to the 500,000 m false easting, scaled to the same dimensionless form;
        ' it is negative west of the zone meridian.
        x_lambda_zero_0 = (Xu - UTM_x0) / (UTM_A * UTM_k0)
        ' ξ' = ξ − Σ L2j·sin(2jξ)·cosh(2jη), summed for j = 1..7; it pairs with the η' sum on the
        ' next line.
        y_PHI_n = Gama - (UTM_L2 * Sin(2 * Gama) * ModXSGL.Cosh(2 * x_lambda_zero_0) + UTM_L4 * Sin(4 * Gama) * ModXSGL.Cosh(4 * x_lambda_zero_0) + UTM_L6 * Sin(6 * Gama) * ModXSGL.Cosh(6 * x_lambda_zero_0) + UTM_L8 * Sin(8 * Gama) * ModXSGL.Cosh(8 * x_lambda_zero_0) + UTM_L10 * Sin(10 * Gama) * ModXSGL.Cosh(10 * x_lambda_zero_0) + UTM_L12 * Sin(12 * Gama) * ModXSGL.Cosh(12 * x_lambda_zero_0) + UTM_L14 * Sin(14 * Gama) * ModXSGL.Cosh(14 * x_lambda_zero_0))
        Dim x_PHI_n As Double
        x_PHI_n = x_lambda_zero_0 - (UTM_L2 * Cos(2 * Gama) * ModXSGL.Sinh(2 * x_lambda_zero_0) + UTM_L4 * Cos(4 * Gama) * ModXSGL.Sinh(4 * x_lambda_zero_0) + UTM_L6 * Cos(6 * Gama) * ModXSGL.Sinh(6 * x_lambda_zero_0) + UTM_L8 * Cos(8 * Gama) * ModXSGL.Sinh(8 * x_lambda_zero_0) + UTM_L10 * Cos(10 * Gama) * ModXSGL.Sinh(10 * x_lambda_zero_0) + UTM_L12 * Cos(12 * Gama) * ModXSGL.Sinh(12 * x_lambda_zero_0) + UTM_L14 * Cos(14 * Gama) * ModXSGL.Sinh(14 * x_lambda_zero_0))
        Dim TanLatConf As Double
        ' The tangent of the conformal latitude, the target value of the Newton solve below.
        TanLatConf = Sin(y_PHI_n) / Sqrt(Pow(ModXSGL.Sinh(x_PHI_n), 2) + Pow(Cos(y_PHI_n), 2))
        Dim LongRad As Double
        ' Longitude offset from the zone meridian; Atan keeps it within ±90°, which covers any
        ' point in a zone.
        LongRad = Atan(ModXSGL.Sinh(x_PHI_n) / Cos(y_PHI_n))
        Dim LatitudeDeg, LongitudeDeg As Double
        LongitudeDeg = LongRad * 180 / PI
        Dim TanLat0, LatIter0, SENHo, SENlnW0, TanW0, TanLat1, LatIter1, SENlnW1, TanW1, TanLat2, LatIter2, SENlnW2, TanW2 As Double
        Dim TanLat3, LatIter3, SENlnW3, TanW3, TanLat4, LatIter4, SENlnW4, TanW4 As Double
        Dim TanLat5, LatIter5, SENlnW5, TanW5, TanLat6, LatIter6, SENlnW6, TanW6, TanLat7 As Double


        ' Newton iteration that solves τ'(τ) = TanLatConf for τ, the tangent of the geodetic latitude,
        ' starting from τ = τ'. Each step computes σ, the residual TanW and the derivative
        ' LatIter, then updates τ. There are always seven steps with no convergence test, and only
        ' TanLat7 reaches the output.
        TanLat0 = TanLatConf
        ' With τ = tan φ this is e·sin φ, always below e in magnitude, so ATanH stays finite.
        SENHo = Elips_e * TanLat0 / Sqrt(1 + (Pow(TanLat0, 2)))
        ' σ = sinh(e·atanh(e·sin φ)), the term that separates the conformal latitude from the
        ' geodetic one.
        SENlnW0 = ModXSGL.Sinh(Elips_e * ATanH(SENHo))
        ' Residual τ'(τ) − target, where τ' = τ·√(1+σ²) − σ·√(1+τ²); Newton drives it to zero.
        TanW0 = TanLat0 * Sqrt(1 + Pow(SENlnW0, 2)) - SENlnW0 * Sqrt(1 + Pow(TanLat0, 2)) - TanLatConf
        ' Derivative dτ'/dτ, the divisor of the Newton step on the next line.
        LatIter0 = (Sqrt((1 + Pow(SENlnW0, 2)) * (1 + Pow(TanLat0, 2))) - (SENlnW0 * TanLat0)) * (1 - Pow(Elips_e, 2)) * Sqrt(1 + Pow(TanLat0, 2)) / (1 + ((1 - Pow(Elips_e, 2)) * (Pow(TanLat0, 2))))
        ' Newton update τ₁ = τ₀ − residual/derivative; each later block repeats these four lines
        ' with the next index.
        TanLat1 = TanLat0 - (TanW0 / LatIter0)
        SENHo = Elips_e * TanLat1 / Math.Sqrt(1 + (Math.Pow(TanLat1, 2)))
        SENlnW1 = ModXSGL.Sinh(Elips_e * ATanH(SENHo))
        TanW1 = TanLat1 * Sqrt(1 + Pow(SENlnW1, 2)) - SENlnW1 * Sqrt(1 + Pow(TanLat1, 2)) - TanLatConf
        LatIter1 = (Sqrt((1 + Pow(SENlnW1, 2)) * (1 + Pow(TanLat1, 2))) - (SENlnW1 * TanLat1)) * (1 - Pow(Elips_e, 2)) * Sqrt(1 + Pow(TanLat1, 2)) / (1 + ((1 - Pow(Elips_e, 2)) * (Pow(TanLat1, 2))))


        TanLat2 = TanLat1 - (TanW1 / LatIter1) 'loopei daki
        SENHo = Elips_e * TanLat2 / Math.Sqrt(1 + (Math.Pow(TanLat2, 2)))
        SENlnW2 = ModXSGL.Sinh(Elips_e * ATanH(SENHo))
        TanW2 = TanLat2 * Sqrt(1 + Pow(SENlnW2, 2)) - SENlnW2 * Sqrt(1 + Pow(TanLat2, 2)) - TanLatConf
        LatIter2 = (Sqrt((1 + Pow(SENlnW2, 2)) * (1 + Pow(TanLat2, 2))) - (SENlnW2 * TanLat2)) * (1 - Pow(Elips_e, 2)) * Sqrt(1 + Pow(TanLat2, 2)) / (1 + ((1 - Pow(Elips_e, 2)) * (Pow(TanLat2, 2))))
        TanLat3 = TanLat2 - (TanW2 / LatIter2) 'loopei daki
        SENHo = Elips_e * TanLat3 / Math.Sqrt(1 + (Math.Pow(TanLat3, 2)))
        SENlnW3 = ModXSGL.Sinh(Elips_e * ATanH(SENHo))
        TanW3 = TanLat3 * Sqrt(1 + Pow(SENlnW3, 2)) - SENlnW3 * Sqrt(1 + Pow(TanLat3, 2)) - TanLatConf
        LatIter3 = (Sqrt((1 + Pow(SENlnW3, 2)) * (1 + Pow(TanLat3, 2))) - (SENlnW3 * TanLat3)) * (1 - Pow(Elips_e, 2)) * Sqrt(1 + Pow(TanLat3, 2)) / (1 + ((1 - Pow(Elips_e, 2)) * (Pow(TanLat3, 2))))
        TanLat4 = TanLat3 - (TanW3 / LatIter3) 'loopei daki
        SENHo = Elips_e * TanLat4 / Math.Sqrt(1 + (Math.Pow(TanLat4, 2)))
        SENlnW4 = ModXSGL.Sinh(Elips_e * ATanH(SENHo))
        TanW4 = TanLat4 * Sqrt(1 + Pow(SENlnW4, 2)) - SENlnW4 * Sqrt(1 + Pow(TanLat4, 2)) - TanLatConf
        LatIter4 = (Sqrt((1 + Pow(SENlnW4, 2)) * (1 + Pow(TanLat4, 2))) - (SENlnW4 * TanLat4)) * (1 - Pow(Elips_e, 2)) * Sqrt(1 + Pow(TanLat4, 2)) / (1 + ((1 - Pow(Elips_e, 2)) * (Pow(TanLat4, 2))))
        TanLat5 = TanLat4 - (TanW4 / LatIter4) 'loopei daki
        SENHo = Elips_e * TanLat5 / Math.Sqrt(1 + (Math.Pow(TanLat5, 2)))
        SENlnW5 = ModXSGL.Sinh(Elips_e * ATanH(SENHo))
        TanW5 = TanLat5 * Sqrt(1 + Pow(SENlnW5, 2)) - SENlnW5 * Sqrt(1 + Pow(TanLat5, 2)) - TanLatConf
        LatIter5 = (Sqrt((1 + Pow(SENlnW5, 2)) * (1 + Pow(TanLat5, 2))) - (SENlnW5 * TanLat5)) * (1 - Pow(Elips_e, 2)) * Sqrt(1 + Pow(TanLat5, 2)) / (1 + ((1 - Pow(Elips_e, 2)) * (Pow(TanLat5, 2))))
        TanLat6 = TanLat5 - (TanW5 / LatIter5) 'loopei daki
        SENHo = Elips_e * TanLat6 / Math.Sqrt(1 + (Math.Pow(TanLat6, 2)))
        SENlnW6 = ModXSGL.Sinh(Elips_e * ATanH(SENHo))
        TanW6 = TanLat6 * Sqrt(1 + Pow(SENlnW6, 2)) - SENlnW6 * Sqrt(1 + Pow(TanLat6, 2)) - TanLatConf
        LatIter6 = (Sqrt((1 + Pow(SENlnW6, 2)) * (1 + Pow(TanLat6, 2))) - (SENlnW6 * TanLat6)) * (1 - Pow(Elips_e, 2)) * Sqrt(1 + Pow(TanLat6, 2)) / (1 + ((1 - Pow(Elips_e, 2)) * (Pow(TanLat6, 2))))
        TanLat7 = TanLat6 - (TanW6 / LatIter6) 'loopei daki

        Dim LatDeg1, LatDeg2, LatDeg3, LatDeg4, LatDeg5, LatDeg6 As Double
        LatDeg1 = Atan(TanLat1) * 180 / PI
        LatDeg2 = Atan(TanLat2) * 180 / PI
        LatDeg3 = Atan(TanLat3) * 180 / PI
        LatDeg4 = Atan(TanLat4) * 180 / PI
        LatDeg5 = Atan(TanLat5) * 180 / PI
        LatDeg6 = Atan(TanLat6) * 180 / PI
        LatitudeDeg = Atan(TanLat7) * 180 / PI

        Dim LatitudeAbs, LatitudeDec As Double
        LatitudeAbs = Math.Abs(LatitudeDeg)
        ' The iteration gives a positive latitude for either hemisphere, because the southern Gama
        ' is positive, so the sign comes only from the hemisphere choice.
        If SSulnorte = 1 Then LatitudeDec = LatitudeAbs Else LatitudeDec = LatitudeAbs * -1

        Dim LongitudeDec, LongitudeCM, LongitudeAbs As Double
        LongitudeDec = LongitudeDeg
        ' Adds the offset to the negated zone meridian. Example: zone 45 with an offset of
        ' +0.8766° gives -44.1234°.
        LongitudeCM = Skm + LongitudeDec
        LongitudeAbs = Math.Abs(LongitudeDec)

        Dim LatitudeDMS As String
        Dim LongitudeDMS As String
        Dim GraDMS As Integer
        Dim MinDMS As Integer
        Dim SegDMS As Double

        Dim Longitude_Graus_Dec As Integer
        Dim Longitude_Minutos_Dec As Integer
        Dim Longitude_Segundos_Dec As Double
        GraDMS = Fix(Math.Abs(LatitudeDec)) * Math.Sign(LatitudeDec)
        MinDMS = Fix(Math.Abs(60 * (LatitudeDec - GraDMS)))
        SegDMS = 3600 * (Math.Abs(LatitudeDec - GraDMS) - MinDMS / 60)
        LatitudeDMS = GraDMS & "°" & MinDMS & "'" & SegDMS.ToString("F5") & Chr(34)
        Longitude_Graus_Dec = Fix(LongitudeCM) * Math.Sign(LatitudeDeg)
        Longitude_Minutos_Dec = Fix(Math.Abs(60 * (LongitudeCM - Longitude_Graus_Dec)))
        Longitude_Segundos_Dec = 3600 * (Math.Abs(LongitudeCM - Longitude_Graus_Dec) - Longitude_Minutos_Dec / 60)
        LongitudeDMS = Longitude_Graus_Dec & "°" & Longitude_Minutos_Dec & "'" & Longitude_Segundos_Dec.ToString("F5") & Chr(34)
        ' The decimal longitude kept for other form code, before any string rounding.
        VLOD = LongitudeCM
        Dim VCOORD As Double
        VCOORD = LongitudeCM
        Dim VLO0 As String
        ' Whole degrees without sign; the sign or " W" is added when strings are assembled.
        ' Example: -44.1234 gives "44".
        VLO0 = Math.Abs(Fix(VCOORD))
        ' Minutes are the absolute fraction times 60, truncated. Example: 0.1234·60 = 7.404 gives
        ' "07".
        Dim VLO1 = Format(Math.Abs(Fix(((VCOORD - Fix(VCOORD)) * 60))), "00")
        Dim VLO2 As String = ""
        ' Seconds are the leftover minutes times 60 with NCDG decimals (0 to 12). Example:
        ' 0.404·60 = 24.24 at NCDG = 2 gives "24.24". Any other NCDG leaves the string empty.
        If NCDG = 0 Then VLO2 = Format(Math.Abs((((VCOORD - Fix(VCOORD)) * 60) - Fix(((VCOORD - Fix(VCOORD)) * 60))) * 60), "00")
        If NCDG = 1 Then VLO2 = Format(Math.Abs((((VCOORD - Fix(VCOORD)) * 60) - Fix(((VCOORD - Fix(VCOORD)) * 60))) * 60), "00.0")
        If NCDG = 2 Then VLO2 = Format(Math.Abs((((VCOORD - Fix(VCOORD)) * 60) - Fix(((VCOORD - Fix(VCOORD)) * 60))) * 60), "00.00")
        If NCDG = 3 Then VLO2 = Format(Math.Abs((((VCOORD - Fix(VCOORD)) * 60) - Fix(((VCOORD - Fix(VCOORD)) * 60))) * 60), "00.000")
        If NCDG = 4 Then VLO2 = Format(Math.Abs((((VCOORD - Fix(VCOORD)) * 60) - Fix(((VCOORD - Fix(VCOORD)) * 60))) * 60), "00.0000")
        If NCDG = 5 Then VLO2 = Format(Math.Abs((((VCOORD - Fix(VCOORD)) * 60) - Fix(((VCOORD - Fix(VCOORD)) * 60))) * 60), "00.00000")
        If NCDG = 6 Then VLO2 = Format(Math.Abs((((VCOORD - Fix(VCOORD)) * 60) - Fix(((VCOORD - Fix(VCOORD)) * 60))) * 60), "00.000000")
        If NCDG = 7 Then VLO2 = Format(Math.Abs((((VCOORD - Fix(VCOORD)) * 60) - Fix(((VCOORD - Fix(VCOORD)) * 60))) * 60), "00.0000000")
        If NCDG = 8 Then VLO2 = Format(Math.Abs((((VCOORD - Fix(VCOORD)) * 60) - Fix(((VCOORD - Fix(VCOORD)) * 60))) * 60), "00.00000000")
        If NCDG = 9 Then VLO2 = Format(Math.Abs((((VCOORD - Fix(VCOORD)) * 60) - Fix(((VCOORD - Fix(VCOORD)) * 60))) * 60), "00.000000000")
        If NCDG = 10 Then VLO2 = Format(Math.Abs((((VCOORD - Fix(VCOORD)) * 60) - Fix(((VCOORD - Fix(VCOORD)) * 60))) * 60), "00.0000000000")
        If NCDG = 11 Then VLO2 = Format(Math.Abs((((VCOORD - Fix(VCOORD)) * 60) - Fix(((VCOORD - Fix(VCOORD)) * 60))) * 60), "00.00000000000")
        If NCDG = 12 Then VLO2 = Format(Math.Abs((((VCOORD - Fix(VCOORD)) * 60) - Fix(((VCOORD - Fix(VCOORD)) * 60))) * 60), "00.000000000000")
        ' Switches the seconds text to a decimal comma. After this, Val in CarrySeconds reads only
        ' the integer part.
        VLO2 = Replace(VLO2, ".", ",")
        ' Must run before concatenation, so that seconds rounded up to 60 become a carried minute
        ' and, if needed, a carried degree.
        CarrySeconds(VLO0, VLO1, VLO2)
        ' Longitude text always ends in " W". Example: 44°07'24,24" W.
        VLO = VLO0 & "°" & VLO1 & "'" & VLO2 & Chr(34) & " W"
        ' The same parts with a leading minus and a trailing space, for the signed form of the
        ' value.
        VLODEC = "-" & VLO0 & "°" & VLO1 & "'" & VLO2 & Chr(34) & " "
        VLOCM = LongitudeCM
        ' Decimal latitude is stored signed, before VCOORD is reused to build its DMS string.
        VLAD = LatitudeDec
        VCOORD = LatitudeDec
        Dim VLA0 As String
        ' Latitude parts use the same truncation and NCDG formatting as the longitude parts above.
        VLA0 = Math.Abs(Fix(VCOORD))
        Dim VLA1 = Format(Math.Abs(Fix(((VCOORD - Fix(VCOORD)) * 60))), "00")
        Dim VLA2 As String = ""

        If NCDG = 0 Then VLA2 = Format(Math.Abs((((VCOORD - Fix(VCOORD)) * 60) - Fix(((VCOORD - Fix(VCOORD)) * 60))) * 60), "00")
        If NCDG = 1 Then VLA2 = Format(Math.Abs((((VCOORD - Fix(VCOORD)) * 60) - Fix(((VCOORD - Fix(VCOORD)) * 60))) * 60), "00.0")
        If NCDG = 2 Then VLA2 = Format(Math.Abs((((VCOORD - Fix(VCOORD)) * 60) - Fix(((VCOORD - Fix(VCOORD)) * 60))) * 60), "00.00")
        If NCDG = 3 Then VLA2 = Format(Math.Abs((((VCOORD - Fix(VCOORD)) * 60) - Fix(((VCOORD - Fix(VCOORD)) * 60))) * 60), "00.000")
        If NCDG = 4 Then VLA2 = Format(Math.Abs((((VCOORD - Fix(VCOORD)) * 60) - Fix(((VCOORD - Fix(VCOORD)) * 60))) * 60), "00.0000")
        If NCDG = 5 Then VLA2 = Format(Math.Abs((((VCOORD - Fix(VCOORD)) * 60) - Fix(((VCOORD - Fix(VCOORD)) * 60))) * 60), "00.00000")
        If NCDG = 6 Then VLA2 = Format(Math.Abs((((VCOORD - Fix(VCOORD)) * 60) - Fix(((VCOORD - Fix(VCOORD)) * 60))) * 60), "00.000000")
        If NCDG = 7 Then VLA2 = Format(Math.Abs((((VCOORD - Fix(VCOORD)) * 60) - Fix(((VCOORD - Fix(VCOORD)) * 60))) * 60), "00.0000000")
        If NCDG = 8 Then VLA2 = Format(Math.Abs((((VCOORD - Fix(VCOORD)) * 60) - Fix(((VCOORD - Fix(VCOORD)) * 60))) * 60), "00.00000000")
        If NCDG = 9 Then VLA2 = Format(Math.Abs((((VCOORD - Fix(VCOORD)) * 60) - Fix(((VCOORD - Fix(VCOORD)) * 60))) * 60), "00.000000000")
        If NCDG = 10 Then VLA2 = Format(Math.Abs((((VCOORD - Fix(VCOORD)) * 60) - Fix(((VCOORD - Fix(VCOORD)) * 60))) * 60), "00.0000000000")
        If NCDG = 11 Then VLA2 = Format(Math.Abs((((VCOORD - Fix(VCOORD)) * 60) - Fix(((VCOORD - Fix(VCOORD)) * 60))) * 60), "00.00000000000")
        If NCDG = 12 Then VLA2 = Format(Math.Abs((((VCOORD - Fix(VCOORD)) * 60) - Fix(((VCOORD - Fix(VCOORD)) * 60))) * 60), "00.000000000000")

        VLA2 = Replace(VLA2, ".", ",")
        ' Carry is applied to the latitude parts before they are joined, as for longitude.
        CarrySeconds(VLA0, VLA1, VLA2)
        ' The hemisphere letter from the combo box supplies the direction, since VLA0 is unsigned.
        VLA = VLA0 & "°" & VLA1 & "'" & VLA2 & Chr(34) & " " & ComboBox3.Text

        Dim SigX As String
        SigX = ""
        ' VLA0 holds an absolute value, so a southern latitude needs an explicit minus in its
        ' signed string.
        If VCOORD < 0 Then SigX = "-"
        VLADEC = SigX & VLA0 & "°" & VLA1 & "'" & VLA2 & Chr(34) & " "
        ' The signed decimal latitude goes to a second field alongside VLAD.
        VLACM = LatitudeDec

    End Sub

    ''' <summary>
    ''' Inverse hyperbolic tangent, ½·ln((1+v)/(1−v)). Callers pass
    ''' e·sin(latitude), whose magnitude stays below e and so inside (−1, 1).
    ''' </summary>
    Function ATanH(ByVal value As Double) As Double
        ' For an input of exactly ±1 the quotient is zero or infinite, so the result is infinite.
        Return (Log((1 + value) / (1 - value))) / 2
    End Function

    ''' <summary>
    ''' Seconds that rounded up to 60 become 0 and carry one minute; 60 minutes carry one degree.
    ''' </summary>
    Private Sub CarrySeconds(ByRef degrees As String, ByRef minutes As String, ByRef seconds As String)
        ' Val stops at the decimal comma, so only the integer part is compared. "60,00" (59.996
        ' rounded) carries, while "59,99" does not.
        If Val(seconds) >= 60 Then
            ' Only the first "6" is replaced, which turns "60,00" into "00,00" and keeps the
            ' decimals.
            seconds = Replace(seconds, "6", "0", 1, 1)
            ' Minutes are re-padded to two digits, so "07" becomes "08" and "59" becomes "60".
            minutes = Format(Val(minutes) + 1, "00")
            ' A carried 60 minutes resets to "00" and adds one to the unsigned degree text.
            ' Example: 44°59'60,00 becomes 45°00'00,00.
            If minutes = "60" Then
                minutes = "00"
                degrees = Val(degrees) + 1
            End If
        End If
    End Sub

End Class
