' Derives a scale factor from a UTM easting and northing and a convergence angle from packed
' latitude and longitude, and writes them as text to VFATORESCALA and _cmText. Both routines take
' the ellipsoid from IDATUM and the meridian from _mcText, which ComboBox4 updates on each
' selection. CALCULA_CONVERGENCIA reads _piValue, which in this code only CALCULA_FATOR_ESCALA
' assigns, so running the scale factor routine first keeps that value set. RADIANOS converts
' degrees using its own pi from Atan, independent of _piValue.
Partial Public Class FormMEMORIAL
    Inherits Form

    ''' <summary>
    ''' Inverts the northing into a latitude by series, then evaluates the scale factor as K0 times
    ''' a polynomial in the scaled easting term YF and the cosine of the refined latitude.
    ''' </summary>
    Private Sub CALCULA_FATOR_ESCALA()
        Dim A, F, LC, UTMX, UTMY, K0, E0 As Double
        Dim B, N, D, M, R As Double
        Dim ulat, ulon As Double
        Dim U, Y, US, ui, U1, U2, U3, Usf1 As Double
        Dim X, Z As Double
        Dim Xf, YF As Double
        Dim Xx, yy As Double
        Dim TanUs, VV As Double
        'RECUPERAÇÃO DOS VALORES
        _piValue = 3.14159265358979
        If IDATUM = 0 Then
            A = 6378160.0# '(A)
        End If
        If IDATUM = 1 Then
            A = 6378388.0# '(A)
        End If
        If IDATUM = 2 Then
            'SIRGAS 2000
            A = 6378137.0 '(A)
        End If
        If IDATUM = 3 Then
            'WGS 84
            A = 6378137.0 '(A)
        End If
        F = 0.003352891869237217 '(FF)
        ' Val reads digits with a period as decimal separator and stops at the first other
        ' character, so "712345,6" becomes 712345 and empty text becomes 0.
        UTMX = Val(_utmEasting)
        UTMY = Val(_utmNorthing)
        ' The meridian text is negated, so an entry of 45 gives LC = -45; both routines work with
        ' this negated value.
        LC = Val(_mcText) * -1
        K0 = 0.9996 '(K0)
        E0 = 500000
        ' Example: an easting of 600000 leaves UTMX = 100000, the signed distance from the
        ' meridian used in X.
        UTMX = UTMX - E0 '(FALSO LESTE)
        ' convert UTM to latitude and longitude
        B = (2 / F - 1) ^ (-1) '(AMC)
        N = 1 + 3 * B * (-1 + 1.75 * B * (1 - B / 0.79)) '(A1)
        D = 1 - N + 0.0000000004 '(A1C)
        M = 3 * B * (1 - B / 0.269) '(B1)
        R = 1.88 * M '(C1)
        ' The northing minus 10000000, scaled by (1 - F)/(K0*N*A), gives a first latitude U in
        ' radians; US then adds the D, M, R correction weighted by cos² U.
        U = (UTMY - 10000000#) * (1 - F) / (K0 * N * A) '(B6)
        Y = System.Math.Cos(U) ^ 2 '(BETA)
        US = U + D * Y * Math.Tan(U) * (1 + M * Y * (1 + R * Y)) '(FI1)
        TanUs = System.Math.Tan(US)
        ui = TanUs ^ 2 '(T1)
        ' U1 = 2F - F² is the squared first eccentricity and U2 = U1/(1 - U1) the second; U3
        ' scales U2 by cos² of the refined latitude and recurs in the later series.
        U1 = 2 * F - F ^ 2 '(B10)
        U2 = U1 / (1 - U1) '(C10)
        U3 = U2 * (System.Math.Cos(US)) ^ 2 '(D10)
        Usf1 = Math.Sqrt(1 + U3) '(D10)
        ' X is the easting distance reduced by A*K0 and corrected by Usf1 and (1 - F); Z = X²
        ' drives the higher-order terms.
        X = Usf1 * (1 - F) * UTMX / (A * K0) '(B12)
        Z = X ^ 2 '(D12)
        Xf = TanUs * Z / 2 '(L)
        Xx = ui * (1 - U3 * (2 + 3 * U3)) + U3 * (2 - U3) '(Q)
        yy = 4 + 3 * ui * (2 + ui) '(S)
        ' Xf becomes the latitude correction added to US at FI2, and YF the radian offset later
        ' added to the meridian angle, both as truncated series in Z.
        Xf = Xf * (-1 - U3 + Z / 12 * (5 + 3 * Xx - (Z / 2) * yy)) '(D13)
        YF = 1 + 2 * ui + U3 - Z / 20 * (5.5 + 4 * ui * (7 + 6 * ui)) '(E13)
        YF = X / System.Math.Cos(US) * (1 - Z / 6 * YF) '(F13)
        Xx = (US + Xf) '(FI2)
        Dim uut, ucc As Double
        uut = Math.Sin(Xx)
        ucc = Math.Cos(Xx)
        ' LC is turned to radians with _piValue and shifted by YF.
        ulat = _piValue * LC / 180 + YF
        ulon = YF * uut + YF ^ 3 / 3 * uut * ucc ^ 2 * (1 + 3 * U3 + 2 * U3 ^ 2) + YF ^ 5 / 15 * uut * ucc ^ 4 * (2 - ui)
        'Calculo do FATOR DE ESCALA da BASE///////////////////////////////////////////////////
        Xx = K0 * (1 + YF ^ 2 * ucc ^ 2 / 2 * (1 + U3) + YF ^ 4 * ucc ^ 4 / 24 * (5 - 4 * ui + 14 * U3 + 13 * U3 ^ 2 - 28 * ui * U3 + 4 * U3 ^ 3 - 48 * ui * U3 ^ 2 - 24 * ui * U3 ^ 3) + YF ^ 6 * ucc ^ 6 / 720 * (61 - 148 * ui + 16 * ui ^ 2))   '(B20)
        yy = 1 + U3 + YF ^ 2 * ucc ^ 2 / 12 * (5 - 4 * ui + 42 * U3 + 13 * U3 ^ 2) '(C25)
        VV = K0 * (1 + YF ^ 2 * ucc ^ 2 / 2 * yy) '(D21)
        VV = Xx - VV '(E25)
        ' Eight decimals with at least one integer digit, so a value of 0.9996 is stored as
        ' "0.99960000".
        VFATORESCALA = Format(Xx, "#0.00000000")
    End Sub
    ''' <summary>
    ''' Converts the packed latitude _latitudeCm and longitude _longitudeCm to decimal degrees,
    ''' builds a scaled meridian arc plus longitude series (CONVERG), inverts that arc back to a
    ''' latitude VLAT1, and sums a tangent series in CONVERVET to get the angle written to _cmText
    ''' in degrees, minutes and seconds.
    ''' </summary>
    Private Sub CALCULA_CONVERGENCIA()
        Dim LATO, LONO, LC As Double
        LATO = _latitudeCm
        LONO = _longitudeCm
        LC = Val(_mcText) * -1
        'lado1 = semi-eixo maior
        'lado2 = semi-eixo menor
        Dim lado1, lado2 As Double
        If IDATUM = 0 Then
            lado1 = 6378160.0 '(A)
            lado2 = 6356774.71919531 '(B)
        End If
        If IDATUM = 1 Then
            lado1 = 6378388.0 '(A)
            lado2 = 6356911.94612795 '(B)
        End If
        If IDATUM = 2 Then
            'SIRGAS 2000
            lado1 = 6378137.0 '(A)
            lado2 = 6356752.31424518 '(B)
        End If
        If IDATUM = 3 Then
            'WGS 84
            lado1 = 6378137.0 '(A)
            lado2 = 6356752.31 '(B)
        End If
        Dim VZ, VZ2, VZ4, VZ6, VZ8, VZ10 As Double
        Dim VA1, VL8, VD8, VL9, VL10, VL11, VL12, VL13, RG0 As Double
        Dim VF1, VF2, VF3, VF4, VF5, VF6, VF7, VF8, VF9, VF10, VF11, VF12 As Double
        Dim VLONNRZ, VLATNRZG, VLONNRORIG, VLATRO, RAIOV1 As Double
        Dim CONVER1, CONVER2, CONVER3, CONVER4, CONVERG As Double
        Dim VZQUADR, VZQUADR2 As Double
        'CALCULANDO ALGUMAS VARIAVEIS A PARTIR DO DATUM PASSADO
        VZ = Math.Sqrt(lado1 ^ 2 - lado2 ^ 2) / lado1 '(AMC)
        VZ2 = VZ ^ 2 '(Z2)
        VZ4 = VZ ^ 4 '(Z4)
        VZ6 = VZ ^ 6 '(Z6)
        VZ8 = VZ ^ 8 '(Z8)
        VZ10 = VZ ^ 10
        VA1 = 0.75 * VZ2 + 0.9375 * VZ4 + 1.025390625 * VZ6 + 1.07666015625 * VZ8 + 1.1103057861328125 * VZ10
        VL8 = VA1 * lado1 * (1 - VZ2) / 2
        VD8 = 1 + 0.75 * VZ2 + 0.703125 * VZ4 + 0.68359375 * VZ6 + 0.67291259765625 * VZ8 + 0.6661834716796875 * VZ10
        VL9 = VD8 * lado1 * (1 - VZ2) * _piValue / 180
        '********CONVERGENCIA DO MERID.
        RG0 = 180 / (Math.Atan(1) * 4) '(RG0)
        ' Values are read as packed degrees.minutesseconds; Int rounds down, so for a negative
        ' value 1 + Int truncates toward zero. Example LONO = -45.3015: VF1 = -45, VF2 = -30.15,
        ' Int(VF2) = -31 takes the first branch, VF3 = -30/60 = -0.5, seconds -0.15*100 = -15,
        ' giving -45.5 - 15/3600 ≈ -45.504167.
        If LONO < 0 Then
            VF1 = 1 + Int(LONO)
        Else
            VF1 = Int(LONO)
        End If
        VF2 = (LONO - VF1) * 100
        ' The first branch covers negative fractional minutes, where Int steps one unit too far;
        ' exact negative and all positive values take the second.
        If Int(VF2) < 0 AndAlso Int(VF2) <> VF2 Then
            VF3 = Int(VF2 + 1) / 60
            VLONNRZ = VF1 + VF3 + (VF2 - (1 + Int(VF2))) * 100 / 3600
        Else
            VF3 = Int(VF2) / 60
            VLONNRZ = VF1 + VF3 + (VF2 - Int(VF2)) * 100 / 3600
        End If
        VL13 = 0.234375 * VZ4 + 0.41015625 * VZ6 + 0.538330078125 * VZ8 + 0.63446044921875 * VZ10
        VL12 = 0.068359375 * VZ6 + 0.15380859375 * VZ8 + 0.23792266845703125 * VZ10
        VL11 = 0.01922607421875 * VZ8 + 0.0528717041015625 * VZ10
        VL10 = 0.00487518310546875 * VZ10
        ' Latitude is decoded the same way into VLATNRZG, and again into VLATRO; the longitude is
        ' decoded again into VLONNRORIG.
        If LATO < 0 Then
            VF4 = 1 + Int(LATO)
        Else
            VF4 = Int(LATO)
        End If
        VF5 = (LATO - VF4) * 100
        If Int(VF5) < 0 AndAlso Int(VF5) <> VF5 Then
            VF6 = Int(VF5 + 1) / 60
            VLATNRZG = VF4 + VF6 + (VF5 - (1 + Int(VF5))) * 100 / 3600
        Else
            VF6 = Int(VF5) / 60
            VLATNRZG = VF4 + VF6 + (VF5 - Int(VF5)) * 100 / 3600
        End If
        If LONO < 0 Then
            VF7 = 1 + Int(LONO)
        Else
            VF7 = Int(LONO)
        End If
        VF8 = (LONO - VF7) * 100
        If Int(VF8) < 0 AndAlso Int(VF8) <> VF8 Then
            VF9 = Int(VF8 + 1) / 60
            VLONNRORIG = VF7 + VF9 + (VF8 - (1 + Int(VF8))) * 100 / 3600
        Else
            VF9 = Int(VF8) / 60
            VLONNRORIG = VF7 + VF9 + (VF8 - Int(VF8)) * 100 / 3600
        End If
        'RAIO DE CURVATURA PRIMEIRO VERTICAL
        RAIOV1 = lado1 / Math.Sqrt(1 - VZ2 * Math.Sin(VLATNRZG * _piValue / 180) ^ 2)
        ' 0.9996 times the meridian arc series in sines of 2 to 10 times the latitude, multiplied
        ' by the latitude sign, so a negative latitude yields a positive arc.
        CONVER1 = 0.9996 * (lado1 * (1 - VZ2) * (VD8 * (VLATNRZG * _piValue / 180) - 0.5 * VA1 * Math.Sin(2 * RADIANOS(VLATNRZG)) + 0.25 * VL13 * Math.Sin(4 * RADIANOS(VLATNRZG)) - 0.16666666666666666 * VL12 * Math.Sin(6 * RADIANOS(VLATNRZG)) + 0.125 * VL11 * Math.Sin(8 * RADIANOS(VLATNRZG)) - 0.1 * VL10 * Math.Sin(10 * RADIANOS(VLATNRZG))) * Math.Sign(VLATNRZG))
        ' Each longitude term takes (VLONNRZ - LC)*3600*0.0001 times its own sign, its absolute
        ' value, before the power; VLONNRZ -45.504167 with LC -45 gives 0.1815, squared 0.03294.
        CONVER2 = RAIOV1 * Math.Sin(RADIANOS(VLATNRZG * Math.Sign(VLATNRZG))) * Math.Cos(RADIANOS(VLATNRZG * Math.Sign(VLATNRZG))) * 2.35044305389E-11 / 2 * 99960000.0 * ((VLONNRZ - LC) * 3600 * 0.0001 * Math.Sign((VLONNRZ - LC) * 3600 * 0.0001)) ^ 2
        VZQUADR = Math.Sqrt(lado1 ^ 2 - lado2 ^ 2) / lado2 '(AMCQ)
        VZQUADR2 = VZQUADR ^ 2 '(Z2Q)
        If LATO < 0 Then
            VF10 = 1 + Int(LATO)
        Else
            VF10 = Int(LATO)
        End If
        VF11 = (LATO - VF10) * 100
        If Int(VF11) < 0 AndAlso Int(VF11) <> VF11 Then
            VF12 = Int(VF11 + 1) / 60
            VLATRO = VF10 + VF12 + (VF11 - (1 + Int(VF11))) * 100 / 3600
        Else
            VF12 = Int(VF11) / 60
            VLATRO = VF10 + VF12 + (VF11 - Int(VF11)) * 100 / 3600
        End If
        CONVER3 = 5.5245825495862E-22 * RAIOV1 * Math.Sin(RADIANOS(VLATNRZG * Math.Sign(VLATNRZG))) * Math.Cos(RADIANOS(VLATNRZG * Math.Sign(VLATNRZG))) ^ 3 / 24 * (5 - Math.Tan(RADIANOS(VLATNRZG * Math.Sign(VLATNRZG))) ^ 2 + 9 * VZQUADR2 * Math.Cos(RADIANOS(VLATNRZG * Math.Sign(VLATNRZG))) ^ 2 + 4 * VZQUADR2 ^ 2 * Math.Cos(RADIANOS(VLATNRZG * Math.Sign(VLATNRZG))) ^ 4) * 0.9996 * 1.0E+16 * ((VLONNRZ - LC) * 3600 * 0.0001 * Math.Sign((VLONNRZ - LC) * 3600 * 0.0001)) ^ 4
        ' CONVER4 takes the sixth power of the gap between the absolute values of LC and
        ' VLONNRORIG, evaluated at latitude VLATRO.
        CONVER4 = 1.29852166793243E-32 * RAIOV1 * (Math.Sin(RADIANOS(VLATRO * Math.Sign(VLATRO))) * (Math.Cos(RADIANOS(VLATRO * Math.Sign(VLATRO))) ^ 5 / 720) * (61 - 58 * Math.Tan(RADIANOS(VLATRO * Math.Sign(VLATRO))) ^ 2 + Math.Tan(RADIANOS(VLATRO * Math.Sign(VLATRO))) ^ 4 + 270 * VZQUADR2 * Math.Cos(RADIANOS(VLATRO * Math.Sign(VLATRO))) ^ 2 - 330 * VZQUADR2 * Math.Sin(RADIANOS(VLATRO * Math.Sign(VLATRO))) ^ 2) * 0.9996 * 1.0E+24) * (0.0001 * (LC * Math.Sign(LC) - VLONNRORIG * Math.Sign(VLONNRORIG)) * 3600 * Math.Sign(0.0001 * (VLONNRORIG * Math.Sign(LC) - LC * Math.Sign(VLONNRORIG)) * 3600)) ^ 6
        '**********CONVERGENCIA DO MERID.
        CONVERG = CONVER1 + CONVER2 + CONVER3 + CONVER4
        Dim FI1, VB4, VB6, VB8, VB10, VDM As Double
        Dim VQ1, VQ2, VQ3, VQ4, VQ5 As Double
        Dim VR1, VR2, VR3, VR4, VR5, VDF, VDFI As Double
        ' Dividing by 0.9996*VL9*RG0, the arc per radian, turns the summed arc into a first
        ' latitude FI1 in radians.
        FI1 = CONVERG / (0.9996 * VL9 * RG0)
        VB4 = VL13 * lado1 * (1 - VZ2) / 4
        VB6 = VL12 * lado1 * (1 - VZ2) / 6
        VB8 = VL11 * lado1 * (1 - VZ2) / 8
        VB10 = VL10 * lado1 * (1 - VZ2) / 10
        ' VDM is the derivative of the arc series at FI1; VQ1 to VQ5 are ratios to it, combined
        ' into VR1 to VR5 for a series inversion.
        VDM = VL9 * RG0 - 2 * VL8 * Math.Cos(2 * FI1) + 4 * VB4 * Math.Cos(4 * FI1) - 6 * VB6 * Math.Cos(6 * FI1) + 8 * VB8 * Math.Cos(8 * FI1) - 10 * VB10 * Math.Cos(10 * FI1)
        VQ1 = -1 / VDM * (2 * VL8 * Math.Sin(2 * FI1) - 8 * VB4 * Math.Sin(4 * FI1) + 18 * VB6 * Math.Sin(6 * FI1))
        VQ2 = -1 / VDM * (1.3333333333333333 * VL8 * Math.Cos(2 * FI1) - (10.666666666666666 * (VB4 * Math.Cos(4 * FI1)) + 36 * VB6 * Math.Cos(6 * FI1)))
        VQ3 = -1 / VDM * (0.6666666666666666 * VL8 * Math.Sin(2 * FI1) + 10.666666666666666 * VB4 * Math.Sin(4 * FI1) - 54 * VB6 * Math.Sin(6 * FI1))
        VQ4 = -1 / VDM * (0.26666666666666666 * VL8 * Math.Cos(2 * FI1) + 8.533333333333333 * VB4 * Math.Cos(4 * FI1) - 64.8 * VB6 * Math.Cos(6 * FI1))
        VR2 = VQ2 + 2 * VQ1 ^ 2
        VR3 = VQ3 + 5 * VQ1 * VQ2 + 5 * VQ1 ^ 3
        VR4 = VQ4 + 6 * VQ1 * VQ3 + 3 * VQ2 ^ 2 + 21 * VQ1 ^ 2 * VQ2 + 14 * VQ1 ^ 4
        VQ5 = -1 / VDM * (0.26666666666666666 * VL8 * Math.Sin(2 * FI1) - 8.533333333333333 * VB4 * Math.Sin(4 * FI1) + 64.8 * VB6 * Math.Sin(6 * FI1))
        VR1 = VQ1
        ' VDF is the periodic part of the arc series at FI1 over VDM, a first-order correction
        ' that VDFI expands up to the sixth power.
        VDF = (VL8 * Math.Sin(2 * FI1) - VB4 * Math.Sin(4 * FI1) + VB6 * Math.Sin(6 * FI1) - VB8 * Math.Sin(8 * FI1) + VB10 * Math.Sin(10 * FI1)) / VDM
        VR5 = VQ5 + 7 * (VQ1 * VQ4 + VQ2 * VQ3) + 28 * (VQ1 ^ 2 * VQ3 + VQ1 * VQ2 ^ 2) + 84 * VQ1 ^ 3 * VQ2 + 42 * VQ1 ^ 5
        VDFI = VDF + VR1 * VDF ^ 2 + VR2 * VDF ^ 3 + VR3 * VDF ^ 4 + VR4 * VDF ^ 5 + VR5 * VDF ^ 6
        '**********CONVERGENCIA DO PARALELO
        Dim CONVERP1, CONVERP2, CONVERP3, CONVERVET As Double
        ' CONVERVET sums the first, third and fifth powers of the absolute longitude gap at
        ' VLATRO.
        CONVERP1 = RAIOV1 * Math.Cos(RADIANOS(VLATRO * Math.Sign(VLATRO))) * 4.84813681107636E-06 * 0.9996 * 10000 * ((VLONNRORIG - LC) * 3600 * 0.0001 * Math.Sign((VLONNRORIG - LC) * 3600 * 0.0001))
        CONVERP2 = 1.13952694919095E-16 * RAIOV1 * (Math.Cos(RADIANOS(VLATRO * Math.Sign(VLATRO))) ^ 3 / 6) * (1 - Math.Tan(RADIANOS(VLATRO * Math.Sign(VLATRO))) ^ 2 + VZQUADR2 * Math.Cos(RADIANOS(VLATRO * Math.Sign(VLATRO))) ^ 2) * 0.9996 * 1.0E+12 * (0.0001 * (LC * Math.Sign(LC) - VLONNRORIG * Math.Sign(VLONNRORIG)) * 3600) ^ 3 * Math.Sign(0.0001 * (LC * Math.Sign(LC) - VLONNRORIG * Math.Sign(VLONNRORIG)) * 3600)
        CONVERP3 = 2.6783932024479E-27 * RAIOV1 * Math.Cos(RADIANOS(VLATRO * Math.Sign(VLATRO))) ^ 5 / 120 * (5 - 18 * Math.Tan(RADIANOS(VLATRO * Math.Sign(VLATRO))) ^ 2 + Math.Tan(RADIANOS(VLATRO * Math.Sign(VLATRO))) ^ 4 + 14 * VZQUADR2 * Math.Cos(RADIANOS(VLATRO * Math.Sign(VLATRO))) ^ 2 - 58 * VZQUADR2 * Math.Sin(RADIANOS(VLATRO * Math.Sign(VLATRO))) ^ 2) * 0.9996 * 1.0E+20 * (0.0001 * (LC * Math.Sign(LC) - VLONNRORIG * Math.Sign(VLONNRORIG)) * 3600 * Math.Sign(0.0001 * (LC * Math.Sign(LC) - VLONNRORIG * Math.Sign(VLONNRORIG)) * 3600)) ^ 5
        CONVERVET = CONVERP1 + CONVERP2 + CONVERP3
        '**********FLECHAGEM
        Dim VLAT01, VLAT1, VL1, VTAN, VCOSBE As Double
        Dim VAUX1, VAUX2, VAUX3, VLAT1G, VLAT1GABS As Double
        Dim VAUX7, VAUX8, VAUX9, VAUX10, VAUX11, VCON As Double
        VLAT01 = 4.84813681E-06
        ' The refined latitude FI1 + VDFI feeds the radius VL1, its tangent and VCOSBE in the
        ' tangent series.
        VLAT1 = FI1 + VDFI
        VL1 = lado1 / (1 - VZ2 * Math.Sin(VLAT1) ^ 2) ^ 0.5
        VTAN = Math.Tan(VLAT1)
        VCOSBE = VZQUADR2 ^ 0.5 * Math.Cos(VLAT1)
        VAUX1 = (2 + 5 * VTAN ^ 2 + 3 * VTAN ^ 4) * CONVERVET ^ 5 * (Math.Tan(VLAT1) / (15 * VL1 ^ 5 * VLAT01 * 0.9980015993601282))
        VAUX3 = (1 + VTAN ^ 2 - VCOSBE ^ 2 - 2 * VCOSBE ^ 4) * (-1) * CONVERVET ^ 3 * (Math.Tan(VLAT1) / (3 * VL1 ^ 3 * VLAT01 * 0.9988004799360002))
        VAUX2 = Math.Tan(VLAT1) / (VL1 * VLAT01 * 0.9996) * CONVERVET
        ' VAUX2, VAUX3 and VAUX1 are the first, third and fifth power terms of CONVERVET; their
        ' sum divided by 3600 gives degrees.
        VLAT1G = (VAUX1 + VAUX3 + VAUX2) / 3600
        VLAT1GABS = Math.Abs(VLAT1G)
        If VLAT1GABS < 0 Then
            VAUX7 = 1 + Int(VLAT1GABS)
        Else
            VAUX7 = Int(VLAT1GABS)
        End If
        ' VAUX7 holds whole degrees, VAUX9 whole minutes, VAUX10 seconds. Example VLAT1G = 0.2575:
        ' VAUX8 = 15.45, VAUX9 = 15, VAUX10 = 27, VAUX11 = 0.0027.
        VAUX8 = (VLAT1GABS - VAUX7) * 60
        VAUX9 = Int(VAUX8)
        VAUX10 = Math.Abs(Int(VAUX8) - VAUX8) * 60
        VAUX11 = VAUX10 / 10000
        ' Packs as -(degrees + minutes/100 + seconds/10000); the example gives -0.1527.
        VCON = -(VAUX9 / 100 + VAUX7 + VAUX11)
        _cmText = Format(VCON, "#00.000000")
        ' Format yields "-00.152700"; characters 1 to 3 give "-00", 5 and 6 the minutes "15", and
        ' the seconds come from VAUX11, so the text becomes -00°15'27.00" with a trailing space.
        ' The layout relies on a sign and two degree digits.
        _cmText = Mid(_cmText, 1, 3) & "°" & Mid(_cmText, 5, 2) & "'" & Format(VAUX11 * 10000, "00.00") & Chr(34) & " "
    End Sub
    ''' <summary>
    ''' ByRef, but the argument is only read, so callers' values are unchanged.
    ''' </summary>
    Private Function RADIANOS(ByRef ANGG As Double) As Double
        RADIANOS = ANGG * (4 * System.Math.Atan(1) / 180)
    End Function
    ''' <summary>
    ''' Inverse of RADIANOS, using the same Atan-based pi.
    ''' </summary>
    Private Function GRAUS(ByRef ANGR As Double) As Double
        GRAUS = ANGR * (180 / (4 * System.Math.Atan(1)))
    End Function
    ''' <summary>
    ''' Stores the chosen text verbatim; it is parsed with Val only when a calculation runs.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox4.SelectedIndexChanged
        _mcText = ComboBox4.Text
    End Sub
End Class
