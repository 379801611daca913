' Computes the grid (meridian) convergence and UTM scale factor of a point and formats angles and
' traverse azimuths as degree-minute-second text. The calculation routines read shared form state:
' Latitude, Longitude, CentralMeridian, IDATUM, _utmX/_utmY and the hemisphere in ComboBox3. They
' write their results as text into VCM (convergence) and VFATORESCALA (scale factor).
' CALCULA_CONVERGENCIA_FATORDEESCALA takes its central meridian from the 6° zone of the longitude.
' CALCULA_FATOR_ESCALAX and CALCULA_CONVERGENCIAX use CentralMeridian, which the ComboBox4 handler
' keeps equal to that box's text. ComputeAzimuth and ComputeAzimuthX turn consecutive
' XCOORDX/XCOORDY points into bearings through FormatDegreesMinutesSeconds.
Partial Public Class FormMEMORIALGERAL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Spherical approximation: the scale factor is k0/sqrt(1-(cos φ·sin Δλ)²) and the convergence
    ''' is Δλ·sin φ, with Δλ taken from the centre of the 6° zone containing the longitude. Only
    ''' magnitudes of Latitude and Longitude are used; ComboBox3 supplies the latitude sign, and the
    ''' longitude is always made negative.
    ''' </summary>
    Private Sub CALCULA_CONVERGENCIA_FATORDEESCALA()

        Dim A2, B2, C2, D2, E2, F2, G2, H2 As String
        Dim LAT1, LONG1, LAT, [LONG] As Double
        Dim NNCM, NECM, LAMDA0LON, ZONAUTM As Integer
        Dim TRX, ND, LATABS, LATG, LATM1, LATM, LATS, NE, LONGABS, LONGG, LONGM1, LONGM, LONGS, VCM2 As Double
        Dim ASENOUTM As String

        Dim VZ As Double
        Dim VSGRAU, VSMIN, VSSEG As String

        ' Splits the magnitude of the decimal latitude into degree, minute and second strings; the
        ' second string is rounded to five decimals.
        VZ = Latitude
        VSGRAU = CStr(Math.Abs(Fix(VZ)))
        VSMIN = CStr(Math.Abs(Fix((VZ - Fix(VZ)) * 60)))
        VSSEG = Format(Math.Abs(((VZ - Fix(VZ)) * 60 - Fix((VZ - Fix(VZ)) * 60)) * 60), "00.00000")
        A2 = VSGRAU
        B2 = VSMIN.PadLeft(2, "0")
        C2 = Fix(Val(VSSEG)).ToString.PadLeft(2, "0")
        D2 = Val(VSSEG).ToString
        ' D2 keeps the five-digit fraction of the seconds, so the packed value below holds seconds
        ' to 1e-5.
        D2 = Fix((Val(D2) - Fix(Val(C2))) * 100000.0).ToString.PadLeft(5, "0")

        VZ = Longitude
        VSGRAU = CStr(Math.Abs(Fix(VZ)))
        VSMIN = CStr(Math.Abs(Fix((VZ - Fix(VZ)) * 60)))
        VSSEG = Format(Math.Abs(((VZ - Fix(VZ)) * 60 - Fix((VZ - Fix(VZ)) * 60)) * 60), "00.00000")
        E2 = VSGRAU
        F2 = VSMIN.PadLeft(2, "0")
        G2 = Fix(Val(VSSEG)).ToString.PadLeft(2, "0")
        H2 = Val(VSSEG).ToString
        H2 = Fix((Val(H2) - Fix(Val(G2))) * 100000.0).ToString.PadLeft(5, "0")

        ' Packs each angle as degrees.MMSSfffff. For a latitude of 15.5 the parts are "15", "30",
        ' "00", "00000", so LAT1 is 15.3.
        LAT1 = Val(A2 & "." & B2 & C2 & D2)
        LONG1 = Val(E2 & "." & F2 & G2 & H2)

        Dim HEMIS As Boolean
        HEMIS = True
        ' The longitude is always negated, so every point is treated as west of Greenwich.
        LONG1 = LONG1 * (-1)
        Dim HEM As Boolean = False
        '-----------------------------------------------------------------------
        If ComboBox3.Text = "N" Then
            LAT1 = LAT1
        End If
        If ComboBox3.Text = "S" Then
            LAT1 = LAT1 * (-1)
        End If
        ' Unpacks the DD.MMSS values back to decimal degrees, carrying the sign in ND/NE so Int
        ' works on positive magnitudes.
        ND = Math.Sign(LAT1)
        LATABS = LAT1 * ND
        LATG = Int(LATABS)
        LATM1 = (LATABS - LATG) * 100
        LATM = Int(LATM1)
        LATS = (LATM1 - LATM) * 100

        NE = Math.Sign(LONG1)
        LONGABS = LONG1 * NE
        LONGG = Int(LONGABS)
        LONGM1 = (LONGABS - LONGG) * 100
        LONGM = Int(LONGM1)
        LONGS = (LONGM1 - LONGM) * 100
        '----------------------------------------------------------------------------
        LAT = (LATG + LATM / 60 + LATS / 3600) * ND
        [LONG] = (LONGG + LONGM / 60 + LONGS / 3600) * NE
        '----------------------------------------------------------------------------
        NNCM = Int([LONG] / 6) * 6 + 3
        NECM = Int(NNCM / 6) + 31
        LAMDA0LON = NNCM
        '----------------------------------------------------------------------------
        ZONAUTM = Int(LAMDA0LON / 6) + 31
        Dim K0 As Double = 0.9996
        Dim XUM As Double = 1
        Dim COSLATR As Double = Math.Cos(RADIANOS(LAT))
        ' On the central meridian sin 0 = 0, so TRX is exactly K0 = 0.9996; it grows with distance
        ' from the meridian.
        TRX = K0 / Math.Sqrt(XUM - (COSLATR * Math.Sin(RADIANOS([LONG] - LAMDA0LON))) ^ 2)
        ' Convergence in decimal degrees. For Δλ = -3 and LAT = -30, sin(-30°) = -0.5 gives +1.5,
        ' later shown as +1°30'00.000".
        VCM2 = ([LONG] - LAMDA0LON) * Math.Sin(RADIANOS(LAT))
        If VCM2 < 0 Then
            ASENOUTM = "-"
        Else
            ASENOUTM = "+"
        End If
        '----------------------------------------------------------------------------
        VZ = VCM2
        ' Math.Abs drops the sign here, which is why ASENOUTM was set first and is prefixed to
        ' VCM.
        VSGRAU = CStr(Math.Abs(Fix(VZ)))
        VSMIN = CStr(Math.Abs(Fix((VZ - Fix(VZ)) * 60)))
        VSSEG = Format(Math.Abs(((VZ - Fix(VZ)) * 60 - Fix((VZ - Fix(VZ)) * 60)) * 60), "00.000")
        CarrySeconds(VSGRAU, VSMIN, VSSEG)
        VCM = ASENOUTM & VSGRAU & "°" & VSMIN & "'" & VSSEG & """" & " "

        VFATORESCALA = Format(TRX, "#0.00000000")

    End Sub
    ''' <summary>
    ''' Inverse UTM from _utmX/_utmY. It finds the footpoint latitude, then the latitude and the
    ''' longitude offset from CentralMeridian, and stores the resulting point scale factor YM02 in
    ''' VFATORESCALA.
    ''' </summary>
    Private Sub CALCULA_FATOR_ESCALAX()

        Pi = 3.14159265358979

        Dim REQUADOR As Double

        ' Semi-major axis selected by IDATUM; the flattening EPS below is the same for every
        ' datum.
        If IDATUM = 0 Then REQUADOR = 6378160
        If IDATUM = 1 Then REQUADOR = 6378388
        If IDATUM = 2 Then REQUADOR = 6378137
        If IDATUM = 3 Then REQUADOR = 6378137

        Dim EPS As Double = 0.003352891869237217  '-EPS -> ACHATAMENTO DA ELIPSOIDE
        Dim VSY1 As Double
        Dim VSX1 As Double = Val(_utmX)
        VSY1 = Val(_utmY)

        ' CentralMeridian is entered as a positive number and negated, matching the west-negative
        ' convention.
        Dim XM01 As Double = Val(CentralMeridian) * (-1)
        ' UTM false northing, subtracted only in the southern hemisphere (ComboBox3 set to "S").
        Dim YM01 As Double = If(ComboBox3.Text = "S", 10000000, 0)
        '----------------------------------------------------------------------------------------------------------------
        Dim ZONA0 As Double = 500000
        Dim KE As Double = 0.9996
        ' Series coefficients derived from the flattening, used to turn meridian distance into
        ' latitude.
        Dim CA0 As Double = (2 / EPS - 1) ^ (-1)
        Dim CA1 As Double = 1 + 3 * CA0 * (-1 + 1.75 * CA0 * (1 - CA0 / 0.79))
        Dim CA01 As Double = 1 - CA1 + 0.0000000004
        Dim CC1 As Double = 3 * CA0 * (1 - CA0 / 0.269)
        Dim CB1 As Double = 1.88 * CC1
        ' Northing measured from the false origin, divided by KE and the scaled ellipsoid size,
        ' gives a first latitude estimate in radians.
        Dim RI As Double = (VSY1 - YM01) * (1 - EPS) / (KE * CA1 * REQUADOR)
        Dim SENZ1 As Double = Math.Cos(RI) ^ 2
        ' XP refines RI into the footpoint latitude with a series in cos²(RI); SENZ and T are its
        ' tangent and tangent squared.
        Dim XP As Double = RI + CA01 * SENZ1 * Math.Tan(RI) * (1 + CC1 * SENZ1 * (1 + CB1 * SENZ1))
        Dim SENZ As Double = Math.Tan(XP)
        Dim T As Double = SENZ ^ 2
        ' EG is the squared eccentricity from the flattening; N1 is the second eccentricity
        ' squared times cos² of the footpoint latitude.
        Dim EG As Double = 2 * EPS - EPS ^ 2
        Dim W1 As Double = EG / (1 - EG)
        Dim N1 As Double = W1 * Math.Cos(XP) ^ 2
        Dim NR As Double = Math.Sqrt(1 + N1)
        ' CL is the easting offset from the 500000 m false easting, made dimensionless by the
        ' radius, KE and NR.
        Dim CL As Double = NR * (1 - EPS) * (VSX1 - ZONA0) / (REQUADOR * KE)
        Dim CL2 As Double = CL ^ 2
        Dim DCY As Double
        Dim D1 As Double = SENZ * CL2 / 2
        Dim D2 As Double = T * (1 - N1 * (2 + 3 * N1)) + N1 * (2 - N1)
        Dim D3 As Double = 4 + 3 * T * (2 + T)
        ' DCY is the series correction from footpoint latitude to the point's latitude; it is
        ' negative for any nonzero easting offset in the northern hemisphere.
        DCY = D1 * (-1 - N1 + CL2 / 12 * (5 + 3 * D2 - CL2 / 2 * D3))
        '----------------------------------------------------------------------------------------------------
        Dim DS As Double
        Dim D4 As Double = 1 + 2 * T + N1 - CL2 / 20 * (5.5 + 4 * T * (7 + 6 * T))
        ' DS is the longitude difference from the central meridian in radians; it is added to the
        ' meridian in radians to give XM02.
        DS = CL / Math.Cos(XP) * (1 - CL2 / 6 * D4)
        '----------------------------------------------------------------------------------------------------
        Dim WP As Double = XP + DCY
        Dim XM02, F8, YM02, A6, A5, D12 As Double
        Dim TP As Double = Math.Sin(WP)
        XM02 = Pi * XM01 / 180 + DS
        Dim CWP As Double = Math.Cos(WP)
        F8 = DS * TP + DS ^ 3 / 3 * TP * CWP ^ 2 * (1 + 3 * N1 + 2 * N1 ^ 2) + DS ^ 5 / 15 * TP * CWP ^ 4 * (2 - T)
        ' Scale factor as KE times a series in DS·cos(WP). At DS = 0 it is exactly 0.9996,
        ' formatted as "0.99960000".
        YM02 = KE * (1 + DS ^ 2 * CWP ^ 2 / 2 * (1 + N1) + DS ^ 4 * CWP ^ 4 / 24 * (5 - 4 * T + 14 * N1 + 13 * N1 ^ 2 - 28 * T * N1 + 4 * N1 ^ 3 - 48 * T * N1 ^ 2 - 24 * T * N1 ^ 3) + DS ^ 6 * CWP ^ 6 / 720 * (61 - 148 * T + 16 * T ^ 2))
        A5 = 1 + N1 + DS ^ 2 * CWP ^ 2 / 12 * (5 - 4 * T + 42 * N1 + 13 * N1 ^ 2)
        A6 = KE * (1 + DS ^ 2 * CWP ^ 2 / 2 * A5)
        D12 = YM02 - A6

        VFATORESCALA = Format(YM02, "#0.00000000")

    End Sub
    ''' <summary>
    ''' ByRef parameters are never assigned, so callers' variables are unchanged; passing
    ''' expressions is allowed. 4·Atan(1) gives π.
    ''' </summary>
    Private Function RADIANOS(ByRef ANGG As Double) As Double
        RADIANOS = ANGG * (4 * Math.Atan(1) / 180)
    End Function
    Private Function GRAUS(ByRef ANGR As Double) As Double
        GRAUS = ANGR * (180 / (4 * Math.Atan(1)))
    End Function
    ''' <summary>
    ''' Convergence by the series method. Latitude and Longitude are read here as packed DD.MMSS
    ''' values. The code builds the grid northing (DYT) and easting (DXT) relative to the central
    ''' meridian, then inverts the meridian arc to get the footpoint latitude FIF. The convergence
    ''' is a three-term series in DXT at FIF, written into VCM.
    ''' </summary>
    Private Sub CALCULA_CONVERGENCIAX()

        Dim LAT As Double = Latitude
        Dim LON As Double = Longitude
        Dim DCM As Double
        Dim XM0 As Double = Val(CentralMeridian) * (-1)
        Dim CONVF, RO, K1G, FI0G, FI1R, K2, FI1, SEN1, DER, K3, FI2, Q1, K4, FI, Q2, Q3, Q4, Q5, R1, R2, R3, R4, DF As Double
        Dim SAS, BSAS As Double

        'PARÂMETROS DE DIFERENTES ELIPSOIDES
        If IDATUM = 0 Then
            ' Semi-major (SAS) and semi-minor (BSAS) axes per datum; the eccentricities are
            ' derived from these.
            SAS = 6378160
            BSAS = 6356774.71919531
        End If
        If IDATUM = 1 Then
            SAS = 6378388
            BSAS = 6356911.94612795
        End If
        If IDATUM = 2 Then
            SAS = 6378137
            BSAS = 6356752.31424518
        End If
        If IDATUM = 3 Then
            SAS = 6378137
            BSAS = 6356752.31
        End If

        Dim R5, DFI, FIF, NF, TF As Double
        Dim RA As Double = SAS
        Dim RB As Double = BSAS
        ' E1 is the first eccentricity; E2, computed later, divides by the minor axis instead.
        Dim E1 As Double = Math.Sqrt(RA ^ 2 - RB ^ 2) / RA
        Dim E1Q As Double = E1 ^ 2
        Dim E2, E2Q, A1C, B1C, ETAF, C5T, CA, CB, CC, CD, CE, CF, C2C, C3C, C3T, C1T As Double
        Dim EX As Double = E1
        Dim EX2 As Double = EX ^ 2
        Dim EX4 As Double = EX ^ 4
        Dim EX6 As Double = EX ^ 6
        Dim EX8 As Double = EX ^ 8
        Dim EX10 As Double = EX ^ 10

        ' Coefficients of the meridian arc series in powers of the eccentricity; A1C is the arc
        ' per degree of latitude.
        CB = 0.75 * EX2 + 0.9375 * EX4 + 1.025390625 * EX6 + 1.07666015625 * EX8 + 1.1103057861328125 * EX10
        B1C = CB * RA * (1 - E1Q) / 2
        CA = 1 + 0.75 * EX2 + 0.703125 * EX4 + 0.68359375 * EX6 + 0.67291259765625 * EX8 + 0.6661834716796875 * EX10
        A1C = CA * RA * (1 - E1Q) * Pi / 180
        RO = 180 / (Math.Atan(1) * 4)

        ' Unpacks DD.MMSS, truncating toward zero. For LON = -47.3050: K1G = -47, K2 = -30.5, K3 =
        ' -0.5, K4 = -47.5 - 50/3600 = -47.51389.
        If LON < 0 Then
            K1G = 1 + Int(LON)
        Else
            K1G = Int(LON)
        End If
        K2 = (LON - K1G) * 100
        ' Int floors, so negative minutes with a fraction need Int(K2+1) to get the minutes toward
        ' zero; the remaining fraction is the seconds·100.
        If Int(K2) < 0 AndAlso Int(K2) <> K2 Then
            K3 = Int(K2 + 1) / 60
            K4 = K1G + K3 + (K2 - (1 + Int(K2))) * 100 / 3600
        Else
            K3 = Int(K2) / 60
            K4 = K1G + K3 + (K2 - Int(K2)) * 100 / 3600
        End If

        CC = 0.234375 * EX4 + 0.41015625 * EX6 + 0.538330078125 * EX8 + 0.63446044921875 * EX10
        CD = 0.068359375 * EX6 + 0.15380859375 * EX8 + 0.23792266845703125 * EX10
        CE = 0.01922607421875 * EX8 + 0.0528717041015625 * EX10
        CF = 0.00487518310546875 * EX10

        ' The latitude is unpacked the same way; FIB below repeats this for the same value.
        If LAT < 0 Then
            FI0G = 1 + Int(LAT)
        Else
            FI0G = Int(LAT)
        End If
        FI1 = (LAT - FI0G) * 100
        If Int(FI1) < 0 AndAlso Int(FI1) <> FI1 Then
            FI2 = Int(FI1 + 1) / 60
            FI = FI0G + FI2 + (FI1 - (1 + Int(FI1))) * 100 / 3600
        Else
            FI2 = Int(FI1) / 60
            FI = FI0G + FI2 + (FI1 - Int(FI1)) * 100 / 3600
        End If

        Dim C4C, C5C, CONV, CONVA, CONVG, CONVM0, CONVM, CONVS, CONVS1, CONV7, FIB0G, FIB1, FIB2, FIB, DY1, DY2, DY3, DX1, DX2, DY4, DX3, DYT, DXT, VLOC01G As Double
        ' kk2G is the longitude unpacked the same way as K4.
        If LON < 0 Then
            VLOC01G = 1 + Int(LON)
        Else
            VLOC01G = Int(LON)
        End If
        Dim VLOC0440G As Double = (LON - VLOC01G) * 100
        Dim kk1G, kk2G As Double
        If Int(VLOC0440G) < 0 AndAlso Int(VLOC0440G) <> VLOC0440G Then
            kk1G = Int(VLOC0440G + 1) / 60
            kk2G = VLOC01G + kk1G + (VLOC0440G - (1 + Int(VLOC0440G))) * 100 / 3600
        Else
            kk1G = Int(VLOC0440G) / 60
            kk2G = VLOC01G + kk1G + (VLOC0440G - Int(VLOC0440G)) * 100 / 3600
        End If

        ' NRAIO is the prime-vertical radius of curvature at FI.
        Dim NRAIO As Double = RA / Math.Sqrt(1 - E1Q * Math.Sin(FI * Pi / 180) ^ 2)
        ' Meridian arc length to the latitude, scaled by 0.9996; the Math.Sign(FI) factor keeps
        ' the arc's sign for southern latitudes.
        DY1 = 0.9996 * (RA * (1 - E1Q) * (CA * (FI * Pi / 180) - 0.5 * CB * Math.Sin(2 * RADIANOS(FI)) + 0.25 * CC * Math.Sin(4 * RADIANOS(FI)) - 0.16666666666666666 * CD * Math.Sin(6 * RADIANOS(FI)) + 0.125 * CE * Math.Sin(8 * RADIANOS(FI)) - 0.1 * CF * Math.Sin(10 * RADIANOS(FI))) * Math.Sign(FI))
        ' (K4 - XM0)·3600·0.0001 is the longitude difference in units of 10000 arc-seconds, made a
        ' magnitude with Math.Sign. DY2 to DY4 are the higher northing terms in that quantity.
        ' DY4, DX2 and DX3 build the difference from |XM0| - |kk2G|.
        DY2 = NRAIO * Math.Sin(RADIANOS(FI * Math.Sign(FI))) * Math.Cos(RADIANOS(FI * Math.Sign(FI))) * 2.35044305389E-11 / 2 * 99960000.0 * ((K4 - XM0) * 3600 * 0.0001 * Math.Sign((K4 - XM0) * 3600 * 0.0001)) ^ 2
        E2 = Math.Sqrt(RA ^ 2 - RB ^ 2) / RB
        E2Q = E2 ^ 2

        If LAT < 0 Then
            FIB0G = 1 + Int(LAT)
        Else
            FIB0G = Int(LAT)
        End If
        FIB1 = (LAT - FIB0G) * 100
        If Int(FIB1) < 0 AndAlso Int(FIB1) <> FIB1 Then
            FIB2 = Int(FIB1 + 1) / 60
            FIB = FIB0G + FIB2 + (FIB1 - (1 + Int(FIB1))) * 100 / 3600
        Else
            FIB2 = Int(FIB1) / 60
            FIB = FIB0G + FIB2 + (FIB1 - Int(FIB1)) * 100 / 3600
        End If

        DY3 = 5.5245825495862E-22 * NRAIO * Math.Sin(RADIANOS(FI * Math.Sign(FI))) * Math.Cos(RADIANOS(FI * Math.Sign(FI))) ^ 3 / 24 * (5 - Math.Tan(RADIANOS(FI * Math.Sign(FI))) ^ 2 + 9 * E2Q * Math.Cos(RADIANOS(FI * Math.Sign(FI))) ^ 2 + 4 * E2Q ^ 2 * Math.Cos(RADIANOS(FI * Math.Sign(FI))) ^ 4) * 0.9996 * 1.0E+16 * ((K4 - XM0) * 3600 * 0.0001 * Math.Sign((K4 - XM0) * 3600 * 0.0001)) ^ 4
        DY4 = 1.29852166793243E-32 * NRAIO * (Math.Sin(RADIANOS(FIB * Math.Sign(FIB))) * (Math.Cos(RADIANOS(FIB * Math.Sign(FIB))) ^ 5 / 720) * (61 - 58 * Math.Tan(RADIANOS(FIB * Math.Sign(FIB))) ^ 2 + Math.Tan(RADIANOS(FIB * Math.Sign(FIB))) ^ 4 + 270 * E2Q * Math.Cos(RADIANOS(FIB * Math.Sign(FIB))) ^ 2 - 330 * E2Q * Math.Sin(RADIANOS(FIB * Math.Sign(FIB))) ^ 2) * 0.9996 * 1.0E+24) * (0.0001 * (XM0 * Math.Sign(XM0) - kk2G * Math.Sign(kk2G)) * 3600 * Math.Sign(0.0001 * (kk2G * Math.Sign(XM0) - XM0 * Math.Sign(kk2G)) * 3600)) ^ 6
        DYT = DY1 + DY2 + DY3 + DY4
        ' A1C·RO is CA·a·(1-e²), the arc per radian, so dividing the unscaled northing by it gives
        ' a first latitude in radians.
        FI1R = DYT / (0.9996 * A1C * RO)
        C2C = CC * RA * (1 - E1Q) / 4
        C3C = CD * RA * (1 - E1Q) / 6
        C4C = CE * RA * (1 - E1Q) / 8
        C5C = CF * RA * (1 - E1Q) / 10
        ' DER is the derivative of the meridian arc series at FI1R. DF is the first correction,
        ' and DFI adds the reversion terms R1 to R5 in powers of DF.
        DER = A1C * RO - 2 * B1C * Math.Cos(2 * FI1R) + 4 * C2C * Math.Cos(4 * FI1R) - 6 * C3C * Math.Cos(6 * FI1R) + 8 * C4C * Math.Cos(8 * FI1R) - 10 * C5C * Math.Cos(10 * FI1R)
        Q1 = -1 / DER * (2 * B1C * Math.Sin(2 * FI1R) - 8 * C2C * Math.Sin(4 * FI1R) + 18 * C3C * Math.Sin(6 * FI1R))
        Q2 = -1 / DER * (1.3333333333333333 * B1C * Math.Cos(2 * FI1R) - (10.666666666666666 * (C2C * Math.Cos(4 * FI1R)) + 36 * C3C * Math.Cos(6 * FI1R)))
        Q3 = -1 / DER * (0.6666666666666666 * B1C * Math.Sin(2 * FI1R) + 10.666666666666666 * C2C * Math.Sin(4 * FI1R) - 54 * C3C * Math.Sin(6 * FI1R))
        Q4 = -1 / DER * (0.26666666666666666 * B1C * Math.Cos(2 * FI1R) + 8.533333333333333 * C2C * Math.Cos(4 * FI1R) - 64.8 * C3C * Math.Cos(6 * FI1R))
        R2 = Q2 + 2 * Q1 ^ 2
        R3 = Q3 + 5 * Q1 * Q2 + 5 * Q1 ^ 3
        R4 = Q4 + 6 * Q1 * Q3 + 3 * Q2 ^ 2 + 21 * Q1 ^ 2 * Q2 + 14 * Q1 ^ 4
        Q5 = -1 / DER * (0.26666666666666666 * B1C * Math.Sin(2 * FI1R) - 8.533333333333333 * C2C * Math.Sin(4 * FI1R) + 64.8 * C3C * Math.Sin(6 * FI1R))
        R1 = Q1
        DF = (B1C * Math.Sin(2 * FI1R) - C2C * Math.Sin(4 * FI1R) + C3C * Math.Sin(6 * FI1R) - C4C * Math.Sin(8 * FI1R) + C5C * Math.Sin(10 * FI1R)) / DER
        R5 = Q5 + 7 * (Q1 * Q4 + Q2 * Q3) + 28 * (Q1 ^ 2 * Q3 + Q1 * Q2 ^ 2) + 84 * Q1 ^ 3 * Q2 + 42 * Q1 ^ 5
        DFI = DF + R1 * DF ^ 2 + R2 * DF ^ 3 + R3 * DF ^ 4 + R4 * DF ^ 5 + R5 * DF ^ 6

        ' Easting series: DX1 is the leading term, DX2 and DX3 the cubic and fifth-order terms.
        DX1 = NRAIO * Math.Cos(RADIANOS(FIB * Math.Sign(FIB))) * 4.84813681107636E-06 * 0.9996 * 10000 * ((kk2G - XM0) * 3600 * 0.0001 * Math.Sign((kk2G - XM0) * 3600 * 0.0001))
        DX2 = 1.13952694919095E-16 * NRAIO * (Math.Cos(RADIANOS(FIB * Math.Sign(FIB))) ^ 3 / 6) * (1 - Math.Tan(RADIANOS(FIB * Math.Sign(FIB))) ^ 2 + E2Q * Math.Cos(RADIANOS(FIB * Math.Sign(FIB))) ^ 2) * 0.9996 * 1000000000000.0 * (0.0001 * (XM0 * Math.Sign(XM0) - kk2G * Math.Sign(kk2G)) * 3600) ^ 3 * Math.Sign(0.0001 * (XM0 * Math.Sign(XM0) - kk2G * Math.Sign(kk2G)) * 3600)
        DX3 = 2.6783932024479E-27 * NRAIO * Math.Cos(RADIANOS(FIB * Math.Sign(FIB))) ^ 5 / 120 * (5 - 18 * Math.Tan(RADIANOS(FIB * Math.Sign(FIB))) ^ 2 + Math.Tan(RADIANOS(FIB * Math.Sign(FIB))) ^ 4 + 14 * E2Q * Math.Cos(RADIANOS(FIB * Math.Sign(FIB))) ^ 2 - 58 * E2Q * Math.Sin(RADIANOS(FIB * Math.Sign(FIB))) ^ 2) * 0.9996 * 1.0E+20 * (0.0001 * (XM0 * Math.Sign(XM0) - kk2G * Math.Sign(kk2G)) * 3600 * Math.Sign(0.0001 * (XM0 * Math.Sign(XM0) - kk2G * Math.Sign(kk2G)) * 3600)) ^ 5
        DXT = DX1 + DX2 + DX3
        DCM = 0
        SEN1 = 0.00000484813681
        ' FIF is the corrected footpoint latitude in radians; NF, TF and ETAF are its radius,
        ' tangent and eccentricity term.
        FIF = FI1R + DFI
        NF = RA / (1 - E1Q * Math.Sin(FIF) ^ 2) ^ 0.5
        TF = Math.Tan(FIF)
        ETAF = E2Q ^ 0.5 * Math.Cos(FIF)
        ' The three terms sum to the convergence in arc-seconds, which the division by 3600 turns
        ' into degrees.
        C5T = (2 + 5 * TF ^ 2 + 3 * TF ^ 4) * DXT ^ 5 * (Math.Tan(FIF) / (15 * NF ^ 5 * SEN1 * 0.9980015993601282))
        C3T = (1 + TF ^ 2 - ETAF ^ 2 - 2 * ETAF ^ 4) * (-1) * DXT ^ 3 * (Math.Tan(FIF) / (3 * NF ^ 3 * SEN1 * 0.9988004799360002))
        C1T = Math.Tan(FIF) / (NF * SEN1 * 0.9996) * DXT
        CONV = (C5T + C3T + C1T) / 3600
        CONVA = Math.Abs(CONV)
        If CONVA < 0 Then
            CONVG = 1 + Int(CONVA)
        Else
            CONVG = Int(CONVA)
        End If
        ' Minutes and seconds come from the magnitude; the sign is restored when CONV7 is packed.
        CONVM0 = (CONVA - CONVG) * 60
        CONVM = Int(CONVM0)
        CONVS = Math.Abs(Int(CONVM0) - CONVM0) * 60
        CONVS1 = CONVS / 10000
        ' Packs the angle as degrees.minutes with seconds in the next four digits. CONV is a
        ' magnitude, so the sign is that of (longitude - central meridian) * latitude: negative
        ' east of the meridian in the south. For 0.598° there this is -(0.35 + 0 + 0.00528) =
        ' -0.35528.
        CONV7 = (CONVM / 100 + CONVG + CONVS1) * Math.Sign((K4 - XM0) * FI)
        CONVF = CONV7

        VCM = Format(CONVF, "+#00.000000;-#00.000000")
        ' Mid relies on the "±DD.MM…" layout of the format above: characters 1 to 3 hold the sign
        ' and two degree digits, and 5 to 6 the minutes. So -0.35528 gives -00°35'52.80" with a
        ' trailing space.
        VCM = Mid(VCM, 1, 3) & "°" & Mid(VCM, 5, 2) & "'" & Format(CONVS1 * 10000, "00.00") & """" & " "

    End Sub

    ''' <summary>
    ''' Keeps CentralMeridian as the raw box text; both X routines read it with Val.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox4.SelectedIndexChanged
        CentralMeridian = ComboBox4.Text
    End Sub
    ''' <summary>
    ''' Azimuth of the leg from point II-1 to point II, clockwise from grid north; point 0 gets 0.
    ''' </summary>
    Public Function ComputeAzimuth(ByVal II As Integer) As String
        Try
            Dim XC, YC, XC1, YC1, AZM As Double
            If II = 0 Then
                AZM = 0
            Else
                XC = Val(XCOORDX(II))
                YC = Val(XCOORDY(II))
                XC1 = Val(XCOORDX(II - 1))
                YC1 = Val(XCOORDY(II - 1))
                ' 450 - atan turns an east-counterclockwise angle into a north-clockwise one. Atan
                ' only covers ±90°, so legs with negative dx get +180. With dx = -1 and dy = 1:
                ' 450 + 45 + 180 = 675, which wraps to 315.
                If (XC - XC1) < 0 Then
                    AZM = 450 - GRAUS(Math.Atan((YC - YC1) / (XC - XC1))) + 180
                Else
                    AZM = 450 - GRAUS(Math.Atan((YC - YC1) / (XC - XC1)))
                End If
                ' A single subtraction suffices, since AZM stays below 720. For dx = 0 and dy > 0
                ' the Double division gives +Infinity, atan gives 90, and 360 becomes 0.
                If AZM >= 360 Then AZM = AZM - 360
            End If
            ComputeAzimuth = FormatDegreesMinutesSeconds(AZM, NCDA, "")
        Catch
            ' Any exception while reading or computing yields a zero azimuth.
            ComputeAzimuth = FormatDegreesMinutesSeconds(0, NCDA, "")
        End Try
    End Function
    ''' <summary>
    ''' Same as ComputeAzimuth, except that an exact 360 (due north) is kept as 360 instead of 0.
    ''' </summary>
    Public Function ComputeAzimuthX(ByVal II As Integer) As String
        Try
            Dim XC, YC, XC1, YC1, AZM As Double
            If II = 0 Then
                AZM = 0
            Else
                XC = Val(XCOORDX(II))
                YC = Val(XCOORDY(II))
                XC1 = Val(XCOORDX(II - 1))
                YC1 = Val(XCOORDY(II - 1))
                If (XC - XC1) < 0 Then
                    AZM = 450 - GRAUS(Math.Atan((YC - YC1) / (XC - XC1))) + 180
                Else
                    AZM = 450 - GRAUS(Math.Atan((YC - YC1) / (XC - XC1)))
                End If
                If AZM > 360 Then AZM = AZM - 360
            End If
            ComputeAzimuthX = FormatDegreesMinutesSeconds(AZM, NCDA, "")
        Catch
            ComputeAzimuthX = FormatDegreesMinutesSeconds(0, NCDA, "")
        End Try

    End Function
    ''' <summary>
    ''' Formats a decimal angle as degrees, minutes and seconds with NCD second decimals (-1 drops
    ''' seconds). It uses a comma decimal separator, and ISTR chooses between an N/S or E/W suffix
    ''' and a leading minus.
    ''' </summary>
    Public Function FormatDegreesMinutesSeconds(ByVal ANGDEC As Double, ByVal NCD As Integer, ByVal ISTR As String) As String
        Dim ANGD, AMIN, ANGS As Double
        '----OBTENCAO DO ANGULO EM GRAUS-MINUTOS-SEGUNDOS a partir do angulo decimal ----
        Dim ANGDEC1 As Double
        ANGDEC1 = ANGDEC
        ' Fix truncates toward zero, so all parts carry the angle's sign; magnitudes are taken
        ' when formatting. For -15.5: ANGD = -15, AMIN = -30, ANGS = 0.
        ANGD = Fix(ANGDEC1)
        AMIN = Fix((ANGDEC1 - ANGD) * 60)
        ANGS = ((ANGDEC1 - ANGD) * 60 - AMIN) * 60
        ' This local string hides the GRAUS function within this method.
        Dim GRAUS As String = Math.Abs(ANGD)
        Dim MIN As String = Format(Math.Abs(AMIN), "00")
        Dim SEG As String = ""
        If NCD = -1 Then SEG = ""
        If NCD = 0 Then SEG = Format(Math.Abs(ANGS), "00")
        If NCD = 1 Then SEG = Format(Math.Abs(ANGS), "00.0")
        If NCD = 2 Then SEG = Format(Math.Abs(ANGS), "00.00")
        If NCD = 3 Then SEG = Format(Math.Abs(ANGS), "00.000")
        If NCD = 4 Then SEG = Format(Math.Abs(ANGS), "00.0000")
        ' Seconds that round to 60 carry into minutes and degrees: 10.9999999 gives 11°00'00".
        If Mid(SEG, 1, 2) = "60" Then
            SEG = "00" & Mid(SEG, 3)
            MIN = Format(Math.Abs(AMIN + 1), "00")
            If MIN = "60" Then
                MIN = "00"
                GRAUS = Math.Abs(ANGD + 1)
            End If
        End If
        If NCD > -1 Then
            SEG = SEG & """"
        End If
        ' Decimal points in the seconds become commas.
        SEG = Replace(SEG, ".", ",")
        Select Case ISTR
            Case "LAT"
                Dim SSINAL As String = "S"
                ' Zero counts as south here, and as west in the "LON" case.
                If ANGDEC1 > 0 Then SSINAL = "N"
                FormatDegreesMinutesSeconds = GRAUS & "°" & MIN & "'" & SEG & SSINAL
            Case "LON"
                Dim SSINAL As String = "W"
                If ANGDEC1 > 0 Then SSINAL = "E"
                FormatDegreesMinutesSeconds = GRAUS & "°" & MIN & "'" & SEG & SSINAL
            Case Else
                Dim SSINAL As String = ""
                If ANGDEC1 < 0 Then SSINAL = "-"
                FormatDegreesMinutesSeconds = SSINAL & GRAUS & "°" & MIN & "'" & SEG
        End Select
    End Function

    ''' <summary>
    ''' Both handlers copy the box into FontName, whether the font is picked from the list or typed.
    ''' </summary>
    Private Sub ComboBox12_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox12.SelectedIndexChanged
        FontName = ComboBox12.SelectedItem.ToString()
    End Sub

    Private Sub ComboBox12_TextChanged(sender As Object, e As EventArgs) Handles ComboBox12.TextChanged
        FontName = ComboBox12.Text
    End Sub

    ''' <summary>
    ''' Copies the text into the module-level UserName.
    ''' </summary>
    Private Sub TXT11_TextChanged(sender As Object, e As EventArgs)
        ModMEMORIALGERAL.UserName = TXT11.Text
    End Sub


End Class
