' Converts between geographic coordinates (degrees, minutes, seconds plus hemisphere letters) and
' UTM easting and northing on one of four ellipsoids, and in the UTM-to-geographic direction it
' also reports meridian convergence and scale factor. ComboBox1 picks the direction. CMDCALCULA
' then runs CALCULA_GEOUTM, or CALCULA_UTMGEO followed by CALCULA_CONVERGENCIA_FATORDEESCALA,
' which reads the VVLATDEC/VVLONDEC fields the first routine leaves and appends to the RTCONV text
' it started. Both projections use trigonometric series in the third flattening n, scaled by
' 0.9996 times a rectifying radius. FLAGCALCULA stops the UTM boxes' clearing handlers while
' results are written back. XTIPO and the last UTM pair go to the registry before each closing
' button closes the form and are read back on load.
Option Strict Off
Option Explicit On

Imports System.Math
Imports Bricscad.ApplicationServices
Imports Bricscad.EditorInput
Imports Teigha.Runtime
Imports Bricscad.Runtime
Imports Teigha.Geometry
Imports Teigha.DatabaseServices
Imports Bricscad.Windows

Partial Public Class FormCONVGEOUTM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to a 15-digit value of π on load. DEGGMS and GMSDEG overwrite it with Atan(1)*4, so
    ''' readers get the same value to within rounding.
    ''' </summary>
    Dim PI As Double
    Dim XFATORESCALA As String
    ''' <summary>
    ''' Index 0 means geographic to UTM and index 1 the reverse, which is the order the ICONV tests
    ''' in the handlers expect.
    ''' </summary>
    Dim XLCONV(1) As String
    ''' <summary>
    ''' Order must match the IDATUM cases in both projection routines: 0 SAD-69, 1 Córrego Alegre, 2
    ''' WGS-84, 3 SIRGAS2000.
    ''' </summary>
    Dim XLDATUM(3) As String
    Dim XLNS(1) As String
    Dim XLEW(1) As String
    ''' <summary>
    ''' Central meridians in whole degrees. ComboBox7 text is parsed as an integer and made negative
    ''' when ComboBox3 reads W.
    ''' </summary>
    Dim XLMC(7) As String
    ''' <summary>
    ''' IDATUM, IHE, ILX and ILY mirror the SelectedIndex of ComboBox2, 4, 5 and 6 through the
    ''' TextChanged handlers. IMC is only set here on load.
    ''' </summary>
    Dim IDATUM, IMC, IHE, ILX, ILY As Short
    ''' <summary>
    ''' True only while a calculation writes into text boxes. It keeps the TXTUTMX/TXTUTMY
    ''' TextChanged handlers from blanking the geographic fields during that write.
    ''' </summary>
    Dim FLAGCALCULA As Boolean
    ''' <summary>
    ''' Signed decimal degrees left by CALCULA_UTMGEO and passed into
    ''' CALCULA_CONVERGENCIA_FATORDEESCALA. West and south are negative.
    ''' </summary>
    Dim VVLATDEC, VVLONDEC As Double
    ''' <summary>
    ''' VVNS/VVEW hold the letters read from ComboBox4/ComboBox3 at calculation time. VVCM and VVFE
    ''' keep the formatted convergence and scale factor text.
    ''' </summary>
    Dim VVNS, VVEW, VVCM, VVFE As String
    Dim VVLATGMS1, VVLATGMS2, VVLONGMS1, VVLONGMS2 As String

    ''' <summary>
    ''' Every SelectedIndex assignment here raises that box's handlers. ComboBox1 at index 0 fills
    ''' sample geographic inputs (38°18'57.660" W, 5°2'29.430" S). The defaults end up as
    ''' SIRGAS2000, south, and central meridian 45 W.
    ''' </summary>
    Private Sub FormCONVGEOUTM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FLAGCALCULA = False
        '
        XLCONV(0) = "Geografica -> UTM"
        XLCONV(1) = "UTM -> Geografica"
        ICONV = 0
        '
        ComboBox1.Items.AddRange(XLCONV)
        ComboBox1.SelectedIndex = ICONV
        '
        XLDATUM(0) = "SAD-69"
        XLDATUM(1) = "Córrego Alegre"
        XLDATUM(2) = "WGS-84"
        XLDATUM(3) = "SIRGAS2000"
        ' Setting SelectedIndex raises TextChanged, whose handler writes the same index back into
        ' IDATUM, so the variable and the box agree from here on.
        IDATUM = 3
        ComboBox2.Items.AddRange(XLDATUM)
        ComboBox2.SelectedIndex = IDATUM
        '
        XLNS(0) = "N"
        XLNS(1) = "S"
        IHE = 1
        ComboBox4.Items.AddRange(XLNS)
        ComboBox4.SelectedIndex = IHE
        '
        XLEW(0) = "E"
        XLEW(1) = "W"
        IMC = 1
        ComboBox3.Items.AddRange(XLEW)
        ComboBox3.SelectedIndex = IMC
        '
        XLMC(0) = "33"
        XLMC(1) = "39"
        XLMC(2) = "45"
        XLMC(3) = "51"
        XLMC(4) = "57"
        XLMC(5) = "63"
        XLMC(6) = "69"
        XLMC(7) = "75"
        ComboBox7.Items.AddRange(XLMC)
        ' Assigned by Text rather than by index. "45" is XLMC(2).
        ComboBox7.Text = "45"
        PI = 3.14159265358979
        '
        IHE = 1
        ComboBox4.Text = XLNS(IHE)
        '
        ILX = 1
        ILY = 1
        ComboBox5.Items.AddRange(XLEW)
        ComboBox6.Items.AddRange(XLNS)
        ComboBox5.SelectedIndex = ILX
        ComboBox6.SelectedIndex = ILY
        '
        Call LE_VAR_REGX()
        '
        If XTIPO = 1 Or XTIPO = 2 Then
            ' XTIPO 1 and 2 are what BTSELEPT and BTINDIPT save before closing. On reopening, the
            ' form switches to UTM-to-geographic and replaces the sample UTM values with the pair
            ' read from the registry.
            ICONV = 1
            ' Setting index 1 fires the handler, which fills sample coordinates. The two
            ' assignments below run after that handler returns.
            ComboBox1.SelectedIndex = ICONV
            TXTUTMX.Text = XUTMX
            TXTUTMY.Text = XUTMY
        End If
    End Sub
    ''' <summary>
    ''' Clears the result text, records the direction and loads sample inputs for it. Writing the
    ''' UTM samples raises the TXTUTMX/TXTUTMY TextChanged handlers, which blank the geographic
    ''' boxes and ComboBox5/6 text because FLAGCALCULA is false here.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        RTCONV.Text = ""
        ICONV = ComboBox1.SelectedIndex
        '
        If ICONV = 0 Then
            TXTLOG.Text = "38"
            TXTLOM.Text = "18"
            TXTLOS.Text = "57.660"
            TXTLAG.Text = "5"
            TXTLAM.Text = "2"
            TXTLAS.Text = "29.430"
            TXTLOG.Focus()
        End If
        If ICONV = 1 Then
            TXTUTMX.Text = "762300.000"
            TXTUTMY.Text = "7468000.000"
            TXTUTMX.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Only a forward conversion enables BTMARCAPT. In the inverse branch the two calls must stay
    ''' in this order: CALCULA_UTMGEO resets RTCONV and sets VVLATDEC/VVLONDEC, and the convergence
    ''' routine reads those fields and appends its lines.
    ''' </summary>
    Private Sub CMDCALCULA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CMDCALCULA.Click
        If ICONV = 0 Then
            Call CALCULA_GEOUTM()
            BTMARCAPT.Enabled = True
        End If
        If ICONV = 1 Then
            VVNS = ComboBox4.Text
            VVEW = ComboBox3.Text
            ' Val reads the leading number with '.' as the decimal point and gives 0 for text that
            ' is not numeric. Fix(Val(...)) turns the ComboBox7 text into the unsigned central
            ' meridian in degrees.
            Call CALCULA_UTMGEO(IDATUM, Val(TXTUTMY.Text), Val(TXTUTMX.Text), CInt(Fix(Val(ComboBox7.Text))), VVNS, VVEW)
            Call CALCULA_CONVERGENCIA_FATORDEESCALA(VVLATDEC, VVLONDEC, VVNS, VVEW)
            ' Copied into XUTMX/XUTMY so GR_VAR_REGX can save the last inverse input when a
            ' closing button is pressed.
            XUTMX = TXTUTMX.Text
            XUTMY = TXTUTMY.Text
        End If
    End Sub
    ''' <summary>
    ''' Inverse transverse Mercator. It removes the false easting and northing and divides by k0
    ''' times AK to get ξ and η, then subtracts the inverse harmonic series to reach ξ' and η'. From
    ''' those it derives τ' (tangent of the conformal latitude) and the longitude offset, and solves
    ''' for the tangent of latitude by Newton steps. It finally applies the hemisphere sign, adds
    ''' the central meridian, and writes the boxes and RTCONV.
    ''' </summary>
    Private Sub CALCULA_UTMGEO(ByVal XIDATUM As Integer, ByVal XUTMN As Double, ByVal XUTME As Double, ByVal XMC As Integer, ByVal XNS As String, ByVal XEW As String)
        Dim X, Y As Double
        Dim MC, I As Integer
        Dim DTls, DTes, DTfs As Double
        Dim A, C, D, AP, E, F, AC, AK As Double
        Dim Ae1, Ae2, Ae3, Ae4, Ae5, Ae6, Ae7 As Double
        Dim XI, ETA, XI1, ETA1, TAU0, LAMB As Double
        Dim T0, T1, T2, T3, T4, T5, T6, T7 As Double
        Dim SG0, SG1, SG2, SG3, SG4, SG5, SG6 As Double
        Dim F0, F1, F2, F3, F4, F5, F6 As Double
        Dim DF0, DF1, DF2, DF3, DF4, DF5, DF6 As Double
        Dim LONDIF, LAT1, LAT2, LAT3, LAT4, LAT5, LAT6, LAT7 As Double
        Dim LATABS, LATDEC, LONREL, LONDEC, LONABS As Double
        Dim LATG, LATM, LONGG, LONM As Integer
        Dim LATS, LONS As Double
        Dim LATGMS, LONGMS As String
        Dim VDEC As Double
        '
        Y = XUTME ' UTME = Xe
        ' X is the northing and Y the easting, the surveying convention, which is the reverse of
        ' the screen x/y naming.
        X = XUTMN ' UTMN = Xn
        '
        MC = XMC
        If XEW = "W" Then
            MC = MC * -1 'W
        End If
        If XEW = "E" Then
            MC = MC 'E
        End If
        '
        If XNS = "N" Then '---> NORTE = +
            I = 1
        End If
        If XNS = "S" Then '---> SUL   = -
            I = -1
        End If
        '
        'Define o Dátum
        If XIDATUM = 0 Then
            ' Semi-major and semi-minor axes per datum index. Indices 2 and 3 share the semi-major
            ' axis and differ only in the semi-minor.
            DTls = 6378160                 'semi-eixo maior
            DTes = 6356774.71919531        'semi-eixo menor
        End If
        If XIDATUM = 1 Then
            DTls = 6378388                 'semi-eixo maior
            DTes = 6356911.94612795        'semi-eixo menor
        End If
        If XIDATUM = 2 Then
            DTls = 6378137                 'semi-eixo maior
            DTes = 6356752.31424518        'semi-eixo menor
        End If
        If XIDATUM = 3 Then
            DTls = 6378137                 'semi-eixo maior
            DTes = 6356752.31414036        'semi-eixo menor
        End If
        '
        DTfs = Sqrt(1 - (DTes / DTls) ^ 2)  'primeira excentricidade
        '
        'Projeção de Mercator Transversa (UTM)
        A = DTfs    'primeira excentricidade = Fe
        C = 0    'latitude da origem
        D = 0.9996    'fator de escala no meridiano central
        AP = D
        E = (1 - Sqrt(1 - DTfs * DTfs)) / (1 + Sqrt(1 - DTfs * DTfs))
        ' The false easting is subtracted from the easting before ETA is scaled, so a point on the
        ' central meridian gives ETA = 0.
        F = 500000    'false easting em m
        'expansão de Meridian arc
        AC = (DTls - DTes) / (DTls + DTes)
        ' Rectifying radius: semi-major axis over (1+n) times an even series in n = AC. Dividing
        ' metres by 0.9996·AK gives the angle ξ. For the two 6378137 m ellipsoids AK is about
        ' 6,367,449 m, so the divisor is about 6,364,902 m.
        AK = DTls / (1 + AC) * (1 + 0.25 * AC ^ 2 + 0.015625 * AC ^ 4 + 0.00390625 * AC ^ 6 + 0.00152587890625 * AC ^ 8 + 0.0007476806640625 * AC ^ 10)
        '
        Ae1 = 0.5 * AC - 0.6666666666666666 * AC ^ 2 + 0.3854166666666667 * AC ^ 3 - 0.002777777777777778 * AC ^ 4 - 0.158203125 * AC ^ 5 + 0.15905919312169312 * AC ^ 6 - 0.13967600343088624 * AC ^ 7 + 0.11728137696050643 * AC ^ 8 - 0.07564682993845204 * AC ^ 9 + 0.031220110524583594 * AC ^ 10
        ' Ae1 to Ae7 are the coefficients of the seven harmonics in 2ξ through 14ξ. They match BT1
        ' to BT7 in CALCULA_GEOUTM, which inverts the AL series used there.
        Ae2 = 0.020833333333333332 * AC ^ 2 + 0.06666666666666667 * AC ^ 3 - 0.3034722222222222 * AC ^ 4 + 0.4380952380952381 * AC ^ 5 - 0.2890188388723545 * AC ^ 6 + 0.04285796957671958 * AC ^ 7 + 0.07104472954787625 * AC ^ 8 - 0.0825257127682723 * AC ^ 9 + 0.10655334542825998 * AC ^ 10
        Ae3 = 0.035416666666666666 * AC ^ 3 - 0.04404761904761905 * AC ^ 4 - 0.046651785714285715 * AC ^ 5 + 0.06138668430335097 * AC ^ 6 + 0.15952069210207231 * AC ^ 7 - 0.3639893916847042 * AC ^ 8 + 0.26628241074442655 * AC ^ 9 - 0.04074740799829801 * AC ^ 10
        Ae4 = 0.02726314484126984 * AC ^ 4 - 0.021825396825396824 * AC ^ 5 - 0.11439745921516754 * AC ^ 6 + 0.1869933461600128 * AC ^ 7 + 0.042295589017865495 * AC ^ 8 - 0.24099671496199274 * AC ^ 9 - 0.017036401873367607 * AC ^ 10
        Ae5 = 0.02841641865079365 * AC ^ 5 - 0.027268468414301746 * AC ^ 6 - 0.1253518412047058 * AC ^ 7 + 0.1838313515830877 * AC ^ 8 + 0.20204924280973116 * AC ^ 9 - 0.5153270518502853 * AC ^ 10
        Ae6 = 0.03233083094085698 * AC ^ 6 - 0.031533210231126894 * AC ^ 7 - 0.17070029912733595 * AC ^ 8 + 0.2501531511367821 * AC ^ 9 + 0.3279611048084538 * AC ^ 10
        Ae7 = 0.03973552796306703 * AC ^ 7 - 0.03993272440972094 * AC ^ 8 - 0.23917275861375797 * AC ^ 9 + 0.34215442318796035 * AC ^ 10
        '
        If I = 1 Then
            ' In the south, northing is measured down from the 10,000,000 m false northing.
            ' Sample: (10,000,000 − 7,468,000) / 6,364,902 ≈ 0.3978 rad. Likewise ETA = (762,300 −
            ' 500,000) / 6,364,902 ≈ 0.0412.
            XI = X / (AP * AK)
        Else
            XI = (10000000 - X) / (AP * AK)
        End If
        ETA = (Y - F) / (AP * AK)
        ' Subtracting the harmonic series turns the scaled grid values ξ and η into ξ' and η', the
        ' spherical transverse Mercator coordinates that the next two lines invert.
        XI1 = XI - (Ae1 * Sin(2 * XI) * Cosh(2 * ETA) + Ae2 * Sin(4 * XI) * Cosh(4 * ETA) + Ae3 * Sin(6 * XI) * Cosh(6 * ETA) + Ae4 * Sin(8 * XI) * Cosh(8 * ETA) + Ae5 * Sin(10 * XI) * Cosh(10 * ETA) + Ae6 * Sin(12 * XI) * Cosh(12 * ETA) + Ae7 * Sin(14 * XI) * Cosh(14 * ETA))
        ETA1 = ETA - (Ae1 * Cos(2 * XI) * Sinh(2 * ETA) + Ae2 * Cos(4 * XI) * Sinh(4 * ETA) + Ae3 * Cos(6 * XI) * Sinh(6 * ETA) + Ae4 * Cos(8 * XI) * Sinh(8 * ETA) + Ae5 * Cos(10 * XI) * Sinh(10 * ETA) + Ae6 * Cos(12 * XI) * Sinh(12 * ETA) + Ae7 * Cos(14 * XI) * Sinh(14 * ETA))
        ' TAU0 is the tangent of the conformal latitude. LAMB is the longitude offset from the
        ' central meridian in radians, positive east of it.
        TAU0 = Sin(XI1) / Sqrt(Sinh(ETA1) ^ 2 + Cos(XI1) ^ 2)
        LAMB = Atan(Sinh(ETA1) / Cos(XI1))
        '
        'Iterações de Newton para a latitude
        T0 = TAU0
        ' Newton's method on τ'(τ) = TAU0, where τ' = τ√(1+σ²) − σ√(1+τ²) and σ =
        ' sinh(e·atanh(eτ/√(1+τ²))). DF is dτ'/dτ. The loop is unrolled into exactly six steps
        ' from T0 = TAU0, with no convergence test. A and DTfs both hold e.
        SG0 = Sinh(DTfs * ATanH(DTfs * T0 / Sqrt(1 + T0 ^ 2)))
        F0 = T0 * Sqrt(1 + SG0 ^ 2) - SG0 * Sqrt(1 + T0 ^ 2) - TAU0
        DF0 = (Sqrt((1 + SG0 ^ 2) * (1 + T0 ^ 2)) - SG0 * T0) * (1 - DTfs ^ 2) * Sqrt(1 + T0 ^ 2) / (1 + (1 - DTfs ^ 2) * T0 ^ 2)
        T1 = T0 - F0 / DF0
        SG1 = Sinh(A * ATanH(A * T1 / Sqrt(1 + T1 ^ 2)))
        F1 = T1 * Sqrt(1 + SG1 ^ 2) - SG1 * Sqrt(1 + T1 ^ 2) - TAU0
        DF1 = (Sqrt((1 + SG1 ^ 2) * (1 + T1 ^ 2)) - SG1 * T1) * (1 - A ^ 2) * Sqrt(1 + T1 ^ 2) / (1 + (1 - A ^ 2) * T1 ^ 2)
        T2 = T1 - F1 / DF1
        SG2 = Sinh(A * ATanH(A * T2 / Sqrt(1 + T2 ^ 2)))
        F2 = T2 * Sqrt(1 + SG2 ^ 2) - SG2 * Sqrt(1 + T2 ^ 2) - TAU0
        DF2 = (Sqrt((1 + SG2 ^ 2) * (1 + T2 ^ 2)) - SG2 * T2) * (1 - A ^ 2) * Sqrt(1 + T2 ^ 2) / (1 + (1 - A ^ 2) * T2 ^ 2)
        T3 = T2 - F2 / DF2
        SG3 = Sinh(A * ATanH(A * T3 / Sqrt(1 + T3 ^ 2)))
        F3 = T3 * Sqrt(1 + SG3 ^ 2) - SG3 * Sqrt(1 + T3 ^ 2) - TAU0
        DF3 = (Sqrt((1 + SG3 ^ 2) * (1 + T3 ^ 2)) - SG3 * T3) * (1 - A ^ 2) * Sqrt(1 + T3 ^ 2) / (1 + (1 - A ^ 2) * T3 ^ 2)
        T4 = T3 - F3 / DF3
        SG4 = Sinh(A * ATanH(A * T4 / Sqrt(1 + T4 ^ 2)))
        F4 = T4 * Sqrt(1 + SG4 ^ 2) - SG4 * Sqrt(1 + T4 ^ 2) - TAU0
        DF4 = (Sqrt((1 + SG4 ^ 2) * (1 + T4 ^ 2)) - SG4 * T4) * (1 - A ^ 2) * Sqrt(1 + T4 ^ 2) / (1 + (1 - A ^ 2) * T4 ^ 2)
        T5 = T4 - F4 / DF4
        SG5 = Sinh(A * ATanH(A * T5 / Sqrt(1 + T5 ^ 2)))
        F5 = T5 * Sqrt(1 + SG5 ^ 2) - SG5 * Sqrt(1 + T5 ^ 2) - TAU0
        DF5 = (Sqrt((1 + SG5 ^ 2) * (1 + T5 ^ 2)) - SG5 * T5) * (1 - A ^ 2) * Sqrt(1 + T5 ^ 2) / (1 + (1 - A ^ 2) * T5 ^ 2)
        T6 = T5 - F5 / DF5
        SG6 = Sinh(A * ATanH(A * T6 / Sqrt(1 + T6 ^ 2)))
        F6 = T6 * Sqrt(1 + SG6 ^ 2) - SG6 * Sqrt(1 + T6 ^ 2) - TAU0
        DF6 = (Sqrt((1 + SG6 ^ 2) * (1 + T6 ^ 2)) - SG6 * T6) * (1 - A ^ 2) * Sqrt(1 + T6 ^ 2) / (1 + (1 - A ^ 2) * T6 ^ 2)
        T7 = T6 - F6 / DF6
        '
        LONDIF = LAMB * 180 / PI
        LAT1 = Atan(T1) * 180 / PI
        LAT2 = Atan(T2) * 180 / PI
        LAT3 = Atan(T3) * 180 / PI
        LAT4 = Atan(T4) * 180 / PI
        LAT5 = Atan(T5) * 180 / PI
        LAT6 = Atan(T6) * 180 / PI
        LAT7 = Atan(T7) * 180 / PI
        ' The sign of the latitude comes from the hemisphere letter, because XI was built from the
        ' unsigned distance to the equator.
        LATABS = Abs(LAT7)
        If I = 1 Then
            LATDEC = LATABS
        Else
            LATDEC = LATABS * -1
        End If
        LONREL = LONDIF
        ' A point east of the central meridian has positive LAMB, so LONDEC ends up greater than
        ' MC. For example, −45 plus 2° gives −43.
        LONDEC = MC + LONREL
        LONABS = Abs(LONREL)
        '
        LATG = CInt(Fix(Abs(LATDEC))) * Sign(LATDEC)
        LATM = CInt(Fix(Abs(60 * (LATDEC - LATG))))
        LATS = 3600 * (Abs(LATDEC - LATG) - LATM / 60)
        LATGMS = LATG & "°" & LATM & "'" & LATS.ToString("F5") & """"
        LONGG = CInt(Fix(LONDEC)) * Sign(LAT7)
        LONM = CInt(Fix(Abs(60 * (LONDEC - LONGG))))
        LONS = 3600 * (Abs(LONDEC - LONGG) - LONM / 60)
        LONGMS = LONGG & "°" & LONM & "'" & LONS.ToString("F5") & """"
        '
        FLAGCALCULA = True
        VDEC = LONDEC
        ' Works in thousandths of an arcsecond so that integer division splits degrees, minutes
        ' and seconds without producing 60.000 seconds from separate rounding. Example: 45.5°
        ' gives 163,800,000, which splits into 45, 30 and "00.000". The sign is dropped here and
        ' carried by the letter.
        Dim SMS As Long = CLng(Abs(VDEC) * 3600000)
        TXTLOG.Text = SMS \ 3600000
        TXTLOM.Text = (SMS \ 60000) Mod 60
        TXTLOS.Text = Format((SMS Mod 60000) / 1000, "00.000")
        ' The letters are copied from the inverse inputs so the geographic boxes and their combos
        ' describe the same point for a later forward run.
        ComboBox5.Text = ComboBox3.Text
        VVLONDEC = VDEC
        VVLONGMS1 = TXTLOG.Text & "°" & TXTLOM.Text & "'" & TXTLOS.Text & """ " & VVEW
        If VVEW = "W" Then VVLONGMS2 = "-" & TXTLOG.Text & "°" & TXTLOM.Text & "'" & TXTLOS.Text & """ "
        If VVEW = "E" Then VVLONGMS2 = TXTLOG.Text & "°" & TXTLOM.Text & "'" & TXTLOS.Text & """ "
        ' RTCONV is rewritten from scratch here. The convergence routine appends to it afterwards.
        RTCONV.Text = "--------------------" & vbCrLf
        RTCONV.Text = RTCONV.Text & "UTM X ......  = " & TXTUTMX.Text & vbCrLf
        RTCONV.Text = RTCONV.Text & "LONGITUDE = " & VVLONGMS1 & vbCrLf
        RTCONV.Text = RTCONV.Text & "................  = " & VVLONGMS2 & vbCrLf
        RTCONV.Text = RTCONV.Text & "................  = " & VVLONDEC.ToString("F10") & vbCrLf
        '
        VDEC = LATDEC
        SMS = CLng(Abs(VDEC) * 3600000)
        TXTLAG.Text = SMS \ 3600000
        TXTLAM.Text = (SMS \ 60000) Mod 60
        TXTLAS.Text = Format((SMS Mod 60000) / 1000, "00.000")
        ComboBox6.Text = ComboBox4.Text
        VVLATDEC = VDEC
        VVLATGMS1 = TXTLAG.Text & "°" & TXTLAM.Text & "'" & TXTLAS.Text & """ " & VVNS
        If VVNS = "S" Then VVLATGMS2 = "-" & TXTLAG.Text & "°" & TXTLAM.Text & "'" & TXTLAS.Text & """ "
        If VVNS = "N" Then VVLATGMS2 = TXTLAG.Text & "°" & TXTLAM.Text & "'" & TXTLAS.Text & """ "
        RTCONV.Text = RTCONV.Text & "--------------------" & vbCrLf
        RTCONV.Text = RTCONV.Text & "UTM Y .... = " & TXTUTMY.Text & vbCrLf
        RTCONV.Text = RTCONV.Text & "LATITUDE = " & VVLATGMS1 & vbCrLf
        RTCONV.Text = RTCONV.Text & ".............. = " & VVLATGMS2 & vbCrLf
        RTCONV.Text = RTCONV.Text & ".............. = " & VVLATDEC.ToString("F10") & vbCrLf
        RTCONV.Text = RTCONV.Text & "--------------------" & vbCrLf
        FLAGCALCULA = False
    End Sub
    ''' <summary>
    ''' Forward transverse Mercator from the DMS boxes and the letters in ComboBox5/6. It picks the
    ''' zone from the longitude and works with the absolute latitude and the absolute offset from
    ''' the central meridian. Conformal latitude leads to ξ', η', then the AL series and k0·AK give
    ''' metres. The sign of the offset and the southern false northing are applied only at the end.
    ''' It writes the UTM boxes, RTCONV and XUTMX/XUTMY.
    ''' </summary>
    Private Sub CALCULA_GEOUTM()
        Dim XXAA As String
        Dim Dta0, Dtb0 As Double
        Dim L, M, I, ACHA1, ACHA2, RMEDIO, K0, EXC, Q, NTERC, N, AK, O, P As Double
        Dim J, H As Integer
        Dim VLG, VLGMIN, VLA, VLAMIN As Integer
        Dim VLGSEG, VLASEG As Double
        Dim LATDEC, LONDEC, LAT1, LON1, LATABS, LONABS, LATSIG, LONSIG, LATSIG2, LONABS2 As Double
        Dim ZONA, MC, MC1, MC2, T As Integer
        Dim DLON, DLONRAD As Double
        Dim AL1, AL2, AL3, AL4, AL5, AL6, AL7, AL8, AL9, AL10 As Double
        Dim C1, C2, C3, C4, C5, C6, C7 As Double
        Dim BT1, BT2, BT3, BT4, BT5, BT6, BT7, BT8, BT9, BT10 As Double
        Dim AY, LATRAD, LONA, DLON2, DLONRAD2 As Double
        Dim CONF, SIGMA, LATCONF, TANLAT, TANCONF, XIL, ETAL, XI, ETA As Double
        Dim EASTDIF, NORTH0, NORTH, EAST As Double
        '
        'define o sinal da longitude: E(1) ou W(-1)
        J = 1
        ' Any ComboBox5 text other than W counts as east. Only magnitudes are used below, and the
        ' sign is reapplied through J.
        If ComboBox5.Text = "W" Then '---> W
            J = -1
        End If
        ' CInt raises an exception on empty or non-numeric degree or minute text. Seconds go
        ' through Val, which gives 0 instead.
        VLG = CInt(TXTLOG.Text)
        VLG = VLG * J
        VLGMIN = CInt(TXTLOM.Text)
        VLGSEG = Val(TXTLOS.Text)
        'define o hemisferio: N(1) ou S(-1)
        H = 1
        If ComboBox6.Text = "S" Then '---> Sul  = -
            H = -1
        End If
        VLA = CInt(TXTLAG.Text)
        VLA = VLA * H
        VLAMIN = CInt(TXTLAM.Text)
        VLASEG = Val(TXTLAS.Text)
        '
        LATDEC = (Abs(VLA) + (VLAMIN / 60 + VLASEG / 3600)) * H
        ' Sample 5°2'29.430" S gives (5 + 2/60 + 29.43/3600) × −1 ≈ −5.04151.
        LONDEC = (Abs(VLG) + (VLGMIN / 60 + VLGSEG / 3600)) * J
        LAT1 = LATDEC
        LON1 = LONDEC
        LATABS = Abs(LAT1)
        LONABS = Abs(LON1)
        LATSIG = LATABS * H
        LONSIG = LONABS * J
        LATSIG2 = LATSIG
        LONABS2 = LONABS
        '
        'fuso e meridiano central
        If LONSIG < 0 Then
            ' Both branches give floor(λ/6) + 31 for longitudes within ±180. Sample −38.316:
            ' 141.684/6 = 23.6, so zone 24 and MC = 6·24 − 183 = −39.
            ZONA = CInt(Fix((180 + LONSIG) / 6) + 1)
        Else
            ZONA = CInt(Fix(Abs(LONSIG / 6) + 31))
        End If
        MC = 6 * ZONA - 183
        MC1 = MC
        MC2 = MC1
        ' DLON is always non-negative. T records the side, so −38.316 lies east of −39 and T = 1.
        DLON = Abs(LONSIG - MC2)
        DLONRAD = DLON * PI / 180
        If LONSIG > MC2 Then
            T = 1
        Else
            T = -1
        End If
        '
        'define o Dátum
        If IDATUM = 0 Then
            Dta0 = 6378160                 'semi-eixo maior SAD-69
            Dtb0 = 6356774.71919531        'semi-eixo menor SAD-69
        End If
        If IDATUM = 1 Then
            Dta0 = 6378388                 'semi-eixo maior Córrego Alegre
            Dtb0 = 6356911.94612795        'semi-eixo menor Córrego Alegre
        End If
        If IDATUM = 2 Then
            Dta0 = 6378137                 'semi-eixo maior WGS-84
            Dtb0 = 6356752.31424518        'semi-eixo menor WGS-84
        End If
        If IDATUM = 3 Then
            Dta0 = 6378137                 'semi-eixo maior SIRGAS2000
            Dtb0 = 6356752.31414036        'semi-eixo menor SIRGAS2000
        End If
        L = Dta0
        M = Dtb0
        I = (L - M) / L
        ACHA1 = I    'achatamento
        ACHA2 = 1 / ACHA1
        RMEDIO = (L * M) ^ 0.5
        K0 = 0.9996    'fator de escala no meridiano central
        EXC = Sqrt(1 - (M / L) ^ 2)    'primeira excentricidade
        Q = EXC
        NTERC = (L - M) / (L + M)
        N = NTERC
        ' The same rectifying radius as in CALCULA_UTMGEO, so a forward and an inverse run use
        ' identical scaling.
        AK = L / (1 + N) * (1 + 0.25 * N ^ 2 + 0.015625 * N ^ 4 + 0.00390625 * N ^ 6 + 0.00152587890625 * N ^ 8 + 0.0007476806640625 * N ^ 10)
        O = K0
        P = AK
        '
        AL1 = 0.5 * N - 0.6666666666666666 * N ^ 2 + 0.3125 * N ^ 3 + 0.22777777777777777 * N ^ 4 - 0.4409722222222222 * N ^ 5 + 0.20875661375661375 * N ^ 6 + 0.1864278480489418 * N ^ 7 - 0.37350220064877804 * N ^ 8 + 0.20734471795083775 * N ^ 9 + 0.13112610577222847 * N ^ 10
        ' C1 to C7 take AL1 to AL7, the forward coefficients added to ξ' and η' in the XI and ETA
        ' sums.
        AL2 = 0.2708333333333333 * N ^ 2 - 0.6 * N ^ 3 + 0.38680555555555557 * N ^ 4 + 0.44603174603174606 * N ^ 5 - 1.0248393063822752 * N ^ 6 + 0.4780902777777778 * N ^ 7 + 0.8497063021292622 * N ^ 8 - 1.5144777515804302 * N ^ 9 + 0.529147493753463 * N ^ 10
        AL3 = 0.25416666666666665 * N ^ 3 - 0.7357142857142858 * N ^ 4 + 0.5603050595238095 * N ^ 5 + 0.9237378747795415 * N ^ 6 - 2.311452098489859 * N ^ 7 + 0.9981064489137406 * N ^ 8 + 2.96160312152402 * N ^ 9 - 5.048584790534795 * N ^ 10
        AL4 = 0.30729786706349205 * N ^ 4 - 1.0654761904761905 * N ^ 5 + 0.9096203979276896 * N ^ 6 + 1.9529621612954946 * N ^ 7 - 5.242170513235237 * N ^ 8 + 2.0813957581770084 * N ^ 9 + 9.193315354713942 * N ^ 10
        AL5 = 0.4306671626984127 * N ^ 5 - 1.713007555715889 * N ^ 6 + 1.6050354894430414 * N ^ 7 + 4.184045119939217 * N ^ 8 - 12.007258691441868 * N ^ 9 + 4.451021280833884 * N ^ 10
        AL6 = 0.6650675310896665 * N ^ 6 - 2.9586039924581593 * N ^ 7 + 3.01475845168321 * N ^ 8 + 9.05857555985681 * N ^ 9 - 27.768859106101516 * N ^ 10
        AL7 = 1.100069482745264 * N ^ 7 - 5.3829705849063485 * N ^ 8 + 5.940011659541811 * N ^ 9 + 19.78528970152639 * N ^ 10
        AL8 = 1.9151617577185567 * N ^ 8 - 10.187966742787667 * N ^ 9 + 12.146370440639403 * N ^ 10
        C1 = AL1
        C2 = AL2
        C3 = AL3
        C4 = AL4
        C5 = AL5
        C6 = AL6
        C7 = AL7
        AL9 = 3.468948309568494 * N ^ 9 - 19.886230919705614 * N ^ 10
        AL10 = 6.4848817834339805 * N ^ 10
        BT1 = 0.5 * N - 0.6666666666666666 * N ^ 2 + 0.3854166666666667 * N ^ 3 - 0.002777777777777778 * N ^ 4 - 0.158203125 * N ^ 5 + 0.15905919312169312 * N ^ 6 - 0.13967600343088624 * N ^ 7 + 0.11728137696050643 * N ^ 8 - 0.07564682993845204 * N ^ 9 + 0.031220110524583594 * N ^ 10
        BT2 = 0.020833333333333332 * N ^ 2 + 0.06666666666666667 * N ^ 3 - 0.3034722222222222 * N ^ 4 + 0.4380952380952381 * N ^ 5 - 0.2890188388723545 * N ^ 6 + 0.04285796957671958 * N ^ 7 + 0.07104472954787625 * N ^ 8 - 0.0825257127682723 * N ^ 9 + 0.10655334542825998 * N ^ 10
        BT3 = 0.035416666666666666 * N ^ 3 - 0.04404761904761905 * N ^ 4 - 0.046651785714285715 * N ^ 5 + 0.06138668430335097 * N ^ 6 + 0.15952069210207231 * N ^ 7 - 0.3639893916847042 * N ^ 8 + 0.26628241074442655 * N ^ 9 - 0.04074740799829801 * N ^ 10
        BT4 = 0.02726314484126984 * N ^ 4 - 0.021825396825396824 * N ^ 5 - 0.11439745921516754 * N ^ 6 + 0.1869933461600128 * N ^ 7 + 0.042295589017865495 * N ^ 8 - 0.24099671496199274 * N ^ 9 - 0.017036401873367607 * N ^ 10
        BT5 = 0.02841641865079365 * N ^ 5 - 0.027268468414301746 * N ^ 6 - 0.1253518412047058 * N ^ 7 + 0.1838313515830877 * N ^ 8 + 0.20204924280973116 * N ^ 9 - 0.5153270518502853 * N ^ 10
        BT6 = 0.03233083094085698 * N ^ 6 - 0.031533210231126894 * N ^ 7 - 0.17070029912733595 * N ^ 8 + 0.2501531511367821 * N ^ 9 + 0.3279611048084538 * N ^ 10
        BT7 = 0.03973552796306703 * N ^ 7 - 0.03993272440972094 * N ^ 8 - 0.23917275861375797 * N ^ 9 + 0.34215442318796035 * N ^ 10
        BT8 = 0.05155756577373631 * N ^ 8 - 0.052912663590483675 * N ^ 9 - 0.3494328202453706 * N ^ 10
        BT9 = 0.06974577174373775 * N ^ 9 - 0.07284532481968396 * N ^ 10
        BT10 = 0.09750167787472062 * N ^ 10
        '
        AY = LATABS
        ' Only the latitude magnitude enters the series. The hemisphere is applied through the
        ' false northing at the end.
        LATRAD = AY * PI / 180
        LONA = LONABS2
        DLON2 = DLON
        DLONRAD2 = DLON2 * PI / 180
        CONF = Atan(Sinh(ASinH(Tan(LATRAD)) - Q * ATanH(Q * Sin(LATRAD))))
        ' SIGMA and LATCONF apply the same τ' relation that CALCULA_UTMGEO inverts by Newton's
        ' method, giving the conformal latitude directly.
        SIGMA = Sinh(Q * ATanH(Q * Tan(LATRAD) / Sqrt(1 + Tan(LATRAD) ^ 2)))
        LATCONF = Atan(Tan(LATRAD) * Sqrt(1 + SIGMA * SIGMA) - SIGMA * Sqrt(1 + Tan(LATRAD) ^ 2))
        TANLAT = Tan(LATRAD)
        TANCONF = Tan(LATCONF)
        ' ξ' and η' come from the conformal latitude and the absolute longitude offset, so ETAL is
        ' never negative.
        XIL = Atan(TANCONF / Cos(DLONRAD2))
        ETAL = ASinH(Sin(DLONRAD2) / Sqrt(TANCONF * TANCONF + Cos(DLONRAD2) ^ 2))
        '
        XI = XIL + C1 * Sin(2 * XIL) * Cosh(2 * ETAL) + C2 * Sin(4 * XIL) * Cosh(4 * ETAL) + C3 * Sin(6 * XIL) * Cosh(6 * ETAL) + C4 * Sin(8 * XIL) * Cosh(8 * ETAL) + C5 * Sin(10 * XIL) * Cosh(10 * ETAL) + C6 * Sin(12 * XIL) * Cosh(12 * ETAL) + C7 * Sin(14 * XIL) * Cosh(14 * ETAL)
        'Norte em (m) = XI * K0 * AK
        ETA = ETAL + C1 * Cos(2 * XIL) * Sinh(2 * ETAL) + C2 * Cos(4 * XIL) * Sinh(4 * ETAL) + C3 * Cos(6 * XIL) * Sinh(6 * ETAL) + C4 * Cos(8 * XIL) * Sinh(8 * ETAL) + C5 * Cos(10 * XIL) * Sinh(10 * ETAL) + C6 * Cos(12 * XIL) * Sinh(12 * ETAL) + C6 * Cos(14 * XIL) * Sinh(14 * ETAL)
        'Leste em (m) = ETA * K0 * AK
        '
        EASTDIF = O * P * ETA
        ' Multiplying by k0·AK turns the series angles back into metres from the equator and from
        ' the central meridian.
        NORTH0 = O * P * XI
        ' South of the equator, the northing counts down from 10,000,000 m.
        If H = 1 Then
            NORTH = NORTH0 '---> NORTE  = +
        Else
            NORTH = 10000000 - NORTH0
        End If
        ' T restores the side of the central meridian around the 500,000 m false easting.
        EAST = 500000 + T * EASTDIF
        '
        FLAGCALCULA = True
        ' FLAGCALCULA is held true so that writing the UTM boxes does not blank the geographic
        ' inputs just read.
        TXTUTMX.Text = Format(EAST, "0.000")
        TXTUTMY.Text = Format(NORTH, "0.000")
        XUTMX = TXTUTMX.Text
        XUTMY = TXTUTMY.Text
        '
        XXAA = TXTLOG.Text & "°" & TXTLOM.Text & "'" & TXTLOS.Text & """ " & LONDEC
        ' The DMS text is shown as typed, with the signed decimal degrees appended.
        RTCONV.Text = "--------------------" & vbCrLf
        RTCONV.Text = RTCONV.Text & "LONGITUDE = " & XXAA & vbCrLf
        RTCONV.Text = RTCONV.Text & "UTM X  = " & TXTUTMX.Text & vbCrLf
        '
        XXAA = TXTLAG.Text & "°" & TXTLAM.Text & "'" & TXTLAS.Text & """ " & LATDEC
        RTCONV.Text = RTCONV.Text & "--------------------" & vbCrLf
        RTCONV.Text = RTCONV.Text & "LATITUDE = " & XXAA & vbCrLf
        RTCONV.Text = RTCONV.Text & "UTM Y  = " & TXTUTMY.Text & vbCrLf
        '
        FLAGCALCULA = False
        '
        'coordenadas cartesianas geocêntricas
        Dim LATRAD2 As Double = RADIANOS(LATDEC)
        Dim LONRAD As Double = RADIANOS(LONDEC)
        Dim DT_HGELIPS As Double = 1133.95
        Dim DT_AXMAIELI As Double = Dta0
        Dim DT_AXMENIELI As Double = Dtb0
        ' 1/ACHA2 gives back the flattening f, and the next line forms e² = 2f − f².
        Dim DT_ACHAELIP As Double = 1 / ACHA2
        'primeira excentricidade ao quadrado
        Dim DTCteExcen As Double = 2 * DT_ACHAELIP - DT_ACHAELIP * DT_ACHAELIP
        Dim DTCteFZ2 As Double = DT_AXMAIELI / (1 - DTCteExcen * Sin(LATRAD2) ^ 2)
        Dim ELIPS_X As Double = (DTCteFZ2 + DT_HGELIPS) * Cos(LATRAD2) * Cos(LONRAD)
        Dim ELIPS_Y As Double = (DTCteFZ2 + DT_HGELIPS) * Cos(LATRAD2) * Sin(LONRAD)
        Dim ELIPS_Z As Double = (DTCteFZ2 * (1 - DTCteExcen) + DT_HGELIPS) * Sin(LATRAD2)
    End Sub
    ''' <summary>
    ''' Listens on TextChanged, so typed text that matches no item sets IDATUM to −1.
    ''' </summary>
    Private Sub ComboBox2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox2.TextChanged
        IDATUM = ComboBox2.SelectedIndex
    End Sub
    ''' <summary>
    ''' CALCULA_UTMGEO reads ComboBox4.Text directly rather than IHE.
    ''' </summary>
    Private Sub ComboBox4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox4.TextChanged
        IHE = ComboBox4.SelectedIndex
    End Sub
    ''' <summary>
    ''' Whether ComboBox5/6 show W or S is decided by their Text in CALCULA_GEOUTM. These indices
    ''' are kept only in step.
    ''' </summary>
    Private Sub ComboBox5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox5.TextChanged
        ILX = ComboBox5.SelectedIndex
    End Sub
    Private Sub ComboBox6_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox6.TextChanged
        ILY = ComboBox6.SelectedIndex
    End Sub
    ''' <summary>
    ''' Saving XTIPO 0 means the next load keeps the geographic-to-UTM defaults instead of restoring
    ''' a UTM pair.
    ''' </summary>
    Private Sub CMDSAIR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CMDSAIR.Click
        XTIPO = 0
        Call GR_VAR_REGX()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Reads from the MICREG subkey under HKEY_CURRENT_USER. OpenSubKey returns Nothing when that
    ''' key is absent. A missing VXTIPO reads as Nothing, and CInt turns that into 0. Missing UTM
    ''' values fall back to "123" and "456".
    ''' </summary>
    Private Sub LE_VAR_REGX()
        K_MICREG = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(MICREG)
        XTIPO = CInt(K_MICREG.GetValue("VXTIPO"))
        XUTMX = K_MICREG.GetValue("VXUTMX", "123").ToString
        XUTMY = K_MICREG.GetValue("VXUTMY", "456").ToString
        K_MICREG.Close()
    End Sub
    ''' <summary>
    ''' Opens the key writable. XTIPO is stored as DWord and the UTM pair as strings, matching what
    ''' LE_VAR_REGX reads.
    ''' </summary>
    Private Sub GR_VAR_REGX()
        '
        K_MICREG = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(MICREG, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
        'Grava valores para uso posterior
        K_MICREG.SetValue("VXTIPO", XTIPO, Microsoft.Win32.RegistryValueKind.DWord)
        K_MICREG.SetValue("VXUTMX", XUTMX, Microsoft.Win32.RegistryValueKind.String)
        K_MICREG.SetValue("VXUTMY", XUTMY, Microsoft.Win32.RegistryValueKind.String)
        K_MICREG.Close()
    End Sub
    ''' <summary>
    ''' Normalises to three decimals through Val. "762300" becomes "762300.000", and text that is
    ''' not numeric becomes "0.000".
    ''' </summary>
    Private Sub TXTUTMX_BeforeUpdate(ByVal Cancel As Boolean)
        TXTUTMX.Text = Format(Val(TXTUTMX.Text), "0.000")
    End Sub
    Private Sub TXTUTMY_BeforeUpdate(ByVal Cancel As Boolean)
        TXTUTMY.Text = Format(Val(TXTUTMY.Text), "0.000")
    End Sub
    ''' <summary>
    ''' Any edit of a UTM value blanks the eight geographic fields so that old results never sit
    ''' beside new input. This is skipped while FLAGCALCULA is true.
    ''' </summary>
    Private Sub TXTUTMX_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTUTMX.TextChanged
        If FLAGCALCULA = False Then
            TXTLOG.Text = ""
            TXTLOM.Text = ""
            TXTLOS.Text = ""
            TXTLAG.Text = ""
            TXTLAM.Text = ""
            TXTLAS.Text = ""
            ComboBox5.Text = ""
            ComboBox6.Text = ""
        End If
    End Sub
    Private Sub TXTUTMY_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTUTMY.TextChanged
        If FLAGCALCULA = False Then
            TXTLOG.Text = ""
            TXTLOM.Text = ""
            TXTLOS.Text = ""
            TXTLAG.Text = ""
            TXTLAM.Text = ""
            TXTLAS.Text = ""
            ComboBox5.Text = ""
            ComboBox6.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' BTMARCAPT is enabled by CMDCALCULA_Click after a forward conversion. Its XTIPO is 3.
    ''' </summary>
    Private Sub BTMARCAPT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTMARCAPT.Click
        '
        XTIPO = 3
        Call GR_VAR_REGX()
        Me.Close()
    End Sub
    ''' <summary>
    ''' XTIPO 1, like 2 from BTINDIPT, makes the next load switch to UTM-to-geographic with the
    ''' saved pair.
    ''' </summary>
    Private Sub BTSELEPT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTSELEPT.Click
        XTIPO = 1
        Call GR_VAR_REGX()
        Me.Close()
    End Sub
    Private Sub BTINDIPT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTINDIPT.Click
        XTIPO = 2
        Call GR_VAR_REGX()
        Me.Close()
    End Sub
    'FUNÇÕES---------------
    Private Function GRAUS(ByRef ANGR As Double) As Double
        ' Atan(1)*4 is π. The ByRef argument is read and never changed.
        GRAUS = ANGR * (180 / (Atan(1) * 4))
    End Function
    Private Function RADIANOS(ByRef ANGG As Double) As Double
        RADIANOS = ANGG * (Atan(1) * 4 / 180)
    End Function
    ''' <summary>
    ''' Converts decimal degrees to a packed D.MMSS number: minutes fill the first two decimals and
    ''' seconds the rest. Example: −45.2575 gives 0.2575·60 = 15.45 minutes and 0.45·60 = 27
    ''' seconds, so the result is −45.1527.
    ''' </summary>
    Public Function DEGGMS(ByVal AngDeg As Double) As Double
        Dim Int1 As Double 'Provisorio que receberá a parte Int1 de AngDeg
        Dim InT2 As Double 'InTeiro de AngDeg em minutos
        Dim SE1 As Double 'Provisorio que receberá a parte decimal de AngDeg
        Dim SE3 As Double 'Provisorio que receberá a parte decimal dos minutos de AngDeg
        Dim Sinal As Integer 'Mantém o sinal de AngDeg antes da conversão
        'retorna o sinal de AngDeg em Sinal
        Sinal = Math.Sign(AngDeg)
        'Armazena o valor positivo de AngDeg em AngDeg
        AngDeg = AngDeg * Sinal
        'conversão
        PI = Atan(1) * 4
        ' Rounding to 9 and then 7 digits absorbs floating noise before the integer parts are
        ' split, so 59.9999999 minutes becomes 60 and is folded back.
        SE1 = Math.Round(AngDeg, 9)
        Int1 = Fix(SE1)
        SE1 = Math.Round((SE1 - Int1) * 60, 7)
        'Deverá acertar o erro dos ° passados para mim.
        If SE1 >= 60 Then SE1 = SE1 - 60
        InT2 = Fix(SE1)
        If InT2 >= 60 Then
            InT2 = InT2 - 60
            Int1 = Int1 + 1
        End If
        '
        SE3 = (SE1 - InT2) * 60
        'Deverá acertar o erro dos ° passados para mim.
        If Math.Round(SE3, 5) >= 60 Then
            ' Seconds that round to 60 become 60 minus the rounded value, about zero, and a minute
            ' is carried.
            SE3 = 60 - (Math.Round(SE3, 5))
            InT2 = InT2 + 1
            If InT2 + 1 >= 60 Then
                InT2 = InT2 - 60
                Int1 = Int1 + 1
            End If
        End If
        '
        DEGGMS = (Int1 + (InT2) / 100 + (SE3) / 10000) * Sinal
    End Function
    ''' <summary>
    ''' Inverse of DEGGMS: 23.30 gives 23 + 30/60 = 23.5, and −45.1527 gives −(45 + 15/60 + 27/3600)
    ''' = −45.2575.
    ''' </summary>
    Public Function GMSDEG(ByVal AngGMS As Double) As Double
        Dim Int1 As Double
        Dim InT2 As Double
        Dim SE1 As Double
        Dim SE3 As Double
        PI = Atan(1) * 4
        Dim SINAL As Integer
        SINAL = Math.Sign(AngGMS)
        AngGMS = AngGMS * SINAL
        'conversao
        SE1 = AngGMS
        Int1 = Fix(SE1)
        ' Rounding to 14 digits turns values such as 29.99999999999 into 30 before Fix takes the
        ' minutes.
        SE1 = Math.Round((SE1 - Int1) * 100, 14)
        InT2 = Fix(SE1)
        SE3 = (SE1 - InT2) * 100
        GMSDEG = (Int1 + (InT2) / 60 + (SE3) / 3600) * SINAL
    End Function
    ''' <summary>
    ''' Equal to ½·ln((1+v)/(1−v)) written through 1/value, so value must be nonzero and |value|
    ''' &lt; 1.
    ''' </summary>
    Public Function ATanH(ByVal value As Double) As Double
        Return Log((1 / value + 1) / (1 / value - 1)) / 2
    End Function
    ''' <summary>
    ''' ln(v + √(v²+1)), defined for every real value.
    ''' </summary>
    Public Function ASinH(ByVal value As Double) As Double
        Return Log(value + Sqrt(value * value + 1))
    End Function
    ''' <summary>
    ''' Shows the zone for the chosen central meridian. 45 W gives −45, Int(−7.5) = −8, so zone 23.
    ''' 33 E gives Int(5.5) + 31 = 36. Int rounds toward minus infinity, which the west side needs.
    ''' </summary>
    Private Sub ComboBox7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox7.SelectedIndexChanged
        Dim XFUSOMUL As Integer = CInt(ComboBox7.Text)
        If ComboBox3.Text = "W" Then
            XFUSOMUL = XFUSOMUL * -1
        End If
        TXTFUSO.Text = Int(XFUSOMUL / 6) + 31
    End Sub
    ''' <summary>
    ''' Takes signed decimal degrees and splits them into absolute degrees, minutes and seconds
    ''' strings. It packs those into a D.MMSSsssss number, restores the sign from the letters and
    ''' unpacks to decimal again. From the longitude it finds the central meridian, then appends a
    ''' spherical-approximation convergence and scale factor to RTCONV.
    ''' </summary>
    Private Sub CALCULA_CONVERGENCIA_FATORDEESCALA(ByVal XXLATDEC As Double, ByVal XXLONDEC As Double, ByVal XXNS As String, ByVal XXEW As String)
        Dim XLATGMSGC, XLATGMSMC, XLATGMSPC, XLATGMSSC As String
        Dim XLONGMSGC, XLONGMSMC, XLONGMSPC, XLONGMSSC As String
        Dim ANLATDECK, ANLONDECL, XLATGDECK, XLONGDECL As Double
        Dim MC, ZONA, MC1, ZONA1 As Integer
        Dim FatDeEscala As Double
        Dim XNSSINAL, XNSDECSINAL, XNSGRAU, XNSDECMIN, XNSMIN, XNSSEG As Double
        Dim XEWSINAL, XEWDECSINAL, XEWGRAU, XEWDECMIN, XEWMIN, XEWSEG As Double
        Dim CONVMER As Double
        Dim SINALCM As String
        '======================================================================
        'PRINCIPAL PARA CÁLCULO DO FATOR DE CONVERGÊNCIA MERIDIANA E ETC
        Dim XGMS As Double
        Dim XGMSG, XGMSM, XGMSS As String
        '
        XGMS = XXLATDEC
        ' Fix truncates toward zero, and Abs of each part keeps the digits positive. The sign is
        ' restored from XXNS/XXEW further down.
        XGMSG = Abs(Fix(XGMS))
        XGMSM = Abs(Fix((XGMS - Fix(XGMS)) * 60))
        XGMSS = Format(Abs(((XGMS - Fix(XGMS)) * 60 - Fix((XGMS - Fix(XGMS)) * 60)) * 60), "00.00000")
        '======================================================================================
        XLATGMSGC = XGMSG
        XLATGMSMC = XGMSM.PadLeft(2, "0"c)
        XLATGMSPC = Fix(Val(XGMSS)).ToString().PadLeft(2, "0"c)
        XLATGMSSC = Val(XGMSS).ToString
        ' Keeps the five seconds decimals as digits. −23.5 packs as "23" + "." + "30" + "00" +
        ' "00000", which Val reads as 23.3.
        XLATGMSSC = (Fix((Val(XLATGMSSC) - Fix(Val(XLATGMSPC))) * 100000)).ToString().PadLeft(5, "0"c)
        '======================================================================================
        XGMS = XXLONDEC
        XGMSG = Abs(Fix(XGMS))
        XGMSM = Abs(Fix((XGMS - Fix(XGMS)) * 60))
        XGMSS = Format(Abs(((XGMS - Fix(XGMS)) * 60 - Fix((XGMS - Fix(XGMS)) * 60)) * 60), "00.00000")
        '======================================================================================
        XLONGMSGC = XGMSG
        XLONGMSMC = XGMSM.PadLeft(2, "0"c)
        XLONGMSPC = Fix(Val(XGMSS)).ToString().PadLeft(2, "0"c)
        XLONGMSSC = Val(XGMSS).ToString
        XLONGMSSC = (Fix((Val(XLONGMSSC) - Fix(Val(XLONGMSPC))) * 100000)).ToString().PadLeft(5, "0"c)
        '----------------------------------------------------------------
        ANLATDECK = Val(XLATGMSGC & "." & XLATGMSMC & XLATGMSPC & XLATGMSSC)
        ANLONDECL = Val(XLONGMSGC & "." & XLONGMSMC & XLONGMSPC & XLONGMSSC)
        '------------------------------------------------------------------------------------------
        'PARA MULTIPLICAR PELA POSIÇÃO LESTE OESTE O SINAL PARA XLON
        If XXEW = "W" Then
            ANLONDECL = ANLONDECL * (-1)
        End If
        If XXEW = "E" Then
            ANLONDECL = ANLONDECL
        End If
        'PARA MULTIPLICAR PELO SINAL DE N/S
        If XXNS = "N" Then
            ANLATDECK = ANLATDECK
        End If
        If XXNS = "S" Then
            ANLATDECK = ANLATDECK * (-1)
        End If
        '
        'CONVERTENDO LAT E LON EM GRAU MINUTOS E SEGUNDOS PARA GRAUS DECIMAIS:
        XNSSINAL = Sign(ANLATDECK)
        ' Unpacks: the whole degrees, the next two decimals as minutes and the remainder as
        ' seconds, so 23.3 becomes 23 + 30/60 = 23.5 to within floating rounding.
        XNSDECSINAL = ANLATDECK * XNSSINAL
        XNSGRAU = Int(XNSDECSINAL)
        XNSDECMIN = (XNSDECSINAL - XNSGRAU) * 100
        XNSMIN = Int(XNSDECMIN)
        XNSSEG = (XNSDECMIN - XNSMIN) * 100
        '
        XEWSINAL = Sign(ANLONDECL)
        XEWDECSINAL = ANLONDECL * XEWSINAL
        XEWGRAU = Int(XEWDECSINAL)
        XEWDECMIN = (XEWDECSINAL - XEWGRAU) * 100
        XEWMIN = Int(XEWDECMIN)
        XEWSEG = (XEWDECMIN - XEWMIN) * 100
        '
        XLATGDECK = (XNSGRAU + XNSMIN / 60 + XNSSEG / 3600) * XNSSINAL
        XLONGDECL = (XEWGRAU + XEWMIN / 60 + XEWSEG / 3600) * XEWSINAL
        '
        'meridiano central e fuso
        MC = CInt(Int(XLONGDECL / 6) * 6 + 3)
        ZONA = CInt(Fix(MC / 6) + 31)
        MC1 = MC
        ZONA1 = CInt(Fix(MC1 / 6) + 31)
        '
        'fator de escala
        Dim K0 As Double = 0.9996
        Dim XUM As Double = 1
        Dim COSLAT As Double = Cos(RADIANOS(XLATGDECK))
        ' k = k0/√(1 − (cos φ·sin Δλ)²) with Δλ = λ − MC. On the central meridian it is exactly
        ' 0.9996 and it grows with distance from it.
        FatDeEscala = K0 / Sqrt(XUM - (COSLAT * Sin(RADIANOS(XLONGDECL - MC1))) ^ 2)
        '
        'convergência meridiana
        CONVMER = (XLONGDECL - MC1) * Sin(RADIANOS(XLATGDECK))
        ' Convergence is approximated as Δλ·sin φ in degrees. Sample: 0.684 × sin(−5.0415°) ≈
        ' −0.0601°, so the sign is "-".
        If CONVMER < 0 Then
            SINALCM = "-"
        Else
            SINALCM = "+"
        End If
        XGMS = CONVMER
        XGMSG = Abs(Fix(XGMS))
        XGMSM = Abs(Fix((XGMS - Fix(XGMS)) * 60))
        XGMSS = Format(Abs(((XGMS - Fix(XGMS)) * 60 - Fix((XGMS - Fix(XGMS)) * 60)) * 60), "00.000")
        ' Seconds that format to "60.000" have their first 6 replaced by 0 to give "00.000", and a
        ' minute is carried. A minute count of 60 is carried into the degrees.
        If Val(XGMSS) >= 60 Then
            XGMSS = Replace(XGMSS, "6", "0", 1, 1)
            XGMSM = CStr(Val(XGMSM) + 1)
            If XGMSM = "60" Then
                XGMSM = "0"
                XGMSG = CStr(Val(XGMSG) + 1)
            End If
        End If
        ' The sign prefix comes from CONVMER, and the digits are the absolute parts built just
        ' before.
        VVCM = SINALCM & XGMSG & "°" & XGMSM & "'" & XGMSS & """ "
        RTCONV.Text = RTCONV.Text & "--------------------" & vbCrLf
        RTCONV.Text = RTCONV.Text & "Convergência Meridiana = " & VVCM & vbCrLf
        ' The scale factor is shown with eight decimals and kept in VVFE along with VVCM.
        VVFE = Format(FatDeEscala, "#0.00000000")
        RTCONV.Text = RTCONV.Text & "--------------------" & vbCrLf
        RTCONV.Text = RTCONV.Text & "Fator de Escala K = " & VVFE & vbCrLf
        RTCONV.Text = RTCONV.Text & "--------------------" & vbCrLf
    End Sub
End Class
