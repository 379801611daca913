' Restores the form's saved state from a per-user registry key: file paths, header text boxes,
' formatting combo boxes, the per-vertex arrays, datum, decimal-place settings, professional
' registration and area and perimeter totals. The routine opens the key named by MEMREG, reads
' each value with a default where one is given so that a missing entry yields empty text or a
' preset, and closes the key at the end. Vertex data is stored in one of two layouts, chosen by
' the X00 marker: either one semicolon-joined string per vertex or one registry value per field
' per vertex. After the arrays are filled, the point list is refreshed and the remaining scalar
' settings are applied to controls.
Imports System.Math
Imports System.IO
Imports Bricscad.Runtime
Imports Newtonsoft
Imports Microsoft.Win32
Imports System.Windows.Forms
Imports Bricscad.ApplicationServices
Imports Teigha.DatabaseServices
Imports Bricscad.EditorInput
Imports Teigha.Geometry

Imports Teigha.Colors
Imports Teigha.GraphicsInterface

Imports Bricscad.Internal
Imports Bricscad.GraphicsInterface

Partial Public Class FormMEMORIALINCRA
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"
#End Region

    Private Sub LE_VAR_REGXI()
        ' OpenSubKey opens the key read-only and returns Nothing when it does not exist, so every
        ' GetValue below relies on the key having been written earlier.
        K_MEMREG = Registry.CurrentUser.OpenSubKey(MEMREG)
        ' XTIPO is read without a default, so it receives Nothing when the value is absent.
        XTIPO = K_MEMREG.GetValue("VXTIPO")
        XARQM = K_MEMREG.GetValue("VXARQM", "").ToString

        XDRV = K_MEMREG.GetValue("VXDRV", "").ToString
        XDRVT = K_MEMREG.GetValue("VXDRVT", "").ToString

        XARQRTF = K_MEMREG.GetValue("VXARQRTF", "").ToString
        XARQTXT = K_MEMREG.GetValue("VXARQTXT", "").ToString
        ' A remembered file path that no longer exists on disk is cleared.
        If Not File.Exists(XARQM) Then
            XARQM = ""
        End If
    
        TXTCODIGO.Text = K_MEMREG.GetValue("X01", "").ToString
        TXTIMOVEL.Text = K_MEMREG.GetValue("X02", "").ToString
        TXTPROPRIETARIO.Text = K_MEMREG.GetValue("X03", "").ToString
        TXTMUNICIPIO.Text = K_MEMREG.GetValue("X04", "").ToString
        TXTESTADO.Text = K_MEMREG.GetValue("X05", "").ToString
        TXTCOMARCA.Text = K_MEMREG.GetValue("X06", "").ToString
        TXTMATRICULA.Text = K_MEMREG.GetValue("X07", "").ToString
        TXTCERTIFICA.Text = K_MEMREG.GetValue("X08", "").ToString
        TXTCPFCNPJ.Text = K_MEMREG.GetValue("X09", "").ToString
        X10 = "X"
        ComboBox4.Text = K_MEMREG.GetValue("X11", "45").ToString
        ComboBox5.Text = K_MEMREG.GetValue("X12", "2500").ToString
        ComboBox6.Text = K_MEMREG.GetValue("X13", "A1").ToString

        ' The default only covers a missing value; the check below also covers a value that was
        ' saved as an empty string.
        VSXNFONTE = K_MEMREG.GetValue("VSXNFONTE", "Arial").ToString
        If VSXNFONTE = "" Then
            VSXNFONTE = "Arial"
        End If
        ComboBox8.Text = VSXNFONTE

        X14 = K_MEMREG.GetValue("X14", "M").ToString
        ComboBox3.Text = K_MEMREG.GetValue("X15", "S").ToString
        ' An empty saved X14 falls back to the first entry of XLPONTO.
        If X14 = "" Then
            ComboBox1.Text = XLPONTO(0)
        Else
            ComboBox1.Text = X14
        End If
        X16 = "X"
        TXTCNS.Text = K_MEMREG.GetValue("X17", "").ToString
        TXTCINCRA.Text = K_MEMREG.GetValue("X18", "").ToString
        ' X19 selects the radio button, defaulting to 1; any other stored number leaves both
        ' buttons unchanged.
        XSGL = K_MEMREG.GetValue("X19", 1)
        If XSGL = 1 Then
            RB1.Checked = True
        End If
        If XSGL = 2 Then
            RB2.Checked = True
        End If

        ' X20 is the vertex count; both loops fill indices 0 to XNPT-1, so every array must
        ' already hold at least that many elements.
        XNPT = K_MEMREG.GetValue("X20", 0)
        X00 = K_MEMREG.GetValue("X00", "").ToString

        ' A "*" in X00 marks the compact layout, where each vertex is one value named "X20" plus
        ' its index, e.g. "X200" for vertex 0 and "X2012" for vertex 12.
        If XNPT > 0 And X00 = "*" Then
            For I = 0 To XNPT - 1
                ' For more than 500 vertices, the 1-based index is echoed to the editor as
                ' progress.
                If XNPT > 500 Then
                    ed.WriteMessage(vbCrLf & I + 1)
                End If

                Dim LERX As String = K_MEMREG.GetValue("X20" & CStr(I), "").ToString

                ' The record must contain at least 32 fields (indices 0 to 31) in the fixed order
                ' X21 to X50, with X23A and X23B at positions 3 and 4; a shorter record raises an
                ' index error.
                Dim LER() As String = LERX.Split(";")

                X21 = LER(0)
                X22 = LER(1)
                X23 = LER(2)
                X23A = LER(3)
                X23B = LER(4)
                X24 = LER(5)
                X25 = LER(6)
                X26 = LER(7)
                X27 = LER(8)
                X28 = LER(9)
                X29 = LER(10)
                X30 = LER(11)
                X31 = LER(12)
                X32 = LER(13)
                X33 = LER(14)
                X34 = LER(15)
                X35 = LER(16)
                X36 = LER(17)
                X37 = LER(18)
                X38 = LER(19)
                X39 = LER(20)

                X40 = LER(21)
                X41 = LER(22)
                X42 = LER(23)
                X43 = LER(24)
                X44 = LER(25)

                X45 = LER(26)
                X46 = LER(27)
                X47 = LER(28)
                X48 = LER(29)
                X49 = LER(30)
                X50 = LER(31)

                ' Each field is copied into its array at the vertex index I.
                XVERTICE(I) = X21
                XPONTO(I) = X22
                XDISTANCIA(I) = X23
                XRAIO(I) = X23A
                XCOMP(I) = X23B
                XAZIMUTE(I) = X24
                XCOORDX(I) = X25
                XCOORDY(I) = X26
                XAZIMUTE(I) = FAZMT(I)
                XSITUACAO(I) = X27
                XCONFRONTA(I) = X28
                XFESCALA(I) = X29
                XLATITUDE(I) = X30
                XLONGITUDE(I) = X31

                XLATDEC(I) = X32
                XLONDEC(I) = X33
                XCOORDZ(I) = X34
                XSGX(I) = X35
                XSGY(I) = X36
                XSGZ(I) = X37
                XDADOSPDF(I) = X38
                XHANDLE(I) = X39
                XCOORDTLX(I) = X40
                XCOORDTLY(I) = X41
                XCOORDTLZ(I) = X42
                XDISTUTM(I) = X43
                XDISTTL(I) = X44
                XAZMUTM(I) = X45
                XAZMTL(I) = X46
                XMETPOS(I) = X47
                XTIPLIM(I) = X48
                XCNS(I) = X49
                XMATR(I) = X50
            Next
        End If
        ' In the per-field layout, each name is the field prefix followed by the index, e.g. "X25"
        ' and 3 give "X253"; missing values become empty strings.
        If XNPT > 0 And X00 <> "*" Then
            For I = 0 To XNPT - 1
                XVERTICE(I) = K_MEMREG.GetValue("X21" & CStr(I), "").ToString
                XPONTO(I) = K_MEMREG.GetValue("X22" & CStr(I), "").ToString
                XDISTANCIA(I) = K_MEMREG.GetValue("X23" & CStr(I), "").ToString
                XRAIO(I) = K_MEMREG.GetValue("X23A" & CStr(I), "").ToString
                XCOMP(I) = K_MEMREG.GetValue("X23B" & CStr(I), "").ToString
                XAZIMUTE(I) = K_MEMREG.GetValue("X24" & CStr(I), "").ToString
                XCOORDX(I) = K_MEMREG.GetValue("X25" & CStr(I), "").ToString
                XCOORDY(I) = K_MEMREG.GetValue("X26" & CStr(I), "").ToString
                ' Same azimuth replacement as in the compact layout, at the same point in the
                ' field order.
                XAZIMUTE(I) = FAZMT(I)
                XSITUACAO(I) = K_MEMREG.GetValue("X27" & CStr(I), "").ToString
                XCONFRONTA(I) = K_MEMREG.GetValue("X28" & CStr(I), "").ToString
                XFESCALA(I) = K_MEMREG.GetValue("X29" & CStr(I), "").ToString
                XLATITUDE(I) = K_MEMREG.GetValue("X30" & CStr(I), "").ToString
                XLONGITUDE(I) = K_MEMREG.GetValue("X31" & CStr(I), "").ToString
                XLATDEC(I) = K_MEMREG.GetValue("X32" & CStr(I), "").ToString
                XLONDEC(I) = K_MEMREG.GetValue("X33" & CStr(I), "").ToString
                XCOORDZ(I) = K_MEMREG.GetValue("X34" & CStr(I), "").ToString
                XSGX(I) = K_MEMREG.GetValue("X35" & CStr(I), "").ToString
                XSGY(I) = K_MEMREG.GetValue("X36" & CStr(I), "").ToString
                XSGZ(I) = K_MEMREG.GetValue("X37" & CStr(I), "").ToString

                XDADOSPDF(I) = K_MEMREG.GetValue("X38" & CStr(I), "").ToString
                XHANDLE(I) = K_MEMREG.GetValue("X39" & CStr(I), "").ToString

                XCOORDTLX(I) = K_MEMREG.GetValue("X40" & CStr(I), "").ToString
                XCOORDTLY(I) = K_MEMREG.GetValue("X41" & CStr(I), "").ToString
                XCOORDTLZ(I) = K_MEMREG.GetValue("X42" & CStr(I), "").ToString

                XDISTUTM(I) = K_MEMREG.GetValue("X43" & CStr(I), "").ToString
                XDISTTL(I) = K_MEMREG.GetValue("X44" & CStr(I), "").ToString
                XAZMUTM(I) = K_MEMREG.GetValue("X45" & CStr(I), "").ToString
                XAZMTL(I) = K_MEMREG.GetValue("X46" & CStr(I), "").ToString
                XMETPOS(I) = K_MEMREG.GetValue("X47" & CStr(I), "").ToString
                XTIPLIM(I) = K_MEMREG.GetValue("X48" & CStr(I), "").ToString
                XCNS(I) = K_MEMREG.GetValue("X49" & CStr(I), "").ToString
                XMATR(I) = K_MEMREG.GetValue("X50" & CStr(I), "").ToString
            Next
        End If
        ' Errors from refreshing the point list are swallowed so the remaining settings still
        ' load.
        Try
            LBPONTOS_ATUALIZA()
        Catch ex As Exception

        End Try

        XPONTO1 = K_MEMREG.GetValue("X51", "").ToString
        XLONGIT = K_MEMREG.GetValue("X52", "").ToString
        XLATITU = K_MEMREG.GetValue("X53", "").ToString
        XFATORK = K_MEMREG.GetValue("X54", "").ToString
        XCONVER = K_MEMREG.GetValue("X55", "").ToString
        XDATUM = K_MEMREG.GetValue("X56", "").ToString
        ' IDATUM defaults to 3 and indexes XLDATUM; the X56 text read just above is replaced by
        ' that list entry, so the stored index decides the datum.
        IDATUM = K_MEMREG.GetValue("X57", 3)
        ComboBox7.Text = XLDATUM(IDATUM)
        XDATUM = XLDATUM(IDATUM)

        XFLAGC = K_MEMREG.GetValue("X58", "").ToString
        XFLAGV = K_MEMREG.GetValue("X59", "").ToString
        XFLAGIMP = K_MEMREG.GetValue("X60", "").ToString

        ' These five values are decimal-place counts shown in the combo boxes, with defaults 0, 2,
        ' 2, 3 and 2.
        NCDA = K_MEMREG.GetValue("X61", 0)
        NCDD = K_MEMREG.GetValue("X62", 2)
        NCDC = K_MEMREG.GetValue("X63", 2)
        NCDG = K_MEMREG.GetValue("X64", 3)
        NCDS = K_MEMREG.GetValue("X65", 2)

        ComboBox11.Text = NCDA
        ComboBox12.Text = NCDD
        ComboBox13.Text = NCDC
        ComboBox14.Text = NCDG
        ComboBox15.Text = NCDS

        TXTRESPONSAVEL.Text = K_MEMREG.GetValue("X71", "").ToString
        TXTTITULO.Text = K_MEMREG.GetValue("X72", "").ToString
        X73 = K_MEMREG.GetValue("X73", "").ToString

        ' X73 holds the council prefix joined directly to the registration number. CFTA is tested
        ' before CFT because "CFTA123" also starts with "CFT"; it yields prefix CFTA and number
        ' "123", while "CRT55" yields CRT and "55". Text with no known prefix, e.g. "12345", is
        ' kept whole and labelled CREA.
        If Mid(X73, 1, 4) = "CFTA" Then
            TXTCREA.Text = Mid(X73, 5)
            ComboBox2.Text = Mid(X73, 1, 4)
        ElseIf Mid(X73, 1, 3) = "CFT" Then
            TXTCREA.Text = Mid(X73, 4)
            ComboBox2.Text = Mid(X73, 1, 3)
        ElseIf Mid(X73, 1, 3) = "CRT" Then
            TXTCREA.Text = Mid(X73, 4)
            ComboBox2.Text = Mid(X73, 1, 3)
        ElseIf Mid(X73, 1, 3) = "CAU" Then
            TXTCREA.Text = Mid(X73, 4)
            ComboBox2.Text = Mid(X73, 1, 3)
        ElseIf Mid(X73, 1, 3) = "RRT" Then
            TXTCREA.Text = Mid(X73, 4)
            ComboBox2.Text = Mid(X73, 1, 3)
        Else
            TXTCREA.Text = X73
            ComboBox2.Text = "CREA"
        End If
        TXTART.Text = K_MEMREG.GetValue("X74", "").ToString
        ' These slots are set to the fixed marker "X" rather than read from the registry.
        X75 = "X"
        X76 = "X"
        X77 = "X"
        X78 = "X"
        X79 = "X"
        X80 = "X"

        ' Date, area and perimeter totals are kept as the saved text, without numeric conversion.
        XDATA = K_MEMREG.GetValue("X81", "").ToString
        XAREAM2 = K_MEMREG.GetValue("X82", "").ToString
        XAREAHA = K_MEMREG.GetValue("X83", "").ToString
        XPERIMETRO = K_MEMREG.GetValue("X84", "").ToString
        XAREALOCM2 = K_MEMREG.GetValue("X85", "").ToString
        XAREALOCHA = K_MEMREG.GetValue("X86", "").ToString
        XPERILOCAL = K_MEMREG.GetValue("X87", "").ToString

        ' The key is closed only when every step above completes; an exception earlier skips the
        ' Close.
        K_MEMREG.Close()
    End Sub
End Class
