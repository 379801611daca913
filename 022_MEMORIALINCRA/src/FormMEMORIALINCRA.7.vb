' Copies the memorial form's state into the registry: the header text boxes and combo selections,
' the vertex arrays, the UTM-derived geographic values, the datum, the flags, the
' responsible-professional data, and the area and perimeter figures. A CAD-version value read
' first chooses between two vertex layouts, either one semicolon-packed string per vertex or one
' registry value per field per vertex. That choice is also stored as X00 beside the data. For the
' UTM-based survey types, the local calculations and the UTM-to-geographic conversion run during
' the export, and the first vertex's results become the summary values. The shared fields (arrays,
' vertex count, type code) must already be filled before the call.
Imports System
Imports System.Data
Imports Bricscad.ApplicationServices
Imports Teigha.DatabaseServices
Imports Bricscad.EditorInput
Imports Teigha.Runtime
Imports Bricscad.Windows
Imports Teigha.Geometry
Imports Bricscad.Runtime
Imports Teigha.Colors
Imports Bricscad.Colors
Imports System.Security
Imports Newtonsoft.Json
Imports Teigha.Publishing
Imports Teigha.BoundaryRepresentation
Imports Microsoft.Win32
Imports System.Math
Imports System.Net.Mail
Imports System.Drawing.Drawing2D


Partial Public Class FormMEMORIALINCRA
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes everything under MEMREG in one pass and closes the key at the end. An exception from
    ''' any unguarded step stops the export, and later values are not written; only the local
    ''' calculations have their errors swallowed.
    ''' </summary>
    Private Sub GR_VAR_REGX()

        ' OpenSubKey returns Nothing when MICREG does not exist, so that key must be present. A
        ' missing CADV value reads as an empty string and therefore selects the single-asterisk
        ' layout.
        K_MICREG = Registry.CurrentUser.OpenSubKey(MICREG)
        XCADV = K_MICREG.GetValue("CADV", "").ToString
        K_MICREG.Close()

        ' Only the exact text ZW2017 selects the per-field layout marked **. Every other CAD
        ' version, including an empty one, uses the packed layout marked *.
        If XCADV = "ZW2017" Then
            X00 = "**"
        Else
            X00 = "*"
        End If

        ' LER TEXTOS-----------------
        K_MEMREG = Registry.CurrentUser.OpenSubKey(MEMREG, RegistryKeyPermissionCheck.ReadWriteSubTree)
        ' ReadWriteSubTree opens MEMREG for writing. Like MICREG, the key must already exist,
        ' because OpenSubKey does not create it.
        K_MEMREG.SetValue("VXTIPO", XTIPO, RegistryValueKind.DWord)
        K_MEMREG.SetValue("VXARQM", XARQM, RegistryValueKind.String)
        K_MEMREG.SetValue("VSXNFONTE", ComboBox8.Text, RegistryValueKind.String)

        ' X01 to X18 mirror header controls one-to-one. X10 and X16 always hold a fixed X and take
        ' nothing from the form.
        K_MEMREG.SetValue("X00", X00, RegistryValueKind.String)
        K_MEMREG.SetValue("X01", TXTCODIGO.Text, RegistryValueKind.String)
        K_MEMREG.SetValue("X02", TXTIMOVEL.Text, RegistryValueKind.String)
        K_MEMREG.SetValue("X03", TXTPROPRIETARIO.Text, RegistryValueKind.String)
        K_MEMREG.SetValue("X04", TXTMUNICIPIO.Text, RegistryValueKind.String)
        K_MEMREG.SetValue("X05", TXTESTADO.Text, RegistryValueKind.String)
        K_MEMREG.SetValue("X06", TXTCOMARCA.Text, RegistryValueKind.String)
        K_MEMREG.SetValue("X07", TXTMATRICULA.Text, RegistryValueKind.String)
        K_MEMREG.SetValue("X08", TXTCERTIFICA.Text, RegistryValueKind.String)
        K_MEMREG.SetValue("X09", TXTCPFCNPJ.Text, RegistryValueKind.String)
        K_MEMREG.SetValue("X10", "X", RegistryValueKind.String)
        K_MEMREG.SetValue("X11", ComboBox4.Text, RegistryValueKind.String)
        K_MEMREG.SetValue("X12", ComboBox5.Text, RegistryValueKind.String)
        K_MEMREG.SetValue("X13", ComboBox6.Text, RegistryValueKind.String)
        K_MEMREG.SetValue("X14", ComboBox1.Text, RegistryValueKind.String)
        K_MEMREG.SetValue("X15", ComboBox3.Text, RegistryValueKind.String)
        K_MEMREG.SetValue("X16", "X", RegistryValueKind.String)
        K_MEMREG.SetValue("X17", TXTCNS.Text, RegistryValueKind.String)
        K_MEMREG.SetValue("X18", TXTCINCRA.Text, RegistryValueKind.String)

        ' LER AREA E PERIMETRO------------------

        If XTIPO = 4 Or XTIPO = 5 Or XTIPO = 6 Or XTIPO = 9 Or XTIPO = 31 Or XTIPO = 91 Or XTIPO = 92 Then
            ' The local calculations run only for type codes 4, 5, 6, 9, 31, 91 and 92, and only
            ' when there is at least one vertex. Any exception they raise is discarded, so the
            ' values written afterwards are whatever the shared fields hold at that point.
            If XNPT > 0 Then
                Try
                    CALCULA_LOCAL()
                    CALCULA_LOCAL_SGL()
                Catch

                End Try
            End If
        End If

        ' Both counts are stored as DWord. X20 gives the number of per-vertex entries that follow.
        K_MEMREG.SetValue("X19", XSGL, RegistryValueKind.DWord)
        K_MEMREG.SetValue("X20", XNPT, RegistryValueKind.DWord)

        Dim X21A As String
        ' Packed layout: each vertex becomes one value named X20 followed by its index (X200,
        ' X201, ...). It holds 32 fields separated by semicolons and ends with ;*.
        If XNPT > 0 And X00 = "*" Then
            For I = 0 To XNPT - 1
                ' Boundaries with more than 500 vertices echo a running vertex number to the
                ' command line. At 500 or fewer vertices nothing is printed.
                If XNPT > 500 Then
                    ed.WriteMessage(vbCrLf & (I + 1).ToString)
                End If
                X21 = XVERTICE(I)
                X22 = XPONTO(I)
                X23 = XDISTANCIA(I)
                X23A = XRAIO(I)
                X23B = XCOMP(I)
                X24 = XAZIMUTE(I)
                X25 = XCOORDX(I)
                X26 = XCOORDY(I)
                X27 = XSITUACAO(I)
                ' The semicolon is the field separator of the packed record, so any semicolon in
                ' the neighbour text becomes a colon; otherwise it would split the record into an
                ' extra field. For example, 'Road; north side' is stored as 'Road: north side'.
                X28 = XCONFRONTA(I).Replace(";", ":")

                If XTIPO = 4 Or XTIPO = 5 Or XTIPO = 6 Or XTIPO = 9 Or XTIPO = 31 Or XTIPO = 91 Or XTIPO = 92 Then
                    ' For the UTM-based types, the geographic values are recomputed from the
                    ' vertex's X/Y. VUTMX and VUTMY are set, CONVERTE_UTMGEO and then
                    ' CALCULA_CONVERGENCIA_FATORDEESCALA are called, and the results are read back
                    ' from VFATORESCALA, VLA, VLO, VLADEC, VLODEC and VCM.
                    VUTMX = XCOORDX(I)
                    VUTMY = XCOORDY(I)
                    CONVERTE_UTMGEO()
                    CALCULA_CONVERGENCIA_FATORDEESCALA()
                    ' Only the first vertex supplies the summary point, longitude, latitude, scale
                    ' factor and convergence that are later written as X51 to X55.
                    If I = 0 Then
                        XPONTO1 = XPONTO(I)
                        XLONGIT = VLO
                        XLATITU = VLA
                        XFATORK = VFATORESCALA
                        XCONVER = VCM
                    End If

                    X29 = VFATORESCALA
                    X30 = VLA
                    X31 = VLO
                    X32 = VLADEC
                    X33 = VLODEC
                Else
                    ' Other types reuse the geographic values already held in the per-vertex
                    ' arrays, with no conversion.
                    X29 = XFESCALA(I)
                    X30 = XLATITUDE(I)
                    X31 = XLONGITUDE(I)
                    X32 = XLATDEC(I)
                    X33 = XLONDEC(I)
                End If

                X34 = XCOORDZ(I)
                X35 = XSGX(I)
                X36 = XSGY(I)
                X37 = XSGZ(I)
                ' A Nothing entry is replaced by an empty string in the array itself. The packed
                ' record then gets an empty field, and the per-field layout never passes Nothing
                ' to SetValue, which rejects it.
                If IsNothing(XDADOSPDF(I)) Then XDADOSPDF(I) = ""
                X38 = XDADOSPDF(I)
                If IsNothing(XHANDLE(I)) Then XHANDLE(I) = ""
                X39 = XHANDLE(I)

                X40 = XCOORDTLX(I)
                X41 = XCOORDTLY(I)
                X42 = XCOORDTLZ(I)

                X43 = XDISTUTM(I)
                X44 = XDISTTL(I)
                X45 = XAZMUTM(I)
                X46 = XAZMTL(I)

                X47 = XMETPOS(I)
                X48 = XTIPLIM(I)
                X49 = XCNS(I)
                X50 = XMATR(I)

                X21A = X21 + ";" + X22 + ";" + X23 + ";" + X23A + ";" + X23B + ";" + X24 + ";" + X25 + ";" + X26 + ";" + X27 + ";" + X28 + ";" + X29 + ";" + X30 + ";"
                X21A = X21A + X31 + ";" + X32 + ";" + X33 + ";" + X34 + ";" + X35 + ";" + X36 + ";" + X37 + ";" + X38 + ";" + X39 + ";" + X40 + ";"
                X21A = X21A + X41 + ";" + X42 + ";" + X43 + ";" + X44 + ";" + X45 + ";" + X46 + ";" + X47 + ";" + X48 + ";" + X49 + ";" + X50 + ";*"
                ' The index is appended as plain decimal text with no padding, so vertex 12 is
                ' stored as X2012.
                K_MEMREG.SetValue("X20" + I.ToString, X21A, RegistryValueKind.String)
            Next I
        End If

        If XNPT > 0 And X00 <> "*" Then

            For I = 0 To XNPT - 1
                If XNPT > 500 Then
                    ed.WriteMessage(vbCrLf & "GR-REG>>> " + I.ToString + "-" + XPONTO(I))
                End If
                K_MEMREG.SetValue("X21" + I.ToString, XVERTICE(I), RegistryValueKind.String)
                K_MEMREG.SetValue("X22" + I.ToString, XPONTO(I), RegistryValueKind.String)
                K_MEMREG.SetValue("X23" + I.ToString, XDISTANCIA(I), RegistryValueKind.String)
                K_MEMREG.SetValue("X23A" + I.ToString, XRAIO(I), RegistryValueKind.String)
                K_MEMREG.SetValue("X23B" + I.ToString, XCOMP(I), RegistryValueKind.String)
                K_MEMREG.SetValue("X24" + I.ToString, XAZIMUTE(I), RegistryValueKind.String)
                K_MEMREG.SetValue("X25" + I.ToString, XCOORDX(I), RegistryValueKind.String)
                K_MEMREG.SetValue("X26" + I.ToString, XCOORDY(I), RegistryValueKind.String)
                K_MEMREG.SetValue("X27" + I.ToString, XSITUACAO(I), RegistryValueKind.String)
                ' In this layout the neighbour text is stored unchanged, since no separator is
                ' involved.
                K_MEMREG.SetValue("X28" + I.ToString, XCONFRONTA(I), RegistryValueKind.String)

                If XTIPO = 4 Or XTIPO = 5 Or XTIPO = 6 Or XTIPO = 9 Or XTIPO = 31 Or XTIPO = 91 Or XTIPO = 92 Then
                    VUTMX = XCOORDX(I)
                    VUTMY = XCOORDY(I)
                    CONVERTE_UTMGEO()
                    CALCULA_CONVERGENCIA_FATORDEESCALA()

                    If I = 0 Then
                        XPONTO1 = XPONTO(I)
                        XLONGIT = VLO
                        XLATITU = VLA
                        XFATORK = VFATORESCALA

                        XCONVER = VCM
                    End If

                    ' These values are written with the String kind, so they are stored as text
                    ' whatever type the shared fields have.
                    K_MEMREG.SetValue("X29" + I.ToString, VFATORESCALA, RegistryValueKind.String)
                    K_MEMREG.SetValue("X30" + I.ToString, VLA, RegistryValueKind.String)
                    K_MEMREG.SetValue("X31" + I.ToString, VLO, RegistryValueKind.String)
                    K_MEMREG.SetValue("X32" + I.ToString, VLADEC, RegistryValueKind.String)
                    K_MEMREG.SetValue("X33" + I.ToString, VLODEC, RegistryValueKind.String)

                Else
                    K_MEMREG.SetValue("X29" + I.ToString, XFESCALA(I), RegistryValueKind.String)
                    K_MEMREG.SetValue("X30" + I.ToString, XLATITUDE(I), RegistryValueKind.String)
                    K_MEMREG.SetValue("X31" + I.ToString, XLONGITUDE(I), RegistryValueKind.String)
                    K_MEMREG.SetValue("X32" + I.ToString, XLATDEC(I), RegistryValueKind.String)
                    K_MEMREG.SetValue("X33" + I.ToString, XLONDEC(I), RegistryValueKind.String)
                End If

                K_MEMREG.SetValue("X34" + I.ToString, XCOORDZ(I), RegistryValueKind.String)
                K_MEMREG.SetValue("X35" + I.ToString, XSGX(I), RegistryValueKind.String)
                K_MEMREG.SetValue("X36" + I.ToString, XSGY(I), RegistryValueKind.String)
                K_MEMREG.SetValue("X37" + I.ToString, XSGZ(I), RegistryValueKind.String)
                If IsNothing(XDADOSPDF(I)) Then XDADOSPDF(I) = ""
                K_MEMREG.SetValue("X38" + I.ToString, XDADOSPDF(I), RegistryValueKind.String)
                If IsNothing(XHANDLE(I)) Then XHANDLE(I) = ""
                K_MEMREG.SetValue("X39" + I.ToString, XHANDLE(I), RegistryValueKind.String)

                K_MEMREG.SetValue("X40" + I.ToString, XCOORDTLX(I), RegistryValueKind.String)
                K_MEMREG.SetValue("X41" + I.ToString, XCOORDTLY(I), RegistryValueKind.String)
                K_MEMREG.SetValue("X42" + I.ToString, XCOORDTLZ(I), RegistryValueKind.String)
                K_MEMREG.SetValue("X43" + I.ToString, XDISTUTM(I), RegistryValueKind.String)
                K_MEMREG.SetValue("X44" + I.ToString, XDISTTL(I), RegistryValueKind.String)
                K_MEMREG.SetValue("X45" + I.ToString, XAZMUTM(I), RegistryValueKind.String)
                K_MEMREG.SetValue("X46" + I.ToString, XAZMTL(I), RegistryValueKind.String)
                K_MEMREG.SetValue("X47" + I.ToString, XMETPOS(I), RegistryValueKind.String)
                K_MEMREG.SetValue("X48" + I.ToString, XTIPLIM(I), RegistryValueKind.String)

                K_MEMREG.SetValue("X49" + I.ToString, XCNS(I), RegistryValueKind.String)
                K_MEMREG.SetValue("X50" + I.ToString, XMATR(I), RegistryValueKind.String)
            Next I
        End If

        ' LER PERIMETRO------------------------
        SUB_PERIMETRO()

        ' These summary values come from the first vertex of a UTM-type conversion above. For
        ' other types, or with no vertices, they are written as they stood before this method ran.
        K_MEMREG.SetValue("X51", XPONTO1, RegistryValueKind.String)
        K_MEMREG.SetValue("X52", XLONGIT, RegistryValueKind.String)
        K_MEMREG.SetValue("X53", XLATITU, RegistryValueKind.String)
        K_MEMREG.SetValue("X54", XFATORK, RegistryValueKind.String)
        K_MEMREG.SetValue("X55", XCONVER, RegistryValueKind.String)
        K_MEMREG.SetValue("X56", XDATUM, RegistryValueKind.String)
        ' Val takes the leading numeric part of IDATUM before it is stored as DWord. For example,
        ' '2' gives 2, and text with no leading digits gives 0.
        K_MEMREG.SetValue("X57", Val(IDATUM), RegistryValueKind.DWord)

        K_MEMREG.SetValue("X58", XFLAGC, RegistryValueKind.String)
        K_MEMREG.SetValue("X59", XFLAGV, RegistryValueKind.String)
        K_MEMREG.SetValue("X60", XFLAGIMP, RegistryValueKind.String)

        ' CInt requires each of these combo texts to be numeric. An empty or non-numeric entry
        ' throws here, and nothing from X71 onward, including the Close, is reached.
        K_MEMREG.SetValue("X61", CInt(ComboBox11.Text), RegistryValueKind.DWord)
        K_MEMREG.SetValue("X62", CInt(ComboBox12.Text), RegistryValueKind.DWord)
        K_MEMREG.SetValue("X63", CInt(ComboBox13.Text), RegistryValueKind.DWord)
        K_MEMREG.SetValue("X64", CInt(ComboBox14.Text), RegistryValueKind.DWord)
        K_MEMREG.SetValue("X65", CInt(ComboBox15.Text), RegistryValueKind.DWord)

        K_MEMREG.SetValue("X71", TXTRESPONSAVEL.Text, RegistryValueKind.String)
        K_MEMREG.SetValue("X72", TXTTITULO.Text, RegistryValueKind.String)
        ' Only the five listed prefixes are kept in front of the registration number. For example,
        ' CAU with A123 gives CAUA123, while any other selection stores A123 alone.
        Select Case ComboBox2.Text
            Case "CRT"
                X73 = ComboBox2.Text & TXTCREA.Text
            Case "CFT"
                X73 = ComboBox2.Text & TXTCREA.Text
            Case "CFTA"
                X73 = ComboBox2.Text & TXTCREA.Text
            Case "CAU"
                X73 = ComboBox2.Text & TXTCREA.Text
            Case "RRT"
                X73 = ComboBox2.Text & TXTCREA.Text
            Case Else
                X73 = TXTCREA.Text
        End Select

        K_MEMREG.SetValue("X73", X73, RegistryValueKind.String)
        K_MEMREG.SetValue("X74", TXTART.Text, RegistryValueKind.String)
        ' X75 to X80 are fixed X placeholders, like X10 and X16.
        K_MEMREG.SetValue("X75", "X", RegistryValueKind.String)
        K_MEMREG.SetValue("X76", "X", RegistryValueKind.String)
        K_MEMREG.SetValue("X77", "X", RegistryValueKind.String)
        K_MEMREG.SetValue("X78", "X", RegistryValueKind.String)
        K_MEMREG.SetValue("X79", "X", RegistryValueKind.String)
        K_MEMREG.SetValue("X80", "X", RegistryValueKind.String)

        ' The date, the area in m² and ha, and the perimeter are written first, followed by their
        ' local counterparts, all taken from shared fields as they stand at this point.
        K_MEMREG.SetValue("X81", XDATA, RegistryValueKind.String)
        K_MEMREG.SetValue("X82", XAREAM2, RegistryValueKind.String)
        K_MEMREG.SetValue("X83", XAREAHA, RegistryValueKind.String)
        K_MEMREG.SetValue("X84", XPERIMETRO, RegistryValueKind.String)

        K_MEMREG.SetValue("X85", XAREALOCM2, RegistryValueKind.String)
        K_MEMREG.SetValue("X86", XAREALOCHA, RegistryValueKind.String)
        K_MEMREG.SetValue("X87", XPERILOCAL, RegistryValueKind.String)

        ' Close flushes the modified key and releases the handle. It is reached only when no
        ' earlier step threw.
        K_MEMREG.Close()

    End Sub

End Class
