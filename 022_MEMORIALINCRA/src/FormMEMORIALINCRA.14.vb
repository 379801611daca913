' Converts survey vertices from southern-hemisphere UTM grid coordinates to geographic values and
' local-plane factors, and formats angles and azimuths as degree-minute-second text.
' CALCULA_LOCAL_AUXILIAR_BASE inverts easting and northing with a fixed five-step footpoint
' latitude and k0-scaled series, returning latitude, longitude and convergence in degrees.
' CALCULA_LOCAL_AUXILIAR_COORD reuses it for a second point to get a scale factor reduced to a
' base height. FAZMT derives segment azimuths from the string coordinate arrays and formats them
' through FCDEGGMS. CALCULA_LOCAL_SGL runs one of two routines, picked by XSGL from the radio
' buttons, that fill form-level input arrays, call a converter, then read its result arrays back
' into display strings.
Imports System.Math
Imports Newtonsoft.Json

Partial Public Class FormMEMORIALINCRA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pairs a control with its left, top, width and height held as Single values.
    ''' </summary>
    Private Structure ControlPlaces
        Public Contrl As Control
        Public Left As Single
        Public Top As Single
        Public Width As Single
        Public Height As Single
    End Structure
    ''' <summary>
    ''' Semi-axes PCA5 and PCD5 define the ellipsoid (sqrt(PCA5²-PCD5²)/PCA5 is the first
    ''' eccentricity used throughout); PCL8, PCN8 and PA_AN8 receive the latitude, the longitude
    ''' relative to |PCD6|, and the meridian convergence, all in degrees.
    ''' </summary>
    Private Sub CALCULA_LOCAL_AUXILIAR_BASE(ByVal PCA2 As String, ByVal PCA5 As Double, ByVal PCD5 As Double, ByVal PCD6 As Integer, ByVal PCA7 As String, ByVal PCA10 As Double, ByVal PCD10 As Double, ByVal PCE16 As Double, ByRef PCL8 As Double, ByRef PCN8 As Double, ByRef PA_AN8 As Double)
        Dim PCA2B As String = PCA2
        Dim PCA5B As Double = PCA5
        Dim PCD5B As Double = PCD5
        Dim PCD6B As Integer = PCD6
        Dim PCA7B As String = PCA7
        Dim PCA10B As Double = PCA10
        Dim PCD10B As Double = PCD10
        ' Sets the class-level PI that PCG8 reads; RADIANOS and GRAUS compute π themselves from
        ' 4*Atan(1).
        PI = 3.14159265358979
        Dim PCG10, PCD10X As Double
        ' Absolute distance from the 500,000 m false easting, e.g. 600,000 gives
        ' (-100,000)*Sign(-100,000) = 100,000; the side of the meridian is kept only by the PCA10B
        ' > 500000 tests below.
        PCD10X = (500000 - PCA10B) * Sign(500000 - PCA10B)
        ' Distance south of the equator under the 10,000,000 m false northing, e.g. 7,400,000
        ' gives 2,600,000.
        PCG10 = 10000000 - PCD10B
        Dim PCI7, PCJ7, PCK7, PCL7, PCM7, PCN7, PCL8B, PCN8A, PCN8B As Double
        Dim PCA8, PCB8, PCC8, PCD8, PCE8, PCF8, PCG8 As Double
        ' Leading meridian-arc coefficient as a series in e² up to e^10 (0.75 = 3/4, 0.703125 =
        ' 45/64, and so on).
        PCA8 = 1 + 0.75 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCA5B) ^ 2 + 0.703125 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCA5B) ^ 4 + 0.68359375 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCA5B) ^ 6 + 0.67291259765625 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCA5B) ^ 8 + 0.6661834716796875 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCA5B) ^ 10
        ' Meridian arc length per degree of latitude, so dividing a north distance by it yields
        ' degrees.
        PCG8 = PCA8 * PCA5B * (1 - (PCA5B ^ 2 - PCD5B ^ 2) / PCA5B ^ 2) * PI / 180
        ' First footpoint-latitude guess: the northing distance freed of the 0.9996 central scale
        ' factor, divided by the arc per degree.
        PCI7 = PCG10 / 0.9996 * (1 / PCG8)
        ' PCB8 to PCF8 are the coefficients of the sin 2φ to sin 10φ arc terms; PCH8 to PCM8 scale
        ' them by a(1-e²) and 1/2 to 1/10.
        PCB8 = 0.75 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCA5B) ^ 2 + 0.9375 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCA5B) ^ 4 + 1.025390625 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCA5B) ^ 6 + 1.07666015625 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCA5B) ^ 8 + 1.1103057861328125 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCA5B) ^ 10
        PCC8 = 0.234375 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCA5B) ^ 4 + 0.41015625 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCA5B) ^ 6 + 0.538330078125 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCA5B) ^ 8 + 0.63446044921875 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCA5B) ^ 10
        PCD8 = 0.068359375 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCA5B) ^ 6 + 0.15380859375 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCA5B) ^ 8 + 0.23792266845703125 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCA5B) ^ 10
        PCE8 = 0.01922607421875 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCA5B) ^ 8 + 0.0528717041015625 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCA5B) ^ 10
        PCF8 = 0.00487518310546875 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCA5B) ^ 10
        Dim PCH8, PCI8, PCJ8, PCK8, PCM8 As Double
        PCH8 = PCB8 * PCA5B * (1 - (PCA5B ^ 2 - PCD5B ^ 2) / PCA5B ^ 2) / 2
        PCI8 = PCC8 * PCA5B * (1 - (PCA5B ^ 2 - PCD5B ^ 2) / PCA5B ^ 2) / 4
        PCJ8 = PCD8 * PCA5B * (1 - (PCA5B ^ 2 - PCD5B ^ 2) / PCA5B ^ 2) / 6
        PCK8 = PCE8 * PCA5B * (1 - (PCA5B ^ 2 - PCD5B ^ 2) / PCA5B ^ 2) / 8
        PCM8 = PCF8 * PCA5B * (1 - (PCA5B ^ 2 - PCD5B ^ 2) / PCA5B ^ 2) / 10
        ' Five fixed-point steps refine the footpoint latitude by adding back the periodic arc
        ' terms evaluated at the previous estimate; there is no convergence test, PCN7 is simply
        ' the fifth value.
        PCJ7 = 1 / PCG8 * (PCG10 / 0.9996 + PCH8 * Sin(2 * RADIANOS(PCI7)) - PCI8 * Sin(4 * RADIANOS(PCI7)) + PCJ8 * Sin(6 * RADIANOS(PCI7)) - PCK8 * Sin(8 * RADIANOS(PCI7)) + PCM8 * Sin(10 * RADIANOS(PCI7)))
        PCK7 = 1 / PCG8 * (PCG10 / 0.9996 + PCH8 * Sin(2 * RADIANOS(PCJ7)) - PCI8 * Sin(4 * RADIANOS(PCJ7)) + PCJ8 * Sin(6 * RADIANOS(PCJ7)) - PCK8 * Sin(8 * RADIANOS(PCJ7)) + PCM8 * Sin(10 * RADIANOS(PCJ7)))
        PCL7 = 1 / PCG8 * (PCG10 / 0.9996 + PCH8 * Sin(2 * RADIANOS(PCK7)) - PCI8 * Sin(4 * RADIANOS(PCK7)) + PCJ8 * Sin(6 * RADIANOS(PCK7)) - PCK8 * Sin(8 * RADIANOS(PCK7)) + PCM8 * Sin(10 * RADIANOS(PCK7)))
        PCM7 = 1 / PCG8 * (PCG10 / 0.9996 + PCH8 * Sin(2 * RADIANOS(PCL7)) - PCI8 * Sin(4 * RADIANOS(PCL7)) + PCJ8 * Sin(6 * RADIANOS(PCL7)) - PCK8 * Sin(8 * RADIANOS(PCL7)) + PCM8 * Sin(10 * RADIANOS(PCL7)))
        PCN7 = 1 / PCG8 * (PCG10 / 0.9996 + PCH8 * Sin(2 * RADIANOS(PCM7)) - PCI8 * Sin(4 * RADIANOS(PCM7)) + PCJ8 * Sin(6 * RADIANOS(PCM7)) - PCK8 * Sin(8 * RADIANOS(PCM7)) + PCM8 * Sin(10 * RADIANOS(PCM7)))
        Dim PCO8, PCP8, PCQ8, PCR8, PCS8, PCT8, PCU8 As Double
        Dim PA_AO8, PA_AP8, PA_AQ8, PA_AR8, PA_AS8, PA_AT8, PA_AU8 As Double
        ' Latitude series terms use |PCN7| via Sign, the prime-vertical radius a/sqrt(1-e²sin²φ),
        ' and Sin of one arc second (1/3600°) to give arc seconds; trailing factors are
        ' (1/0.9996)^n times 10^(6n), matching the power n of PA_AQ8 they multiply.
        PA_AR8 = Tan(RADIANOS(PCN7) * Sign(PCN7)) / (720 * (PCA5B / Sqrt(1 - (PCA5B ^ 2 - PCD5B ^ 2) / PCA5B ^ 2 * Sin(RADIANOS(PCN7)) ^ 2)) ^ 6 * Sin(RADIANOS(0.000277777777777777))) * (61 + 90 * Tan(RADIANOS(PCN7) * Sign(PCN7)) ^ 2 + 45 * Tan(RADIANOS(PCN7) * Sign(PCN7)) ^ 4 + 107 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCD5B) ^ 2 * Cos(RADIANOS(PCN7) * Sign(PCN7)) ^ 2 - 162 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCD5B) ^ 2 * Sin(RADIANOS(PCN7) * Sign(PCN7)) ^ 2 - 45 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCD5B) ^ 2 * Tan(RADIANOS(PCN7) * Sign(PCN7)) ^ 2 * Sin(RADIANOS(PCN7) * Sign(PCN7)) ^ 2) * 1.0024033635872278 * (10 ^ 36)
        PA_AO8 = Tan(RADIANOS(PCN7) * Sign(PCN7)) / (2 * (PCA5B / Sqrt(1 - (PCA5B ^ 2 - PCD5B ^ 2) / PCA5B ^ 2 * Sin(RADIANOS(PCN7)) ^ 2)) ^ 2 * Sin(RADIANOS(0.000277777777777777))) * (1 + (PCA5B ^ 2 - PCD5B ^ 2) / PCD5B ^ 2 * Cos(RADIANOS(PCN7) * Sign(PCN7)) ^ 2) * 1.000800480256128 * (10 ^ 12)
        PA_AP8 = Tan(RADIANOS(PCN7) * Sign(PCN7)) / (24 * (PCA5B / Sqrt(1 - (PCA5B ^ 2 - PCD5B ^ 2) / PCA5B ^ 2 * Sin(RADIANOS(PCN7)) ^ 2)) ^ 4 * Sin(RADIANOS(0.000277777777777777))) * (5 + 3 * Tan(RADIANOS(PCN7) * Sign(PCN7)) ^ 2 + 6 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCD5B) ^ 2 * Cos(RADIANOS(PCN7) * Sign(PCN7)) ^ 2 - 6 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCD5B) ^ 2 * Sin(RADIANOS(PCN7) * Sign(PCN7)) ^ 2 - 3 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCD5B) ^ 4 * Cos(RADIANOS(PCN7) * Sign(PCN7)) ^ 4 - 9 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCD5B) ^ 4 * Cos(RADIANOS(PCN7) * Sign(PCN7)) ^ 4 * Sin(RADIANOS(PCN7) * Sign(PCN7)) ^ 2) * 1.0016016012808964 * (10 ^ 24)
        ' Meridian distance in millions of metres, e.g. 100,000 m gives 0.1, which the 10^(6n)
        ' factors above compensate.
        PA_AQ8 = (10 ^ -6) * PCD10X
        ' Latitude: footpoint latitude in seconds minus the even-power corrections, converted back
        ' to degrees.
        PCL8B = (PCN7 * 3600 - PA_AO8 * PA_AQ8 ^ 2 + PA_AP8 * PA_AQ8 ^ 4 - PA_AR8 * PA_AQ8 ^ 6) / 3600
        PCL8 = PCL8B
        PA_AU8 = 1 / Cos(RADIANOS(PCN7) * Sign(PCN7)) / (120 * (PCA5B / Sqrt(1 - (PCA5B ^ 2 - PCD5B ^ 2) / PCA5B ^ 2 * Sin(RADIANOS(PCN7)) ^ 2)) ^ 5 * Sin(RADIANOS(0.000277777777777777))) * (5 + 28 * Tan(RADIANOS(PCN7) * Sign(PCN7)) ^ 2 + 24 * Tan(RADIANOS(PCN7) * Sign(PCN7)) ^ 4 + 6 * ((PCA5B ^ 2 - PCD5B ^ 2) / PCD5B ^ 2) * Cos(RADIANOS(PCN7) * Sign(PCN7)) ^ 2 + 8 * ((PCA5B ^ 2 - PCD5B ^ 2) / PCD5B ^ 2) * Sin(RADIANOS(PCN7) * Sign(PCN7)) ^ 2) * 1.002002402241793 * (10 ^ 30)
        PA_AS8 = 1 / Cos(RADIANOS(PCN7) * Sign(PCN7)) / (PCA5B / Sqrt(1 - (PCA5B ^ 2 - PCD5B ^ 2) / PCA5B ^ 2 * Sin(RADIANOS(PCN7)) ^ 2) * Sin(RADIANOS(0.000277777777777777))) * 1.0004001600640255 * (10 ^ 6)
        PA_AT8 = 1 / Cos(RADIANOS(PCN7) * Sign(PCN7)) / (6 * (PCA5B / Sqrt(1 - (PCA5B ^ 2 - PCD5B ^ 2) / PCA5B ^ 2 * Sin(RADIANOS(PCN7)) ^ 2)) ^ 3 * Sin(RADIANOS(0.000277777777777777))) * (1 + 2 * Tan(RADIANOS(PCN7) * Sign(PCN7)) ^ 2 + (PCA5B ^ 2 - PCD5B ^ 2) / PCD5B ^ 2 * Cos(RADIANOS(PCN7) * Sign(PCN7)) ^ 2) * 1.001200960640384 * (10 ^ 18)
        ' Longitude offset from the meridian in degrees from the odd-power terms PA_AS8, PA_AT8,
        ' PA_AU8.
        PCN8A = (PA_AS8 * PA_AQ8 - PA_AT8 * PA_AQ8 ^ 3 + PA_AU8 * PA_AQ8 ^ 5) / 3600
        ' East of the meridian the offset is subtracted from |PCD6|, west of it added, so PCN8
        ' grows westward; e.g. |PCD6| = 45 with a 0.9° offset gives 44.1 east and 45.9 west.
        If PCA10B > 500000 Then
            PCN8B = PCD6B * Sign(PCD6B) - PCN8A
        Else
            PCN8B = PCD6B * Sign(PCD6B) + PCN8A
        End If
        PCN8 = PCN8B
        ' Convergence series: 4.84813681107636E-06 is one arc second in radians, and PCP8, PCQ8,
        ' PCO8 multiply q, q³ and q⁵.
        PCO8 = Tan(RADIANOS(PCN7)) / (15 * (PCA5B / Sqrt(1 - (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCA5B) ^ 2 * Sin(RADIANOS(PCN7)) ^ 2)) ^ 5 * 4.84813681107636E-06) * (2 + 5 * Tan(RADIANOS(PCN7)) ^ 2 + 3 * Tan(RADIANOS(PCN7)) ^ 4) * 1.002002402241793 * (10 ^ 30)
        PCP8 = Tan(RADIANOS(PCN7)) / (PCA5B / Sqrt(1 - (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCA5B) ^ 2 * Sin(RADIANOS(PCN7)) ^ 2) * 4.84813681107636E-06) * 1.0004001600640255 * (10 ^ 6)
        PCQ8 = Tan(RADIANOS(PCN7)) / (3 * (PCA5B / Sqrt(1 - (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCA5B) ^ 2 * Sin(RADIANOS(PCN7)) ^ 2)) ^ 3 * 4.84813681107636E-06) * (1 + Tan(RADIANOS(PCN7)) ^ 2 - (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCD5B) ^ 2 * Cos(RADIANOS(PCN7)) ^ 2 - 2 * (Sqrt(PCA5B ^ 2 - PCD5B ^ 2) / PCD5B) ^ 4 * Cos(RADIANOS(PCN7)) ^ 4) * 1.001200960640384 * (10 ^ 18)
        ' Point scale factor 0.9996/sqrt(1-(cos φ·sin Δλ)²), with Δλ recovered as PCN8B - |PCD6|.
        PCR8 = 0.9996 / Sqrt(1 - (Cos(RADIANOS(PCL8B)) * Sin(RADIANOS(PCN8B - PCD6B * Sign(PCD6B)))) ^ 2)
        ' Gaussian mean radius sqrt(M·N), written as a·sqrt(1-e²)/(1-e²sin²φ).
        PCS8 = PCA5B * Sqrt(1 - (PCA5B ^ 2 - PCD5B ^ 2) / PCA5B ^ 2) / (1 - (PCA5B ^ 2 - PCD5B ^ 2) / PCA5B ^ 2 * Sin(RADIANOS(PCL8B)) ^ 2)
        PCT8 = PCS8 / (PCS8 + PCE16) * PCR8
        ' Convergence changes sign east of the meridian before being returned in degrees.
        If PCA10B > 500000 Then
            PCU8 = (PCP8 * PA_AQ8 - PCQ8 * PA_AQ8 ^ 3 + PCO8 * PA_AQ8 ^ 5) / 3600 * -1
        Else
            PCU8 = (PCP8 * PA_AQ8 - PCQ8 * PA_AQ8 ^ 3 + PCO8 * PA_AQ8 ^ 5) / 3600
        End If
        PA_AN8 = PCU8
    End Sub
    ''' <summary>
    ''' Local-plane factor XJC109Y of the point PCA10Y/PCD10Y: its UTM scale factor times R/(R+h), with
    ''' R the mean radius at the base latitude PCL8 and h the base height PCE16 (PCT8 above).
    ''' </summary>
    Private Sub CALCULA_LOCAL_AUXILIAR_COORD(ByVal PCA2 As String, ByVal PCA5 As Double, ByVal PCD5 As Double, ByVal PCD6 As Integer, ByVal PCA7 As String, ByVal PCA10 As Double, ByVal PCD10 As Double, ByVal PCE16 As Double, ByVal PCL8 As Double, ByVal PCN8 As Double, ByVal PCA7Y As String, ByVal PCA10Y As Double, ByVal PCD10Y As Double, ByRef XJC109Y As Double)
        Dim PCL8Y, PCN8Y, PA_AN8Y As Double
        ' Only the second point's latitude PCL8Y and longitude PCN8Y are used from this call; its
        ' convergence is discarded.
        CALCULA_LOCAL_AUXILIAR_BASE(PCA2, PCA5, PCD5, PCD6, PCA7Y, PCA10Y, PCD10Y, PCE16, PCL8Y, PCN8Y, PA_AN8Y)
        ' The radius is taken at the base latitude PCL8, not the point's own, so all points
        ' sharing a base share one R.
        Dim PCS8 As Double = PCA5 * Sqrt(1 - (PCA5 ^ 2 - PCD5 ^ 2) / PCA5 ^ 2) / (1 - (PCA5 ^ 2 - PCD5 ^ 2) / PCA5 ^ 2 * Sin(RADIANOS(PCL8)) ^ 2)
        ' PCN8Y - |PCD6| is the signed meridian offset, negative east of it (e.g. 44.1 - 45 =
        ' -0.9), passed with the point's latitude to FATOR_ESCALA.
        XJC109Y = PCS8 / (PCS8 + PCE16) * FATOR_ESCALA(PCL8Y, PCN8Y - PCD6 * Sign(PCD6), PCA5, PCD5)
    End Sub
    ''' <summary>
    ''' 4*Atan(1) is π, so 180 maps to π; the ByRef argument is not modified.
    ''' </summary>
    Private Function RADIANOS(ByRef ANGG As Double) As Double
        RADIANOS = ANGG * (4 * Atan(1) / 180)
    End Function
    ''' <summary>
    ''' Inverse of RADIANOS: π maps back to 180.
    ''' </summary>
    Private Function GRAUS(ByRef ANGR As Double) As Double
        GRAUS = ANGR * (180 / (4 * Atan(1)))
    End Function
    ''' <summary>
    ''' NCD from 0 to 6 sets the decimals of the seconds and -1 drops them; any other value leaves
    ''' the seconds text empty. "LAT" or "LON" in ISTR appends a hemisphere letter, anything else
    ''' prefixes "-" for negatives.
    ''' </summary>
    Function FCDEGGMS(ByVal ANGDEC As Double, ByVal NCD As Integer, ByVal ISTR As String) As String
        Dim FC, FM, FS As Double
        Dim XANGDEC As Double = ANGDEC
        ' Fix truncates toward zero, so a negative angle gives all three parts negative and Abs
        ' strips the sign; e.g. -23.5 gives FC -23, FM -30, FS 0, printed with NCD 2 and "LAT" as
        ' 23°30'00,00"S.
        FC = Fix(XANGDEC)
        FM = Fix((XANGDEC - FC) * 60)
        FS = ((XANGDEC - FC) * 60 - FM) * 60
        ' This local string hides the GRAUS function for the rest of the method.
        Dim GRAUS As String = Math.Abs(FC)
        Dim MIN As String = Format(Math.Abs(FM), "00")
        Dim SEG As String = ""
        If NCD = -1 Then
            SEG = ""
        End If
        If NCD = 0 Then
            SEG = Format(Math.Abs(FS), "00")
        End If
        If NCD = 1 Then
            SEG = Format(Math.Abs(FS), "00.0")
        End If
        If NCD = 2 Then
            SEG = Format(Math.Abs(FS), "00.00")
        End If
        If NCD = 3 Then
            SEG = Format(Math.Abs(FS), "00.000")
        End If
        If NCD = 4 Then
            SEG = Format(Math.Abs(FS), "00.0000")
        End If
        If NCD = 5 Then
            SEG = Format(Math.Abs(FS), "00.00000")
        End If
        If NCD = 6 Then
            SEG = Format(Math.Abs(FS), "00.000000")
        End If
        ' Rounding can print 60 seconds, e.g. 59.9996 with NCD 3 formats as "60.000"; "60" becomes
        ' "00", the minute is carried, and 60 minutes carry into the degrees.
        If Val(SEG) >= 60 Then
            SEG = "00" & Mid(SEG, 3)
            MIN = Format(Math.Abs(FM) + 1, "00")
            If MIN = "60" Then
                MIN = "00"
                GRAUS = Math.Abs(FC) + 1
            End If
        End If
        If NCD > -1 Then
            SEG = SEG + """"
        End If
        ' The decimal separator is forced to a comma whatever culture Format used.
        SEG = Replace(SEG, ".", ",")
        Dim STRSINAL As String
        Select Case ISTR
            Case "LAT"
                STRSINAL = "S"
                ' Zero latitude prints S and zero longitude W, since only strictly positive values
                ' choose N or E.
                If XANGDEC > 0 Then
                    STRSINAL = "N"
                End If
                FCDEGGMS = GRAUS + "°" + MIN + "'" + SEG + STRSINAL
            Case "LON"
                STRSINAL = "W"
                If XANGDEC > 0 Then
                    STRSINAL = "E"
                End If
                FCDEGGMS = GRAUS + "°" + MIN + "'" + SEG + STRSINAL
            Case Else
                STRSINAL = ""
                If XANGDEC < 0 Then
                    STRSINAL = "-"
                End If
                FCDEGGMS = STRSINAL + GRAUS + "°" + MIN + "'" + SEG
        End Select
    End Function
    ''' <summary>
    ''' Azimuth of the segment from vertex II-1 to vertex II, read with Val from the string
    ''' coordinate arrays; vertex 0 yields 0°, and the text has NCDA second decimals and no
    ''' hemisphere letter.
    ''' </summary>
    Function FAZMT(ByVal II As Integer) As String
        Dim VRE, VNO, VREA, VNOA, AZIMTr As Double
        If II = 0 Then ' atencao
            AZIMTr = 0
        Else
            VRE = Val(XCOORDX(II))
            VNO = Val(XCOORDY(II))
            VREA = Val(XCOORDX(II - 1))
            VNOA = Val(XCOORDY(II - 1))
            If VRE - VREA < 0 Then 'atencao
                ' 450 minus the arctangent turns an east-based counter-clockwise angle into a
                ' north-based clockwise azimuth, and westward segments add 180 since Atan spans
                ' only -90 to 90; e.g. dx -1, dy 1: 450 + 45 + 180 = 675, reduced below to 315.
                AZIMTr = 450 - GRAUS(Atan((VNO - VNOA) / (VRE - VREA))) + 180
            Else
                AZIMTr = 450 - GRAUS(Atan((VNO - VNOA) / (VRE - VREA)))
            End If
            ' A single subtraction brings results into range; e.g. dx 1, dy 1 gives 405, reduced
            ' to 45.
            If AZIMTr >= 360 Then
                AZIMTr = AZIMTr - 360
            End If
        End If
        FAZMT = FCDEGGMS(AZIMTr, NCDA, "")
    End Function
    Private Sub CALCULA_LOCAL_SGL()
        ' XSGL comes from the radio buttons; any value other than 1 or 2 leaves every output
        ' unchanged.
        If XSGL = 1 Then
            CALCULA_LOCAL_SGL1()
        End If
        If XSGL = 2 Then
            CALCULA_LOCAL_SGL2()
        End If
    End Sub
    ''' <summary>
    ''' The input arrays must be filled before ConvertLatLonAltToSgl1 runs, and its results are read
    ''' only afterwards from XCellsI16 to XCellsI20 and the XCells111, XCells19, XCells191 totals.
    ''' </summary>
    Private Sub CALCULA_LOCAL_SGL1()
        'QUALQUER COORDENADA
        XCells13 = Val(ComboBox4.Text) * -1
        XCells15 = 2
        XNCDA = NCDA
        ' Loops cover indices 0 to XCELLNPT-1; slot XCELLNPT is later set to a copy of vertex 0 to
        ' close the ring.
        XCELLNPT = XNPT - 1
        Dim k As Integer
        ' Stored coordinates are passed to the converter unchanged.
        For k = 0 To XCELLNPT - 1
            XCellsI2(k) = XCOORDX(k)
            XCellsI4(k) = XCOORDY(k)
            XCellsI6(k) = XCOORDZ(k)
        Next
        ConvertLatLonAltToSgl1()
        For k = 0 To XCELLNPT - 1
            XCOORDTLX(k) = XCellsI16(k).ToString("F" & NCDC)
            XCOORDTLY(k) = XCellsI17(k).ToString("F" & NCDC)
            XCOORDTLZ(k) = XCellsI18(k).ToString("F" & NCDC)
            ' UTM distance and azimuth slots are blanked, since this mode yields only local
            ' values.
            XDISTUTM(k) = ""
            XDISTTL(k) = XCellsI20(k).ToString("F" & NCDD)
            XAZMUTM(k) = ""
            XAZMTL(k) = XCellsI19(k)
        Next
        ' Closing vertex repeats the first local coordinates.
        XCOORDTLX(XCELLNPT) = XCellsI16(0).ToString("F" & NCDC)
        XCOORDTLY(XCELLNPT) = XCellsI17(0).ToString("F" & NCDC)
        XCOORDTLZ(XCELLNPT) = XCellsI18(0).ToString("F" & NCDC)
        XPERILOCAL = XCells111.ToString("F2")
        XAREALOCHA = XCells19.ToString("F4")
        XAREALOCM2 = XCells191.ToString("F2")
        ' ToString follows the current culture, so a comma separator is changed to a dot in these
        ' three totals only.
        XPERILOCAL = Replace(XPERILOCAL, ",", ".")
        XAREALOCHA = Replace(XAREALOCHA, ",", ".")
        XAREALOCM2 = Replace(XAREALOCM2, ",", ".")
    End Sub
    ''' <summary>
    ''' Same flow as CALCULA_LOCAL_SGL1, but each stored vertex is first treated as UTM and
    ''' converted to longitude and latitude before ConvertLatLonAltToSgl2 runs.
    ''' </summary>
    Private Sub CALCULA_LOCAL_SGL2()
        'QUALQUER COORDENADA
        XCells13 = Val(ComboBox4.Text) * -1
        XCells15 = 2
        XNCDA = NCDA
        XCELLNPT = XNPT - 1
        Dim k As Integer
        For k = 0 To XCELLNPT - 1
            ' CONVERTE_UTMGEO works through shared fields: VUTMX and VUTMY must be set before the
            ' call and VLODEC and VLADEC read right after it, per point.
            VUTMX = XCOORDX(k)
            VUTMY = XCOORDY(k)
            CONVERTE_UTMGEO()
            XCellsI2(k) = VLODEC
            XCellsI4(k) = VLADEC
            XCellsI6(k) = XCOORDZ(k)
        Next
        ConvertLatLonAltToSgl2()
        For k = 0 To XCELLNPT - 1
            XCOORDTLX(k) = XCellsI16(k).ToString("F" & NCDC)
            XCOORDTLY(k) = XCellsI17(k).ToString("F" & NCDC)
            XCOORDTLZ(k) = XCellsI18(k).ToString("F" & NCDC)
            XDISTUTM(k) = ""
            XDISTTL(k) = XCellsI20(k).ToString("F" & NCDD)
            XAZMUTM(k) = ""
            XAZMTL(k) = XCellsI19(k)
        Next
        XCOORDTLX(XCELLNPT) = XCellsI16(0).ToString("F" & NCDC)
        XCOORDTLY(XCELLNPT) = XCellsI17(0).ToString("F" & NCDC)
        XCOORDTLZ(XCELLNPT) = XCellsI18(0).ToString("F" & NCDC)
        XPERILOCAL = XCells111.ToString("F2")
        XAREALOCHA = XCells19.ToString("F4")
        XAREALOCM2 = XCells191.ToString("F2")
        XPERILOCAL = Replace(XPERILOCAL, ",", ".")
        XAREALOCHA = Replace(XAREALOCHA, ",", ".")
        XAREALOCM2 = Replace(XAREALOCM2, ",", ".")
    End Sub
    Private Sub RB1_CheckedChanged(sender As Object, e As EventArgs) Handles RB1.CheckedChanged
        ' XSGL 1 makes CALCULA_LOCAL_SGL run CALCULA_LOCAL_SGL1.
        XSGL = 1
    End Sub
    Private Sub RB2_CheckedChanged(sender As Object, e As EventArgs) Handles RB2.CheckedChanged
        ' XSGL 2 makes CALCULA_LOCAL_SGL run CALCULA_LOCAL_SGL2.
        XSGL = 2
    End Sub
End Class
