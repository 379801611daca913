' Validates the memorial's required inputs, totals the polygon perimeter, and saves and restores
' the whole form state in a registry key under the current user named by MLUREG. It also converts
' southern-hemisphere UTM coordinates to geographic degree-minute-second text. The form-level
' per-vertex arrays (XVERTICE through XLONGITUDE) are indexed from 0 to _pointCount - 1 and are
' shared by the loader, the saver and SUB_PERIMETRO. Saving recomputes scale factor, latitude and
' longitude for VIXTIPO 4, 5 and 6. It does this by loading _utmEasting and _utmNorthing, then
' calling CONVERTE and CALCULA_FATOR_ESCALA, and it refreshes XPERIMETRO before that value is
' written.
Partial Public Class FormMEMORIAL
    Inherits Form

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first empty field, which gets the focus and a
    ''' message. XFLAGVERIFICA is set to False only when every check passes; on failure it keeps
    ''' whatever value it had before the call.
    ''' </summary>
    Public Sub VERIFICADADOSX()
        'verificar dados de validação
        If String.IsNullOrEmpty(TXT02.Text) Then
            TXT02.Focus()
            MsgBox("*** Informe o Imovel. ***")
            Exit Sub
        End If
        If String.IsNullOrEmpty(TXT03.Text) Then
            TXT03.Focus()
            MsgBox("*** Informe o Proprietario. ***")
            Exit Sub
        End If
        If String.IsNullOrEmpty(TXT04.Text) Then
            TXT04.Focus()
            MsgBox("*** Informe o Municipio. ***")
            Exit Sub
        End If
        If String.IsNullOrEmpty(TXT05.Text) Then
            TXT05.Focus()
            MsgBox("*** Informe o Estado. ***")
            Exit Sub
        End If
        ' A count of zero means no polyline points are loaded, so nothing can be described.
        If _pointCount = "0" Then
            CMDSELECIONARPOLILINHA.Focus()
            MsgBox("*** Não há Pontos Selecionados. ***")
            Exit Sub
        End If
        If String.IsNullOrEmpty(ComboBox5.Text) Then
            ComboBox5.Focus()
            MsgBox("*** Selecione uma ESCALA. ***")
            Exit Sub
        End If
        If String.IsNullOrEmpty(ComboBox6.Text) Then
            ComboBox6.Focus()
            MsgBox("*** Selecione um FORMATO. ***")
            Exit Sub
        End If
        XFLAGVERIFICA = False
    End Sub
    ''' <summary>
    ''' A zero or negative count returns at once, leaving XPERIMETRO and TXT44 with their previous
    ''' values.
    ''' </summary>
    Public Sub SUB_PERIMETRO()
        If _pointCount <= 0 Then
            Exit Sub
        End If
        'perimetro
        Dim xTOTPERIMETRO As Double
        xTOTPERIMETRO = 0.0
        ' Each distance is formatted to _distanceDecimals decimals before it is added. The total is
        ' therefore built from the distances as formatted, not at full precision.
        For Index = 0 To _pointCount - 1
            ' Val reads the leading number with a period as decimal separator, and non-numeric
            ' text gives 0. Example with 2 decimals: "10.125" rounds away from zero to 10.13 and
            ' "20.004" to 20.00, so the total is 30.13.
            xTOTPERIMETRO = xTOTPERIMETRO + Math.Round(Val(XDISTANCIA(Index)), _distanceDecimals, MidpointRounding.AwayFromZero)
        Next
        ' FormatNumber follows the current regional settings, so a large total such as 1234.5 may
        ' come out with a group separator, as in "1,234.50".
        XPERIMETRO = FormatNumber(xTOTPERIMETRO, _distanceDecimals)
        TXT44.Text = XPERIMETRO
    End Sub
    ''' <summary>
    ''' Reads back every value that SUB_MEMORIAL_GR_VAR writes, under the same names. The key must
    ''' already exist, because OpenSubKey returns Nothing for a missing key. The first four values
    ''' have no default, so each must be present in the key.
    ''' </summary>
    Public Sub SUB_MEMORIAL_LE_VAR()
        'LER REGISTRO
        K_MLUREG = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(MLUREG)
        ' GetValue returns Nothing for a missing name, and ToString on it throws, which is why
        ' these four names are required.
        VSXIDE = K_MLUREG.GetValue("VSXIDE").ToString
        VSXIDEV = K_MLUREG.GetValue("VSXIDEV").ToString
        VSXDRV = K_MLUREG.GetValue("VSXDRV").ToString
        VSXDRVT = K_MLUREG.GetValue("VSXDRVT").ToString
        VSXIDELIC = K_MLUREG.GetValue("VSXIDELIC", "").ToString
        If VSXIDELIC <> "" Then
            LicenseLabel.Text = VSXIDELIC
        End If
        VSXARQD = K_MLUREG.GetValue("VSXARQD", "").ToString
        VSXMEARQ = K_MLUREG.GetValue("VSXMEARQ", "").ToString
        NOMEARQ = VSXMEARQ
        Me.Text = NOMEARQ
        VIXTIPO = K_MLUREG.GetValue("VIXTIPO")
        TXT02.Text = K_MLUREG.GetValue("VSXIMOVEL", "").ToString
        TXT03.Text = K_MLUREG.GetValue("VSXPROPRIETARIO", "").ToString
        TXT04.Text = K_MLUREG.GetValue("VSXMUNICIPIO", "").ToString
        TXT05.Text = K_MLUREG.GetValue("VSXESTADO", "").ToString
        TXT06.Text = K_MLUREG.GetValue("VSX06", "").ToString
        TXT07.Text = K_MLUREG.GetValue("VSX07", "").ToString
        TXT08.Text = K_MLUREG.GetValue("VSX08", "").ToString
        TXT09.Text = K_MLUREG.GetValue("VSX09", "").ToString
        TXT10.Text = K_MLUREG.GetValue("VSX10", "").ToString
        _mcText = K_MLUREG.GetValue("VSXMERIDIANO", "").ToString
        ComboBox4.Text = _mcText
        ' Defaults apply only when a name is absent, so a fresh key starts with scale 2000, format
        ' A4 and MODELO-1.
        ComboBox5.Text = K_MLUREG.GetValue("VSXESCALA", "2000").ToString
        ComboBox6.Text = K_MLUREG.GetValue("VSXFORMATO", "A4").ToString
        ComboBox10.Text = K_MLUREG.GetValue("VSXMODMEM", "MODELO-1").ToString
        TXT15.Text = K_MLUREG.GetValue("VSX15", "").ToString
        TXT16.Text = K_MLUREG.GetValue("VSX16", "").ToString
        TXT17.Text = K_MLUREG.GetValue("VSX17", "").ToString
        TXT18.Text = K_MLUREG.GetValue("VSX18", "").ToString
        TXTRESPONSAVEL.Text = K_MLUREG.GetValue("VSXRESPONSAVEL", "").ToString
        TXTTITULO.Text = K_MLUREG.GetValue("VSXTITULO", "").ToString
        TXTCREA.Text = K_MLUREG.GetValue("VSXCREA", "").ToString
        TXT74.Text = K_MLUREG.GetValue("VSX74", "").ToString
        ' The stored count bounds the loop below, so the arrays must have room for this many
        ' entries.
        _pointCount = K_MLUREG.GetValue("VSXNPT", 0)
        ' The list is cleared even when no points are stored, so entries from an earlier memorial
        ' never remain.
        LBPONTOS.Items.Clear()
        If _pointCount > 0 Then
            'poligono
            For Index = 0 To _pointCount - 1
                ' Each vertex field is stored under its base name followed by the index, for
                ' example VSXVERTICE0 and VSXVERTICE1.
                XVERTICE(Index) = K_MLUREG.GetValue("VSXVERTICE" & Index, "").ToString
                XPONTO(Index) = K_MLUREG.GetValue("VSXPONTO" & Index, "").ToString
                XDISTANCIA(Index) = K_MLUREG.GetValue("VSXDISTANCIA" & Index, "").ToString
                XRAIO(Index) = K_MLUREG.GetValue("VSXRAIO" & Index, "").ToString
                XCOMP(Index) = K_MLUREG.GetValue("VSXCOMP" & Index, "").ToString
                XAZIMUTE(Index) = K_MLUREG.GetValue("VSXAZIMUTE" & Index, "").ToString
                XCOORDX(Index) = K_MLUREG.GetValue("VSXCOORDX" & Index, "").ToString
                XCOORDY(Index) = K_MLUREG.GetValue("VSXCOORDY" & Index, "").ToString
                XSITUACAO(Index) = K_MLUREG.GetValue("VSXSITUACAO" & Index, "").ToString
                XCONFRONTA(Index) = K_MLUREG.GetValue("VSXCONFRONTA" & Index, "").ToString
                XFESCALA(Index) = K_MLUREG.GetValue("VSXFESCALA" & Index, "").ToString
                XLATITUDE(Index) = K_MLUREG.GetValue("VSXLATITUDE" & Index, "").ToString
                XLONGITUDE(Index) = K_MLUREG.GetValue("VSXLONGITUDE" & Index, "").ToString
            Next
            ' Called only after all arrays are filled, since the list is rebuilt from them.
            Call LBPONTOS_ATUALIZA()
        End If
        'area
        XDATA = K_MLUREG.GetValue("VSXDATA", "").ToString
        XAREAM2 = K_MLUREG.GetValue("VSXAREAM2", "").ToString
        XAREAHA = K_MLUREG.GetValue("VSXAREAHA", "").ToString
        XPERIMETRO = K_MLUREG.GetValue("VSXPERIMETRO", "").ToString
        ' Hectares come first, then square metres, for example "1.25 / 12500".
        TXT43.Text = XAREAHA + " / " + XAREAM2
        TXT44.Text = XPERIMETRO
        'CENTROIDE
        XPONTOX = K_MLUREG.GetValue("VSXPONTOX", "").ToString
        XLONGIT = K_MLUREG.GetValue("VSXLONGIT", "").ToString
        XLATITU = K_MLUREG.GetValue("VSXLATITU", "").ToString
        XFATORK = K_MLUREG.GetValue("VSXFATORK", "").ToString
        XCONVER = K_MLUREG.GetValue("VSXCONVER", "").ToString
        XDATUM = K_MLUREG.GetValue("VSXDATUM", "").ToString
        ' The default of 3 selects the last ellipsoid branch in CONVERTE.
        IDATUM = K_MLUREG.GetValue("VSXIDATUM", 3)
        _flagC = K_MLUREG.GetValue("VSXFLAGC", "").ToString
        _flagV = K_MLUREG.GetValue("VSXFLAGV", "").ToString
        ' The two decimal counts are used as indexes into _ddCodeList and _dcCodeList below, so
        ' stored values must be valid positions in those lists.
        _distanceDecimals = K_MLUREG.GetValue("VSXNCDD", 2)
        _coordinateDecimals = K_MLUREG.GetValue("VSXNCDC", 2)
        TXT81.Text = K_MLUREG.GetValue("VSX81", "").ToString
        TXT82.Text = K_MLUREG.GetValue("VSX82", "").ToString
        TXT83.Text = K_MLUREG.GetValue("VSX83", "").ToString
        TXT84.Text = K_MLUREG.GetValue("VSX84", "").ToString
        ComboBox8.Text = _ddCodeList(_distanceDecimals)
        ComboBox9.Text = _dcCodeList(_coordinateDecimals)
        ' F I M
        K_MLUREG.Close()
    End Sub
    ''' <summary>
    ''' Mirrors SUB_MEMORIAL_LE_VAR name for name. ReadWriteSubTree opens the existing key for
    ''' writing, but it does not create one. Integers are written as DWord so that the loader gets
    ''' numbers back rather than text.
    ''' </summary>
    Public Sub SUB_MEMORIAL_GR_VAR()
        'GRAVAR REGISTRO
        K_MLUREG = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(MLUREG, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_MLUREG.SetValue("VSXMEARQ", VSXMEARQ, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VIXTIPO", VIXTIPO, Microsoft.Win32.RegistryValueKind.DWord)
        K_MLUREG.SetValue("VSXIMOVEL", TXT02.Text, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSXPROPRIETARIO", TXT03.Text, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSXMUNICIPIO", TXT04.Text, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSXESTADO", TXT05.Text, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSX06", TXT06.Text, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSX07", TXT07.Text, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSX08", TXT08.Text, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSX09", TXT09.Text, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSX10", TXT10.Text, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSXMERIDIANO", _mcText, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSXESCALA", ComboBox5.Text, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSXFORMATO", ComboBox6.Text, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSXMODMEM", ComboBox10.Text, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSXRESPONSAVEL", TXTRESPONSAVEL.Text, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSXTITULO", TXTTITULO.Text, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSXCREA", TXTCREA.Text, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSX74", TXT74.Text, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSX15", TXT15.Text, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSX16", TXT16.Text, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSX17", TXT17.Text, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSX18", TXT18.Text, Microsoft.Win32.RegistryValueKind.String)
        ' Only indexes below the new count are written. Entries left over from an earlier, larger
        ' polygon stay in the key, but the loader never reads past VSXNPT.
        K_MLUREG.SetValue("VSXNPT", _pointCount, Microsoft.Win32.RegistryValueKind.DWord)
        If _pointCount > 0 Then
            'poligono
            For Index = 0 To _pointCount - 1
                K_MLUREG.SetValue("VSXVERTICE" & Index, XVERTICE(Index), Microsoft.Win32.RegistryValueKind.String)
                K_MLUREG.SetValue("VSXPONTO" & Index, XPONTO(Index), Microsoft.Win32.RegistryValueKind.String)
                K_MLUREG.SetValue("VSXDISTANCIA" & Index, XDISTANCIA(Index), Microsoft.Win32.RegistryValueKind.String)
                K_MLUREG.SetValue("VSXRAIO" & Index, XRAIO(Index), Microsoft.Win32.RegistryValueKind.String)
                K_MLUREG.SetValue("VSXCOMP" & Index, XCOMP(Index), Microsoft.Win32.RegistryValueKind.String)
                K_MLUREG.SetValue("VSXAZIMUTE" & Index, XAZIMUTE(Index), Microsoft.Win32.RegistryValueKind.String)
                K_MLUREG.SetValue("VSXCOORDX" & Index, XCOORDX(Index), Microsoft.Win32.RegistryValueKind.String)
                K_MLUREG.SetValue("VSXCOORDY" & Index, XCOORDY(Index), Microsoft.Win32.RegistryValueKind.String)
                K_MLUREG.SetValue("VSXSITUACAO" & Index, XSITUACAO(Index), Microsoft.Win32.RegistryValueKind.String)
                K_MLUREG.SetValue("VSXCONFRONTA" & Index, XCONFRONTA(Index), Microsoft.Win32.RegistryValueKind.String)
                ' For these types the three values are recomputed from the vertex's UTM
                ' coordinates and written to the registry only. XFESCALA, XLATITUDE and XLONGITUDE
                ' in memory keep their earlier contents. The conversion also uses the current
                ' _mcText and IDATUM, so both must be set before saving.
                If VIXTIPO = 4 Or VIXTIPO = 5 Or VIXTIPO = 6 Then
                    ' CONVERTE reads these two fields, so they must be assigned before the call.
                    ' CALCULA_FATOR_ESCALA runs next, and its VFATORESCALA is written right after.
                    _utmEasting = XCOORDX(Index)
                    _utmNorthing = XCOORDY(Index)
                    Call CONVERTE()
                    Call CALCULA_FATOR_ESCALA()
                    K_MLUREG.SetValue("VSXFESCALA" & Index, VFATORESCALA, Microsoft.Win32.RegistryValueKind.String)
                    K_MLUREG.SetValue("VSXLATITUDE" & Index, _latitudeText, Microsoft.Win32.RegistryValueKind.String)
                    K_MLUREG.SetValue("VSXLONGITUDE" & Index, _longitudeText, Microsoft.Win32.RegistryValueKind.String)
                Else
                    ' Other types keep whatever values were loaded or entered for each vertex.
                    K_MLUREG.SetValue("VSXFESCALA" & Index, XFESCALA(Index), Microsoft.Win32.RegistryValueKind.String)
                    K_MLUREG.SetValue("VSXLATITUDE" & Index, XLATITUDE(Index), Microsoft.Win32.RegistryValueKind.String)
                    K_MLUREG.SetValue("VSXLONGITUDE" & Index, XLONGITUDE(Index), Microsoft.Win32.RegistryValueKind.String)
                End If
            Next
            'perimetro
            Call SUB_PERIMETRO()
        End If
        'area
        K_MLUREG.SetValue("VSXDATA", XDATA, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSXAREAM2", XAREAM2, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSXAREAHA", XAREAHA, Microsoft.Win32.RegistryValueKind.String)
        ' When points exist, XPERIMETRO was just recomputed by SUB_PERIMETRO from the saved
        ' distances; with no points it is written unchanged.
        K_MLUREG.SetValue("VSXPERIMETRO", XPERIMETRO, Microsoft.Win32.RegistryValueKind.String)
        'CENTROIDE
        K_MLUREG.SetValue("VSXPONTOX", XPONTOX, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSXLONGIT", XLONGIT, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSXLATITU", XLATITU, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSXFATORK", XFATORK, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSXCONVER", XCONVER, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSXDATUM", XDATUM, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSXIDATUM", IDATUM, Microsoft.Win32.RegistryValueKind.DWord)
        K_MLUREG.SetValue("VSXFLAGC", _flagC, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSXFLAGV", _flagV, Microsoft.Win32.RegistryValueKind.String)
        ' Stored as integers so that the loader can use them directly as list indexes.
        K_MLUREG.SetValue("VSXNCDD", _distanceDecimals, Microsoft.Win32.RegistryValueKind.DWord)
        K_MLUREG.SetValue("VSXNCDC", _coordinateDecimals, Microsoft.Win32.RegistryValueKind.DWord)
        K_MLUREG.SetValue("VSX81", TXT81.Text, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSX82", TXT82.Text, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSX83", TXT83.Text, Microsoft.Win32.RegistryValueKind.String)
        K_MLUREG.SetValue("VSX84", TXT84.Text, Microsoft.Win32.RegistryValueKind.String)
        ' F I M
        K_MLUREG.Close()
    End Sub
    ''' <summary>
    ''' Converts the easting and northing in _utmEasting and _utmNorthing to latitude and longitude.
    ''' It produces _longitudeText and _latitudeText as degree-minute-second strings, plus
    ''' _longitudeCm and _latitudeCm packed as degrees.minutes seconds. IDATUM selects the ellipsoid
    ''' axes and _mcText gives the central meridian.
    ''' </summary>
    Public Sub CONVERTE()
        _piValue = 3.14159265358979
        Dim MA As Double
        Dim MB As Double
        ' Only IDATUM values 0 to 3 set the axes. Any other value leaves MA and MB at zero, so the
        ' constants below turn into NaN and so do the outputs.
        If IDATUM = 0 Then  'sa69
            MA = 6378160
            MB = 6356774.71919531
        End If
        If IDATUM = 1 Then  'if
            MA = 6378388
            MB = 6356911.94612795
        End If
        If IDATUM = 2 Then  'wgs84
            MA = 6378137
            MB = 6356752.31424518
        End If
        If IDATUM = 3 Then  'sirgas2000
            MA = 6378137
            MB = 6356752.31
        End If
        Dim MF As Double, [ME] As Double, ESQ As Double, NC As Double
        MF = Math.Sqrt(MA ^ 2 - MB ^ 2) / MA
        ' ME is the second eccentricity and ESQ its square, while NC is the polar radius of
        ' curvature a²/b, used in the radius and arc terms below.
        [ME] = Math.Sqrt(MA ^ 2 - MB ^ 2) / MB
        ESQ = [ME] ^ 2
        NC = (MA * MA) / MB
        Dim FE As Double
        ' Val turns non-numeric or empty text into 0 rather than throwing.
        FE = Val(_utmEasting)
        Dim FN As Double
        FN = Val(_utmNorthing)
        Dim ZONA As String
        ZONA = "S"
        Dim FM As Double
        Dim XX As String
        ' Subtracting the 10,000,000 m false northing treats every point as southern hemisphere,
        ' which matches the fixed "S" later on.
        FM = FN - 10000000.0#
        Dim MC As Double, MG As Double, CF As Double
        Dim T As Double, a As Double, aa As Double, E2 As Double, E4 As Double, E6 As Double
        Dim E1 As Double, E3 As Double, E5 As Double, E7 As Double
        Dim U As Double, E As Double, sigma As Double, Psi As Double
        Dim LAMB0 As Double
        ' The meridian is entered as a positive number and negated here, so "51" gives MC = -51,
        ' and the longitude result is offset from it.
        MC = Val(_mcText) * -1
        LAMB0 = (MC + 183) / 6
        ' MG is the angle in radians from which the series below starts, as its use in Sin and Cos
        ' shows.
        MG = FM / (6363651.2449104)
        ' 0.9996 is the UTM scale factor on the central meridian, applied to the radius of
        ' curvature at MG.
        CF = NC / (1 + ESQ * Math.Cos(MG) ^ 2) ^ 0.5 * 0.9996
        ' Removes the 500,000 m false easting, giving the scaled distance from the central
        ' meridian.
        a = (FE - 500000) / CF
        T = Math.Sin(2 * MG)
        aa = T * Math.Cos(MG) ^ 2
        E2 = MG + T / 2
        E4 = (3 * E2 + aa) / 4
        E6 = (5 * E4 + aa * Math.Cos(MG) ^ 2) / 3
        E1 = 3 / 4 * ESQ
        E3 = 5 / 3 * E1 ^ 2
        E5 = 35 / 27 * E1 ^ 3
        ' E7 is the scaled meridian arc length at MG. U is the northing left over after it, which
        ' corrects the latitude through Psi.
        E7 = 0.9996 * NC * (MG - E1 * E2 + E3 * E4 - E5 * E6)
        U = (FM - E7) / CF
        E = ESQ * a ^ 2 / 2 * Math.Cos(MG) ^ 2
        sigma = a * (1 - E / 3)
        Psi = U * (1 - E) + MG
        Dim b As Double, E10 As Double, E11 As Double
        ' b is the hyperbolic sine of sigma, built from Exp.
        b = (Math.Exp(sigma) - Math.Exp(-sigma)) / 2
        E10 = Math.Atan(b / Math.Cos(Psi))
        E11 = Math.Atan(Math.Cos(E10) * Math.Tan(Psi))
        'longitude
        Dim [LONG] As Double, D1 As Double, D2 As Double, D3 As Double
        ' E10 is the angular offset from the central meridian, converted to degrees and added to
        ' MC.
        [LONG] = (E10 / _piValue * 180) + MC
        Dim LAT As Double, E12 As Double
        E12 = MG + (1 + ESQ * Math.Cos(MG) ^ 2 - 1.5 * ESQ * Math.Sin(MG) * Math.Cos(MG) * (E11 - MG)) * (E11 - MG)
        LAT = (E12 / _piValue) * 180
        ' Fix truncates toward zero, so for negative angles all three parts are negative. Example:
        ' -51.5125 gives D1 = -51, D2 = -30 and D3 = -45.
        D1 = Fix([LONG])
        D2 = Fix(([LONG] - D1) * 60)
        D3 = (([LONG] - D1) * 60 - D2) * 60
        Dim D4 As Double, D5 As Double, D6 As Double
        D4 = Fix(LAT)
        D5 = Fix((LAT - D4) * 60)
        D6 = ((LAT - D4) * 60 - D5) * 60
        Dim G1 As String, G2 As String, G3 As String, G4 As String, G5 As String, G6 As String
        ' Signs are dropped here and shown by the hemisphere letter instead. The example above
        ' becomes 51°30'45.000" W, with seconds always given three decimals.
        G1 = Math.Abs(D1)
        G2 = Math.Abs(D2)
        G3 = Format(Math.Abs(D3), "00.000")
        ' Only a positive longitude gets E; zero and negative values get W.
        If [LONG] > 0 Then
            G4 = "E"
        Else
            G4 = "W"
        End If
        _longitudeText = G1 + "°" + G2 + "'" + G3 + Chr(34) + " " + G4
        G4 = Math.Abs(D4)
        G5 = Math.Abs(D5)
        G6 = Format(Math.Abs(D6), "00.000")
        ' The latitude letter is always S, whatever the sign of LAT.
        XX = "S"
        _latitudeText = G4 & "°" & G5 & "'" & G6 & Chr(34) & " " & XX
        ' Packs minutes and seconds into the fraction. The example above gives -51 - 0.30 - 0.0045
        ' = -51.3045, keeping the sign of the degrees.
        _longitudeCm = D1 + (D2 / 100) + (D3 / 10000)
        _latitudeCm = D4 + (D5 / 100) + (D6 / 10000)
    End Sub
End Class
