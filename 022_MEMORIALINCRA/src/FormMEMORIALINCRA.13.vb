' Computes geodetic values for the UTM points of a survey polygon and writes them as text into the
' form's shared fields. One routine finds the meridian convergence VCM of a point held as packed
' degrees-minutes-seconds. Another finds the scale factor and convergence of an already converted
' vertex. A third lays the polygon into a local plane and derives its local coordinates,
' distances, azimuths, perimeter and area. All three use IDATUM for the ellipsoid axes and
' ComboBox4 for the central meridian. The local routine also reads the point arrays XCOORDX,
' XCOORDY, XCOORDZ, XPONTO and the count XNPT.
Imports Microsoft.Win32
Imports System.Math
Imports System.Globalization.CultureInfo

Partial Public Class FormMEMORIALINCRA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finds the UTM northing and easting of the point by series in the longitude offset. It
    ''' recovers the footpoint latitude from that northing, then evaluates the convergence series
    ''' from the footpoint latitude and the easting.
    ''' </summary>
    Private Sub CALCULA_CONVERGENCIAX()
        Dim A1 As Double
        ' VLACM and VLOCM are parsed below as packed values of the form ±DD.MMSS, with the integer
        ' part in degrees, two digits of minutes and the rest as seconds.
        A1 = VLACM 'local
        Dim B1 As Double
        B1 = VLOCM 'local
        Dim D1 As Double
        ' The combo value is negated, so O1 - D1 is longitude plus the combo value. For example,
        ' longitude -48.5 with 45 in the combo gives -3.5 degrees.
        D1 = -Val(ComboBox4.Text)
        Dim P As Double
        Dim FatorGraus As Double
        Dim I1, J1, L1, O1 As Double
        Dim Q1, R1, M1, P1 As Double

        'INDICE ELLIPSOIDE DATUM E
        Dim DatumE, DatumP As Double 'matematica esferoidal
        ' Only IDATUM 0 to 3 set the semi-axes; any other value leaves both at zero.
        If IDATUM = 0 Then 'corrigo 08042011'WGS66
            DatumE = 6378160
            DatumP = 6356774.71919531
        End If
        If IDATUM = 1 Then 'corrigo 08042011'WGS72
            DatumE = 6378388
            DatumP = 6356911.94612795
        End If
        If IDATUM = 2 Then 'corrigo 08042011'WGS84
            DatumE = 6378137
            DatumP = 6356752.31424518
        End If
        If IDATUM = 3 Then 'corrigo 08042011'SIRGAS2000
            DatumE = 6378137
            DatumP = 6356752.31414
        End If

        Dim A, B, Exc, E2 As Double
        A = DatumE 'matematica esferoidal
        B = DatumP 'matematica esferoidal
        Exc = Sqrt(A ^ 2 - B ^ 2) / A
        E2 = Exc ^ 2

        Dim ExcB, ExcB2, ExcB4, ExcB6, ExcB8, ExcB10 As Double
        ExcB = Exc
        ExcB2 = ExcB ^ 2
        ExcB4 = ExcB ^ 4
        ExcB6 = ExcB ^ 6
        ExcB8 = ExcB ^ 8
        ExcB10 = ExcB ^ 10

        'DATUN
        Dim DatumM10, DatumM11, DatumM12, DatumM13, DatumM14, DatumM15 As Double ' instruction
        Dim ArcM10, ArcM11, ArcM12, ArcM13, ArcM14, ArcM15 As Double
        ' These are the series coefficients of meridian arc length in even powers of the
        ' eccentricity, used in the arc and footpoint expressions below.
        DatumM11 = 0.75 * ExcB2 + 0.9375 * ExcB4 + 1.025390625 * ExcB6 + 1.07666015625 * ExcB8 + 1.1103057861328125 * ExcB10
        ArcM11 = DatumM11 * A * (1 - E2) / 2
        DatumM10 = 1 + 0.75 * ExcB2 + 0.703125 * ExcB4 + 0.68359375 * ExcB6 + 0.67291259765625 * ExcB8 + 0.6661834716796875 * ExcB10
        ' ArcM10 is the arc length per degree of latitude. Multiplying it by FatorGraus (180/π)
        ' gives the length per radian.
        ArcM10 = DatumM10 * A * (1 - E2) * PI / 180
        FatorGraus = 180 / (Atan(1) * 4)

        'LONGITUDE
        If (B1 < 0) Then
            ' Int rounds toward minus infinity, so adding 1 truncates a negative value toward
            ' zero. For example, Int(-48.3015) is -49, which gives -48.
            I1 = 1 + Int(B1)
        Else
            I1 = Int(B1)
        End If
        J1 = (B1 - I1) * 100
        ' In the negative case the minutes are taken toward zero. For B1 = -48.3015, J1 = -30.15,
        ' L1 = -30/60 and the seconds give -15/3600, so O1 ≈ -48.504167.
        If (Int(J1) < 0 AndAlso Int(J1) <> J1) Then
            L1 = Int(J1 + 1) / 60
            O1 = I1 + L1 + ((J1 - (1 + Int(J1))) * 100 / 3600)
        Else
            L1 = Int(J1) / 60
            O1 = I1 + L1 + ((J1 - Int(J1)) * 100 / 3600)
        End If

        DatumM12 = 0.234375 * ExcB4 + 0.41015625 * ExcB6 + 0.538330078125 * ExcB8 + 0.63446044921875 * ExcB10
        DatumM13 = 0.068359375 * ExcB6 + 0.15380859375 * ExcB8 + 0.23792266845703125 * ExcB10
        DatumM14 = 0.01922607421875 * ExcB8 + 0.0528717041015625 * ExcB10
        DatumM15 = 0.00487518310546875 * ExcB10

        'LATITUDE
        If (A1 < 0) Then
            Q1 = 1 + Int(A1)
        Else
            Q1 = Int(A1)
        End If
        R1 = (A1 - Q1) * 100

        If (Int(R1) < 0 AndAlso Int(R1) <> R1) Then
            M1 = Int(R1 + 1) / 60
            P1 = Q1 + M1 + ((R1 - (1 + Int(R1))) * 100 / 3600)
        Else
            M1 = Int(R1) / 60
            P1 = Q1 + M1 + ((R1 - Int(R1)) * 100 / 3600)
        End If

        ' Repeats the longitude parse; XJB1 comes out equal to O1 and feeds the easting and
        ' sixth-order terms.
        Dim XJA1, XJB1, XJA1INTEIRO, XJA1DECIMAL As Double 'instuction 
        If (B1 < 0) Then
            XJA1INTEIRO = 1 + Int(B1)
        Else
            XJA1INTEIRO = Int(B1)
        End If
        XJA1DECIMAL = (B1 - XJA1INTEIRO) * 100
        If (Int(XJA1DECIMAL)) < 0 AndAlso Int(XJA1DECIMAL) <> XJA1DECIMAL Then
            XJA1 = Int(XJA1DECIMAL + 1) / 60
            XJB1 = XJA1INTEIRO + XJA1 + ((XJA1DECIMAL - (1 + Int(XJA1DECIMAL))) * 100) / 3600
        Else
            XJA1 = Int(XJA1DECIMAL) / 60
            XJB1 = XJA1INTEIRO + XJA1 + ((XJA1DECIMAL - Int(XJA1DECIMAL)) * 100) / 3600
        End If

        Dim Ni As Double
        Dim XJC1, XJC2, XJC12, XJC31, XJC32, XJC35 As Double
        ' Ni is the prime-vertical radius of curvature at latitude P1.
        Ni = A / Sqrt(1 - E2 * Sin(P1 * PI / 180) ^ 2)
        ' This is 0.9996 times the meridian arc from the equator to P1. The bracket is odd in
        ' latitude, so multiplying by Sign(P1) makes the arc positive in both hemispheres.
        XJC1 = 0.9996 * (A * (1 - E2) * (DatumM10 * (P1 * PI / 180) - (1 / 2) * DatumM11 * Sin(2 * RADIANOS(P1)) + (1 / 4) * DatumM12 * Sin(4 * RADIANOS(P1)) - (1 / 6) * DatumM13 * Sin(6 * RADIANOS(P1)) + (1 / 8) * DatumM14 * Sin(8 * RADIANOS(P1)) - (1 / 10) * DatumM15 * Sin(10 * RADIANOS(P1))) * Sign(P1)) 'instruction
        ' This is the second-order northing term. The longitude offset is turned into arcseconds
        ' and scaled by 0.0001, and the power of ten on the term compensates for that scaling.
        XJC2 = Ni * Sin(RADIANOS(P1 * Sign(P1))) * Cos(RADIANOS(P1 * Sign(P1))) * 2.35044305389E-11 / 2 * 99960000.0 * ((O1 - D1) * 3600 * 0.0001 * Sign((O1 - D1) * 3600 * 0.0001)) ^ 2 'instruction

        Dim EL2, EN2 As Double
        EL2 = Sqrt(DatumE ^ 2 - DatumP ^ 2) / DatumP 'instuction
        EN2 = EL2 ^ 2 'instuction

        Dim XPA1, XPB1, XPA1INTEIRO, XPA1DECIMAL As Double 'instuction 
        If (A1 < 0) Then
            XPA1INTEIRO = 1 + Int(A1)
        Else
            XPA1INTEIRO = Int(A1)
        End If
        XPA1DECIMAL = (A1 - XPA1INTEIRO) * 100
        If (Int(XPA1DECIMAL)) < 0 AndAlso Int(XPA1DECIMAL) <> XPA1DECIMAL Then
            XPA1 = Int(XPA1DECIMAL + 1) / 60
            XPB1 = XPA1INTEIRO + XPA1 + ((XPA1DECIMAL - (1 + Int(XPA1DECIMAL))) * 100 / 3600)
        Else
            XPA1 = Int(XPA1DECIMAL) / 60
            XPB1 = XPA1INTEIRO + XPA1 + ((XPA1DECIMAL - Int(XPA1DECIMAL)) * 100 / 3600)
        End If

        ' These are the fourth-order and, on the next line, sixth-order northing terms, built the
        ' same way from powers of the scaled longitude offset.
        XJC12 = 5.5245825495862E-22 * Ni * Sin(RADIANOS(P1 * Sign(P1))) * Cos(RADIANOS(P1 * Sign(P1))) ^ 3 / 24 * (5 - Tan(RADIANOS(P1 * Sign(P1))) ^ 2 + 9 * EN2 * Cos(RADIANOS(P1 * Sign(P1))) ^ 2 + 4 * EN2 ^ 2 * Cos(RADIANOS(P1 * Sign(P1))) ^ 4) * 0.9996 * 1.0E+16 * ((O1 - D1) * 3600 * 0.0001 * Sign((O1 - D1) * 3600 * 0.0001)) ^ 4 'instruction
        XJC31 = 1.29852166793243E-32 * Ni * (Sin(RADIANOS(XPB1 * Sign(XPB1))) * (Cos(RADIANOS(XPB1 * Sign(XPB1))) ^ 5 / 720) * (61 - 58 * Tan(RADIANOS(XPB1 * Sign(XPB1))) ^ 2 + Tan(RADIANOS(XPB1 * Sign(XPB1))) ^ 4 + 270 * EN2 * Cos(RADIANOS(XPB1 * Sign(XPB1))) ^ 2 - 330 * EN2 * Sin(RADIANOS(XPB1 * Sign(XPB1))) ^ 2) * 0.9996 * 1.0E+24) * (0.0001 * (D1 * Sign(D1) - XJB1 * Sign(XJB1)) * 3600 * Sign(0.0001 * (XJB1 * Sign(D1) - D1 * Sign(XJB1)) * 3600)) ^ 6
        XJC32 = XJC1 + XJC2 + XJC12 + XJC31
        ' Dividing the scaled northing by the arc per radian gives a first estimate of the
        ' footpoint latitude, in radians.
        XJC35 = XJC32 / (0.9996 * ArcM10 * FatorGraus)

        ArcM12 = DatumM12 * A * (1 - E2) / 4
        ArcM13 = DatumM13 * A * (1 - E2) / 6
        ArcM14 = DatumM14 * A * (1 - E2) / 8
        ArcM15 = DatumM15 * A * (1 - E2) / 10

        Dim DerM, CoefP, CoefS, CoefT, CoefU, CoefV, CoefW, CoefX, CoefY, CoefZ, CoefAA, CoefAD, DeltaFi As Double
        ' DerM is the derivative of the arc series at that estimate. The Coef values below reverse
        ' the series, and DeltaFi is the correction added to the estimate.
        DerM = ArcM10 * FatorGraus - 2 * ArcM11 * Cos(2 * XJC35) + 4 * ArcM12 * Cos(4 * XJC35) - 6 * ArcM13 * Cos(6 * XJC35) + 8 * ArcM14 * Cos(8 * XJC35) - 10 * ArcM15 * Cos(10 * XJC35)
        CoefP = -1 / DerM * (2 * ArcM11 * Sin(2 * XJC35) - 8 * ArcM12 * Sin(4 * XJC35) + 18 * ArcM13 * Sin(6 * XJC35))
        CoefS = -1 / DerM * (1.3333333333333333 * ArcM11 * Cos(2 * XJC35) - (10.666666666666666 * (ArcM12 * Cos(4 * XJC35)) + 36 * ArcM13 * Cos(6 * XJC35)))
        CoefT = -1 / DerM * (0.6666666666666666 * ArcM11 * Sin(2 * XJC35) + 10.666666666666666 * ArcM12 * Sin(4 * XJC35) - 54 * ArcM13 * Sin(6 * XJC35))
        CoefU = -1 / DerM * (0.26666666666666666 * ArcM11 * Cos(2 * XJC35) + 8.533333333333333 * ArcM12 * Cos(4 * XJC35) - 64.8 * ArcM13 * Cos(6 * XJC35))
        CoefX = CoefS + 2 * CoefP ^ 2
        CoefY = CoefT + 5 * CoefP * CoefS + 5 * CoefP ^ 3
        CoefZ = CoefU + 6 * CoefP * CoefT + 3 * CoefS ^ 2 + 21 * CoefP ^ 2 * CoefS + 14 * CoefP ^ 4
        CoefV = -1 / DerM * (0.26666666666666666 * ArcM11 * Sin(2 * XJC35) - 8.533333333333333 * ArcM12 * Sin(4 * XJC35) + 64.8 * ArcM13 * Sin(6 * XJC35))
        CoefW = CoefP
        CoefAA = (ArcM11 * Sin(2 * XJC35) - ArcM12 * Sin(4 * XJC35) + ArcM13 * Sin(6 * XJC35) - ArcM14 * Sin(8 * XJC35) + ArcM15 * Sin(10 * XJC35)) / DerM
        CoefAD = CoefV + 7 * (CoefP * CoefU + CoefS * CoefT) + 28 * (CoefP ^ 2 * CoefT + CoefP * CoefS ^ 2) + 84 * CoefP ^ 3 * CoefS + 42 * CoefP ^ 5
        DeltaFi = CoefAA + CoefW * CoefAA ^ 2 + CoefX * CoefAA ^ 3 + CoefY * CoefAA ^ 4 + CoefZ * CoefAA ^ 5 + CoefAD * CoefAA ^ 6

        Dim XJC36, XJC46, XJC66, XJC67 As Double
        ' XJC36, XJC46 and XJC66 are the first-, third- and fifth-order easting terms. Their sum
        ' XJC67 is the distance from the central meridian, with no false easting added.
        XJC36 = Ni * Cos(RADIANOS(XPB1 * Sign(XPB1))) * 4.84813681107636E-06 * 0.9996 * 10000 * ((XJB1 - D1) * 3600 * 0.0001 * Sign((XJB1 - D1) * 3600 * 0.0001)) ' instuction
        XJC46 = 1.13952694919095E-16 * Ni * (Cos(RADIANOS(XPB1 * Sign(XPB1))) ^ 3 / 6) * (1 - Tan(RADIANOS(XPB1 * Sign(XPB1))) ^ 2 + EN2 * Cos(RADIANOS(XPB1 * Sign(XPB1))) ^ 2) * 0.9996 * 1.0E+12 * (0.0001 * (D1 * Sign(D1) - XJB1 * Sign(XJB1)) * 3600) ^ 3 * Sign(0.0001 * (D1 * Sign(D1) - XJB1 * Sign(XJB1)) * 3600)
        XJC66 = 2.6783932024479E-27 * Ni * Cos(RADIANOS(XPB1 * Sign(XPB1))) ^ 5 / 120 * (5 - 18 * Tan(RADIANOS(XPB1 * Sign(XPB1))) ^ 2 + Tan(RADIANOS(XPB1 * Sign(XPB1))) ^ 4 + 14 * EN2 * Cos(RADIANOS(XPB1 * Sign(XPB1))) ^ 2 - 58 * EN2 * Sin(RADIANOS(XPB1 * Sign(XPB1))) ^ 2) * 0.9996 * 1.0E+20 * (0.0001 * (D1 * Sign(D1) - XJB1 * Sign(XJB1)) * 3600 * Sign(0.0001 * (D1 * Sign(D1) - XJB1 * Sign(XJB1)) * 3600)) ^ 5

        XJC67 = XJC36 + XJC46 + XJC66
        P = 0
        Dim EP2 As Double
        EP2 = 4.84813681E-06 'instruction

        Dim F2, G2, H2, I2, J2, K2, L2, Q2, R2, S2, T2, U2, V2, W2, X2 As Double
        ' F2 is the corrected footpoint latitude in radians, and G2 is the prime-vertical radius
        ' there.
        F2 = XJC35 + DeltaFi ' instruction
        G2 = A / (1 - E2 * Sin(F2) ^ 2) ^ 0.5
        H2 = Tan(F2)
        I2 = EN2 ^ 0.5 * Cos(F2)

        ' Each term is divided by EP2, so the convergence comes out in arcseconds. Q2 then
        ' converts the sum of the three terms to degrees.
        J2 = (2 + 5 * H2 ^ 2 + 3 * H2 ^ 4) * XJC67 ^ 5 * (Tan(F2) / (15 * G2 ^ 5 * EP2 * 0.9980015993601282)) 'instruction
        K2 = (1 + H2 ^ 2 - I2 ^ 2 - 2 * I2 ^ 4) * -1 * XJC67 ^ 3 * (Tan(F2) / (3 * G2 ^ 3 * EP2 * 0.9988004799360002)) 'instruction
        L2 = Tan(F2) / (G2 * EP2 * 0.9996) * XJC67 'instruction
        Q2 = (J2 + K2 + L2) / 3600

        ' Abs removes the sign, so R2 is never negative and S2 is always the floor.
        R2 = Abs(Q2)
        If (R2 < 0) Then
            S2 = 1 + Int(R2)
        Else
            S2 = Int(R2)
        End If
        T2 = (R2 - S2) * 60
        U2 = Int(T2)
        V2 = Abs(Int(T2) - T2) * 60
        W2 = V2 / 10000
        ' Packs the result as -(degrees + minutes/100 + seconds/10000), so it always carries a
        ' minus sign.
        X2 = -(U2 / 100 + S2 + W2)

        ' For Q2 = 0.5, X2 is -0.3 and the format gives "-00.300000". Characters 1–3 and 5–6 then
        ' build -00°30' before the seconds are appended.
        VCM = Format(X2, "#00.000000")
        VCM = Mid(VCM, 1, 3) + "°" + Mid(VCM, 5, 2) + "'" + Format((W2 * 10000), "00.00") + """ "
    End Sub
    ''' <summary>
    ''' Scale factor VFATORESCALA and meridian convergence VCM of the vertex CONVERTE_UTMGEO has just
    ''' converted (VLAD, VLOD), on the central meridian of ComboBox4 and the ellipsoid of IDATUM.
    ''' </summary>
    Private Sub CALCULA_CONVERGENCIA_FATORDEESCALA()
        ' These starting axes are kept for IDATUM 3 and any value not listed; IDATUM 2 changes
        ' only the semi-minor axis.
        Dim A As Double = 6378137, B As Double = 6356752.31414036
        If IDATUM = 0 Then A = 6378160 : B = 6356774.71919531
        If IDATUM = 1 Then A = 6378388 : B = 6356911.94612795
        If IDATUM = 2 Then B = 6356752.31424518
        ' DL is the offset from the central meridian in radians, found by adding the combo value
        ' as in CALCULA_CONVERGENCIAX.
        Dim DL As Double = RADIANOS(VLOD + Val(ComboBox4.Text))
        ' N2 is the second eccentricity squared times cos² of latitude.
        Dim C2 As Double = Cos(RADIANOS(VLAD)) ^ 2, N2 As Double = (A ^ 2 - B ^ 2) / B ^ 2 * C2
        ' G is the convergence in radians. It starts from the first-order value DL·sin(lat), and
        ' the bracket adds the higher-order corrections.
        Dim G As Double = DL * Sin(RADIANOS(VLAD)) * (1 + (DL ^ 2 * C2) / 3 * (1 + 3 * N2 + 2 * N2 ^ 2) + (DL ^ 2 * C2) ^ 2 / 15 * (2 - Tan(RADIANOS(VLAD)) ^ 2))
        VFATORESCALA = Format(FATOR_ESCALA(VLAD, VLOD + Val(ComboBox4.Text), A, B), "#0.00000000")
        VCM = FCDEGGMS(GRAUS(G), NCDA, "")
    End Sub
    ''' <summary>
    ''' UTM point scale factor at latitude FI, DL degrees from the central meridian, ellipsoid A/B.
    ''' </summary>
    Private Function FATOR_ESCALA(ByVal FI As Double, ByVal DL As Double, ByVal A As Double, ByVal B As Double) As Double
        ' W is (offset × cos lat)², T is tan² lat and C is e'² cos² lat.
        Dim W As Double = (RADIANOS(DL) * Cos(RADIANOS(FI))) ^ 2, T As Double = Tan(RADIANOS(FI)) ^ 2
        Dim EL2 As Double = (A ^ 2 - B ^ 2) / B ^ 2, C As Double = EL2 * Cos(RADIANOS(FI)) ^ 2
        ' On the central meridian W is 0 and the result is exactly 0.9996. At 3 degrees off on the
        ' equator it is about 1.00098.
        Return 0.9996 * (1 + (1 + C) * W / 2 + (5 - 4 * T + 42 * C + 13 * C ^ 2 - 28 * EL2) * W ^ 2 / 24 + (61 - 148 * T + 16 * T ^ 2) * W ^ 3 / 720)
    End Function
    ''' <summary>
    ''' Works out a local plane around the polygon's mean point. Each vertex is placed by its
    ''' distance and rotated azimuth from that point, both taken from UTM values, with distances
    ''' divided by the factor returned per vertex.
    ''' </summary>
    Private Sub CALCULA_LOCAL()
        Dim I As Integer
        Dim AA$, VERTICE$
        Dim Datu, Datup As Double
        Dim DN As Integer
        PI = 3.14159265358979


        'INDICE ELLIPSOIDE DATUM E
        AA$ = "*"
        If IDATUM = 0 Then 'corrigo 08042011'WGS66
            Datu = 6378160
            Datup = 6356774.71919531
        End If
        If IDATUM = 1 Then 'corrigo 08042011'WGS72
            Datu = 6378388
            Datup = 6356911.94612795
        End If
        If IDATUM = 2 Then 'corrigo 08042011'WGS84
            Datu = 6378137
            Datup = 6356752.31424518
        End If
        If IDATUM = 3 Then 'corrigo 08042011'SIRGAS2000
            AA$ = "SIRGAS2000"
            Datu = 6378137
            Datup = 6356752.31414
        End If

        'MERIDIANO CENTRAL
        DN = Val(ComboBox4.Text) * -1

        ' MEDIA DAS COORDENADAS
        'Formulas para apresentar o valor da Media das coordenadas
        Dim SOMADX, SOMADY, SOMADZ As Double ' matematica esferoidal
        Dim XNCO As Integer
        SOMADX = 0
        SOMADY = 0
        SOMADZ = 0
        ' Only the first XNPT-1 points enter the mean and the loop, yet sides run to point I+1.
        ' This suits a list whose last point repeats the first.
        XNCO = XNPT - 1
        For I = 0 To XNCO - 1
            SOMADX = SOMADX + Val(XCOORDX(I))
            SOMADY = SOMADY + Val(XCOORDY(I))
            SOMADZ = SOMADZ + Val(XCOORDZ(I))
        Next I
        VERTICE = "BASE"
        Dim DMC1, DMC2, DMC3 As Double 'CONPLEMENTAR
        DMC1 = SOMADX / Val(XNCO)
        DMC2 = SOMADY / Val(XNCO)
        DMC3 = SOMADZ / Val(XNCO)


        Dim DTLX, DTLY As Double 'local
        Dim OPCAO As Integer 'local
        Dim DMC6 As Double 'complemento
        ' The local origin is placed at 150000 east, 250000 north, so the mean point lands there.
        DTLX = 150000
        DTLY = 250000
        OPCAO = 1 'automatico
        If OPCAO = 1 Then DMC6 = DMC3

        Dim XJC107, XJC108, XJC109 As Double
        CALCULA_LOCAL_AUXILIAR_BASE(AA$, Datu, Datup, DN, VERTICE, DMC1, DMC2, DMC3, XJC107, XJC108, XJC109)

        Dim Z_rumoBY As Double
        Dim Z_rumoTL As Double
        Dim SomaY As Double
        Dim Z_DistUTM As Double
        Dim Z_DistTL As Double
        Dim Z_rumoUTM As Double
        Dim Z_rumoBYA As Double
        Dim Z_euUTM As Double

        'LOOP
        Dim X3TLX1, X3TLY1 As Double
        Dim X3TLX3, X3TLY3 As Double
        Dim XJC109Y As Double
        Dim VERTICEY As String

        Dim Z_rumoUTMGR As Integer
        Dim Z_rumoUTMMN As Integer
        Dim Z_rumoUTMSG As Double
        Dim Z_rumoBYGR As Integer
        Dim Z_rumoBYMN As Integer
        Dim Z_rumoBYSG As Double

        SomaY = 0

        Dim XCOORDTLXY(9999), XCOORDTLYK(9999) As Double

        For I = 0 To XNCO - 1 'local
            VERTICEY = XPONTO(I)
            X3TLX1 = Val(XCOORDX(I))
            X3TLY1 = Val(XCOORDY(I))
            ' XJC109Y is the per-vertex divisor applied to both the mean-point distance and the
            ' side length.
            CALCULA_LOCAL_AUXILIAR_COORD(AA$, Datu, Datup, DN, VERTICE, DMC1, DMC2, DMC3, XJC107, XJC108, VERTICEY, X3TLX1, X3TLY1, XJC109Y)
            X3TLX3 = Val(XCOORDX(I + 1)) 'local
            X3TLY3 = Val(XCOORDY(I + 1)) 'local
            Z_DistUTM = Sqrt((X3TLY3 - X3TLY1) ^ 2 + (X3TLX3 - X3TLX1) ^ 2)
            If (X3TLX3 - X3TLX1) < 0 Then
                ' Converts the math angle to an azimuth from north. dx > 0 gives 360–540 and dx <
                ' 0 gives 540–720, so one subtraction of 360 always lands in 0–360. For example,
                ' dx = 1, dy = 1 gives 405, which becomes 45.
                Z_rumoBY = 450 - GRAUS(Atan((X3TLY3 - X3TLY1) / (X3TLX3 - X3TLX1))) + 180
            Else
                Z_rumoBY = 450 - GRAUS(Atan((X3TLY3 - X3TLY1) / (X3TLX3 - X3TLX1)))
            End If
            If Z_rumoBY >= 360 Then Z_rumoBY = Z_rumoBY - 360
            ' XJC109 rotates the UTM azimuth into the local grid. Only a negative sum is wrapped.
            If OPCAO = 1 Then If Z_rumoBY + XJC109 < 0 Then Z_rumoTL = Z_rumoBY + XJC109 + 360 Else Z_rumoTL = Z_rumoBY + XJC109
            Z_DistTL = Sqrt((DMC2 - X3TLY1) ^ 2 + (DMC1 - X3TLX1) ^ 2)
            If (X3TLX1 - DMC1) < 0 Then
                ' This is the azimuth from the mean point to the vertex. Acos gives 0–180, and it
                ' is mirrored to 360 minus that angle when the vertex lies west of the mean.
                Z_rumoUTM = 360 - GRAUS(Acos((X3TLY1 - DMC2) / Z_DistTL))
            Else
                Z_rumoUTM = GRAUS(Acos((X3TLY1 - DMC2) / Z_DistTL))
            End If
            Z_rumoUTMGR = Int(Z_rumoUTM * Sign(Z_rumoUTM)) * Sign(Z_rumoUTM)
            Z_rumoUTMMN = Int(((Z_rumoUTM * Sign(Z_rumoUTM)) - (Int(Z_rumoUTM * Sign(Z_rumoUTM)))) * 60)
            Z_rumoUTMSG = ((((Z_rumoUTM * Sign(Z_rumoUTM)) - (Int(Z_rumoUTM * Sign(Z_rumoUTM)))) * 60 - Int(((Z_rumoUTM * Sign(Z_rumoUTM)) - (Int(Z_rumoUTM * Sign(Z_rumoUTM)))) * 60)) * 60)
            If OPCAO = 1 Then If Z_rumoUTM + XJC109 < 0 Then Z_rumoBYA = Z_rumoUTM + XJC109 + 360 Else Z_rumoBYA = Z_rumoUTM + XJC109

            Z_rumoBYGR = Int(Z_rumoBYA * Sign(Z_rumoBYA)) * Sign(Z_rumoBYA)
            Z_rumoBYMN = Int(((Z_rumoBYA * Sign(Z_rumoBYA)) - (Int(Z_rumoBYA * Sign(Z_rumoBYA)))) * 60)
            Z_rumoBYSG = ((((Z_rumoBYA * Sign(Z_rumoBYA)) - (Int(Z_rumoBYA * Sign(Z_rumoBYA)))) * 60 - Int(((Z_rumoBYA * Sign(Z_rumoBYA)) - (Int(Z_rumoBYA * Sign(Z_rumoBYA)))) * 60)) * 60)
            '
            ' MONTAR COORDENADAS ESGOC
            '
            Dim DMC4, DMC5 As Double
            ' The mean-point distance is divided by the vertex factor, then laid off along the
            ' rotated azimuth from the local origin.
            Z_euUTM = Z_DistTL / XJC109Y
            DMC4 = Sin(RADIANOS(Z_rumoBYA)) * Z_euUTM + DTLX
            DMC5 = Cos(RADIANOS(Z_rumoBYA)) * Z_euUTM + DTLY
            '   Gride TL
            XCOORDTLXY(I) = DMC4
            XCOORDTLYK(I) = DMC5
            ' NCDC picks 0 to 6 decimals; any other value leaves the text entry unchanged. NCDD
            ' works the same way for the distances below.
            If NCDC = 0 Then XCOORDTLX(I) = XCOORDTLXY(I).ToString("F0")
            If NCDC = 1 Then XCOORDTLX(I) = XCOORDTLXY(I).ToString("F1")
            If NCDC = 2 Then XCOORDTLX(I) = XCOORDTLXY(I).ToString("F2")
            If NCDC = 3 Then XCOORDTLX(I) = XCOORDTLXY(I).ToString("F3")
            If NCDC = 4 Then XCOORDTLX(I) = XCOORDTLXY(I).ToString("F4")
            If NCDC = 5 Then XCOORDTLX(I) = XCOORDTLXY(I).ToString("F5")
            If NCDC = 6 Then XCOORDTLX(I) = XCOORDTLXY(I).ToString("F6")
            If NCDC = 0 Then XCOORDTLY(I) = XCOORDTLYK(I).ToString("F0")
            If NCDC = 1 Then XCOORDTLY(I) = XCOORDTLYK(I).ToString("F1")
            If NCDC = 2 Then XCOORDTLY(I) = XCOORDTLYK(I).ToString("F2")
            If NCDC = 3 Then XCOORDTLY(I) = XCOORDTLYK(I).ToString("F3")
            If NCDC = 4 Then XCOORDTLY(I) = XCOORDTLYK(I).ToString("F4")
            If NCDC = 5 Then XCOORDTLY(I) = XCOORDTLYK(I).ToString("F5")
            If NCDC = 6 Then XCOORDTLY(I) = XCOORDTLYK(I).ToString("F6")
            '
            '======================================================================
            Z_DistTL = Z_DistUTM / XJC109Y
            ' Z_DistTL now holds the side length rather than the mean-point distance, and the
            ' perimeter accumulates it.
            SomaY = SomaY + Z_DistTL
            If NCDD = 0 Then XDISTUTM(I) = Z_DistUTM.ToString("F0")
            If NCDD = 1 Then XDISTUTM(I) = Z_DistUTM.ToString("F1")
            If NCDD = 2 Then XDISTUTM(I) = Z_DistUTM.ToString("F2")
            If NCDD = 3 Then XDISTUTM(I) = Z_DistUTM.ToString("F3")
            If NCDD = 4 Then XDISTUTM(I) = Z_DistUTM.ToString("F4")
            If NCDD = 5 Then XDISTUTM(I) = Z_DistUTM.ToString("F5")
            If NCDD = 6 Then XDISTUTM(I) = Z_DistUTM.ToString("F6")
            If NCDD = 0 Then XDISTTL(I) = Z_DistTL.ToString("F0")
            If NCDD = 1 Then XDISTTL(I) = Z_DistTL.ToString("F1")
            If NCDD = 2 Then XDISTTL(I) = Z_DistTL.ToString("F2")
            If NCDD = 3 Then XDISTTL(I) = Z_DistTL.ToString("F3")
            If NCDD = 4 Then XDISTTL(I) = Z_DistTL.ToString("F4")
            If NCDD = 5 Then XDISTTL(I) = Z_DistTL.ToString("F5")
            If NCDD = 6 Then XDISTTL(I) = Z_DistTL.ToString("F6")
            XAZMUTM(I) = FCDEGGMS(Z_rumoBY, NCDA, "")
            XAZMTL(I) = FCDEGGMS(Z_rumoTL, NCDA, "")
        Next I
        ' The closing entry at index XNCO copies vertex 0, so the shoelace sum returns to the
        ' start.
        XPERILOCAL = SomaY.ToString("F3")
        XCOORDTLXY(XNCO) = XCOORDTLXY(0)
        XCOORDTLYK(XNCO) = XCOORDTLYK(0)
        XCOORDTLX(XNCO) = XCOORDTLXY(0).ToString("F3")
        XCOORDTLY(XNCO) = XCOORDTLYK(0).ToString("F3")
        '
        'CALCULO DA AREA LOCAL
        '
        SOMADX = 0
        SOMADY = 0
        ' This is the shoelace sum. On the last pass it reads slot XNCO+1, which is still zero, so
        ' that pass adds nothing.
        For I = 0 To XNCO
            SOMADX = SOMADX + XCOORDTLXY(I) * XCOORDTLYK(I + 1)
            SOMADY = SOMADY + XCOORDTLYK(I) * XCOORDTLXY(I + 1)
        Next I
        ' For a 10 m square the half-sum is 100, which gives 100 m² and 0.01 ha.
        XAREALOCM2 = Abs(((SOMADX - SOMADY) / 2) / 1).ToString("F5")
        XAREALOCHA = Abs(((SOMADX - SOMADY) / 2) / 10000).ToString("F5")
    End Sub

End Class
