' Loads and saves a property survey as a line-based text file on file number 2, moving values
' between the form's text boxes and combo boxes, shared fields and per-point arrays. LER_DADOSXVV
' reads tagged lines in a fixed order from a file the caller has already opened. It keeps the text
' after each three-character tag and fills in defaults for trailing lines that are absent.
' GRAVAR_DADOSX sends saving to GRAVAR_DADOSX00, which rewrites the file at XARQM with header
' lines, one semicolon-joined line per point, then geodetic, precision, professional and area
' lines, and closes it. Both use XNPT as the point count and share the same per-point arrays.
Imports System.Globalization.CultureInfo
Partial Public Class FormMEMORIALINCRA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects file number 2 to be open for input and positioned just after the line held in X00.
    ''' Each LineInput takes the next line, so the read order here is the accepted layout, and one
    ''' skipped or extra line shifts every later field.
    ''' </summary>
    Private Sub LER_DADOSXVV()
        X01 = X00
        X02 = LineInput(2)
        X03 = LineInput(2)
        X04 = LineInput(2)
        X05 = LineInput(2)
        X06 = LineInput(2)
        X07 = LineInput(2)
        ' Each line starts with a two-digit tag and a separator, so Mid(..., 4) keeps the text
        ' from the fourth character: "02-Fazenda" gives "Fazenda".
        TXTIMOVEL.Text = Mid(X02, 4)
        TXTPROPRIETARIO.Text = Mid(X03, 4)
        TXTMUNICIPIO.Text = Mid(X04, 4)
        TXTESTADO.Text = Mid(X05, 4)
        TXTCOMARCA.Text = Mid(X06, 4)
        TXTMATRICULA.Text = Mid(X07, 4)
        X11 = LineInput(2)
        X12 = LineInput(2)
        X13 = LineInput(2)
        ComboBox4.Text = Mid(X11, 4)
        ComboBox5.Text = Mid(X12, 4)
        ComboBox6.Text = Mid(X13, 4)
        X19 = LineInput(2)
        XSGL = Mid(X19, 4)
        X20 = LineInput(2)
        XNPT = Mid(X20, 4)
        'ler pontos
        If XNPT > 0 Then
            For I = 0 To XNPT - 1
                X21 = LineInput(2)
                X22 = LineInput(2)
                X23 = LineInput(2)
                X24 = LineInput(2)
                X25 = LineInput(2)
                X26 = LineInput(2)
                X27 = LineInput(2)
                X28 = LineInput(2)
                X29 = LineInput(2)
                X30 = LineInput(2)
                X31 = LineInput(2)
                XVERTICE(I) = Mid(X21, 4)
                XPONTO(I) = Mid(X22, 4)
                XDISTANCIA(I) = Mid(X23, 4, 17)
                XRAIO(I) = Mid(X23, 21)
                XAZIMUTE(I) = Mid(X24, 4)
                XCOORDX(I) = Mid(X25, 4)
                XCOORDY(I) = Mid(X26, 4)
                XSITUACAO(I) = Mid(X27, 4)
                XCONFRONTA(I) = Mid(X28, 4)
                XFESCALA(I) = Mid(X29, 4)
                XLATITUDE(I) = Mid(X30, 4)
                XLONGITUDE(I) = Mid(X31, 4)
            Next I
            ' Any error while refreshing the point list is swallowed, so loading goes on to the
            ' area lines.
            Try
                LBPONTOS_ATUALIZA()
            Catch ex As Exception
            End Try
        End If
        X41 = LineInput(2)
        X42 = LineInput(2)
        X43 = LineInput(2)
        X44 = LineInput(2)
        ' Date, area in square metres and in hectares, and perimeter come from the four lines that
        ' follow the points.
        XDATA = Mid(X41, 4)
        XAREAM2 = Mid(X42, 4)
        XAREAHA = Mid(X43, 4)
        XPERIMETRO = Mid(X44, 4)

        If Not EOF(2) Then
            X51 = LineInput(2)
            X52 = LineInput(2)
            X53 = LineInput(2)
            X54 = LineInput(2)
            X55 = LineInput(2)
            If Not EOF(2) Then X56 = LineInput(2) Else X56 = "56-"
            If Not EOF(2) Then X57 = LineInput(2) Else X57 = "57-0"
            If Not EOF(2) Then X58 = LineInput(2) Else X58 = "58-"
            If Not EOF(2) Then X59 = LineInput(2) Else X59 = "59-"
            If Not EOF(2) Then X60 = LineInput(2) Else X60 = "60-2"
            ' The default "61-2 0" gives NCDC from character 4 ("2") and NCDA from character 6
            ' ("0").
            If Not EOF(2) Then X61 = LineInput(2) Else X61 = "61-2 0"
            If Not EOF(2) Then X71 = LineInput(2) Else X71 = "71-"
            If Not EOF(2) Then X72 = LineInput(2) Else X72 = "72-"
            If Not EOF(2) Then X73 = LineInput(2) Else X73 = "73-"
            If Not EOF(2) Then X74 = LineInput(2) Else X74 = "74-"
            XPONTO1 = Mid(X51, 4)
            XLONGIT = Mid(X52, 4)
            XLATITU = Mid(X53, 4)
            XFATORK = Mid(X54, 4)
            XCONVER = Mid(X55, 4)
            XDATUM = Mid(X56, 4)
            IDATUM = Mid(X57, 4)
            XFLAGC = Mid(X58, 4)
            XFLAGV = Mid(X59, 4)
            NCDD = Mid(X60, 4)
            NCDC = Mid(X61, 4, 1)
            If Mid(X61, 6, 1) = "" Then NCDA = 0 Else NCDA = Mid(X61, 6, 1)
            TXTRESPONSAVEL.Text = Mid(X71, 4)
            TXTTITULO.Text = Mid(X72, 4)
            X73 = Mid(X73, 4)
            ' The registration text may start with a council prefix. CFTA is tested before CFT
            ' because CFT is its prefix. For "CFT12345" the combo gets "CFT" and TXTCREA gets
            ' "12345"; with no known prefix the combo becomes CREA and the whole text stays in
            ' TXTCREA.
            If Mid(X73, 1, 4) = "CFTA" Then
                ComboBox2.Text = Mid(X73, 1, 4)
                X73 = Mid(X73, 5)
            ElseIf Mid(X73, 1, 3) = "CFT" Then
                ComboBox2.Text = Mid(X73, 1, 3)
                X73 = Mid(X73, 4)
            ElseIf Mid(X73, 1, 3) = "CRT" Then
                ComboBox2.Text = Mid(X73, 1, 3)
                X73 = Mid(X73, 4)
            ElseIf Mid(X73, 1, 3) = "CAU" Then
                ComboBox2.Text = Mid(X73, 1, 3)
                X73 = Mid(X73, 4)
            ElseIf Mid(X73, 1, 3) = "RRT" Then
                ComboBox2.Text = Mid(X73, 1, 3)
                X73 = Mid(X73, 4)
            Else
                ComboBox2.Text = "CREA"
            End If
            TXTCREA.Text = X73
            TXTART.Text = Mid(X74, 4)
        Else
            ' Without the trailing sections, the geodetic summary is cleared and the precision
            ' indexes get fixed defaults. NCDG and NCDS are set only here, so after the other
            ' branch they keep their earlier values.
            XPONTO1 = ""
            XLONGIT = ""
            XLATITU = ""
            XFATORK = ""
            XCONVER = ""
            XDATUM = ""
            IDATUM = 0
            NCDA = 0
            NCDD = 2
            NCDC = 3
            NCDG = 3
            NCDS = 3
            TXTRESPONSAVEL.Text = ""
            TXTTITULO.Text = ""
            TXTCREA.Text = ""
            TXTART.Text = ""
        End If
        ' IDATUM and the NCD values index lookup lists, so values outside a list's bounds fail
        ' here. NCDA is offset by one: NCDA 0 selects XLNCDA(1).
        ComboBox7.Text = XLDATUM(IDATUM)
        XDATUM = XLDATUM(IDATUM)
        ComboBox11.Text = XLNCDA(NCDA + 1)
        ComboBox12.Text = XLNCDD(NCDD)
        ComboBox13.Text = XLNCDC(NCDC)
        ComboBox14.Text = XLNCDG(NCDG)
        ComboBox15.Text = XLNCDS(NCDS)
    End Sub

    ''' <summary>
    ''' X00 is set to "*" just before the test, so saving goes through GRAVAR_DADOSX00. This also
    ''' changes the shared X00 that LER_DADOSXVV copies into X01.
    ''' </summary>
    Private Sub GRAVAR_DADOSX()
        X00 = "*"
        If X00 = "*" Then
            GRAVAR_DADOSX00()
        Else
            GRAVAR_DADOSXXX()
        End If
        Exit Sub
    End Sub

    Private Sub GRAVAR_DADOSX00()
        ' OpenMode.Output creates or truncates XARQM. File number 2 must not already be open, or
        ' FileOpen raises an error.
        FileOpen(2, XARQM, OpenMode.Output, OpenAccess.Write)
        ' The header line comes first, then fields 01 to 20 one per line. Tags 10 and 16 are
        ' written empty so that every position stays fixed.
        PrintLine(2, "00" & "**" & "INCRA")
        PrintLine(2, "01" & "-" & TXTCODIGO.Text)
        PrintLine(2, "02" & "-" & TXTIMOVEL.Text)
        PrintLine(2, "03" & "-" & TXTPROPRIETARIO.Text)
        PrintLine(2, "04" & "-" & TXTMUNICIPIO.Text)
        PrintLine(2, "05" & "-" & TXTESTADO.Text)
        PrintLine(2, "06" & "-" & TXTCOMARCA.Text)
        PrintLine(2, "07" & "-" & TXTMATRICULA.Text)
        PrintLine(2, "08" & "-" & TXTCERTIFICA.Text)
        PrintLine(2, "09" & "-" & TXTCPFCNPJ.Text)
        PrintLine(2, "10" & "-")
        PrintLine(2, "11" & "-" & ComboBox4.Text)
        PrintLine(2, "12" & "-" & ComboBox5.Text)
        PrintLine(2, "13" & "-" & ComboBox6.Text)
        PrintLine(2, "14" & "-" & ComboBox1.Text)
        PrintLine(2, "15" & "-" & ComboBox3.Text)
        PrintLine(2, "16" & "-")
        PrintLine(2, "17" & "-" & TXTCNS.Text)
        PrintLine(2, "18" & "-" & TXTCINCRA.Text)
        PrintLine(2, "19" & "-" & XSGL)
        PrintLine(2, "20" & "-" & XNPT)
        'gravar pontos
        Dim X00, X01, X02, X03, X04, X05, X06, X07, X08, X09, X10, X11, X12, X13, X14, X15, X16, X17, X18, X19, X20, X21, X22, X23, X24, X25, X26 As String
        Dim X27, X28, X29, X30, X31, X32, X33, X34, X35, X36, X37, X38, X39, X40, X41, X42, X43, X44 As String
        If XNPT > 0 Then
            For I = 0 To XNPT - 1
                X01 = "21" & "-" & XVERTICE(I)
                X02 = "22" & "-" & XPONTO(I)
                X03 = "23" & "-" & XDISTANCIA(I)
                X04 = "23A" & "-" & XRAIO(I)
                X05 = "23B" & "-" & XCOMP(I)
                X06 = "24" & "-" & XAZIMUTE(I)
                X07 = "25" & "-" & XCOORDX(I)
                X08 = "26" & "-" & XCOORDY(I)
                X09 = "27" & "-" & XSITUACAO(I)
                ' Semicolons in the adjoining-owner text become colons, so they cannot be read as
                ' the field separator of the joined point line.
                X10 = "28" & "-" & XCONFRONTA(I).Replace(";", ":")
                ' For these XTIPO values the stored X and Y are treated as UTM. They are passed
                ' through VUTMX and VUTMY to the conversion routines, and fields 29 to 33 are
                ' taken from VFATORESCALA, VLA, VLO, VLADEC and VLODEC instead of the per-point
                ' arrays.
                If XTIPO = 4 Or XTIPO = 5 Or XTIPO = 6 Or XTIPO = 9 Or XTIPO = 31 Or XTIPO = 91 Or XTIPO = 92 Then
                    VUTMX = XCOORDX(I)
                    VUTMY = XCOORDY(I)
                    CONVERTE_UTMGEO()
                    CALCULA_CONVERGENCIA_FATORDEESCALA()
                    If I = 0 Then
                        CALCULA_CONVERGENCIA_FATORDEESCALA()
                        XPONTO1 = XPONTO(I)
                        XLONGIT = VLO
                        XLATITU = VLA
                        XFATORK = VFATORESCALA
                        XCONVER = VCM
                    End If
                    X11 = "29" & "-" & VFATORESCALA
                    X12 = "30" & "-" & VLA
                    X13 = "31" & "-" & VLO
                    X14 = "32" & "-" & VLADEC
                    X15 = "33" & "-" & VLODEC
                Else
                    X11 = "29" & "-" & XFESCALA(I)
                    X12 = "30" & "-" & XLATITUDE(I)
                    X13 = "31" & "-" & XLONGITUDE(I)
                    X14 = "32" & "-" & XLATDEC(I)
                    X15 = "33" & "-" & XLONDEC(I)
                End If
                X16 = "34" & "-" & XCOORDZ(I)
                X17 = "35" & "-" & XSGX(I)
                X18 = "36" & "-" & XSGY(I)
                X19 = "37" & "-" & XSGZ(I)
                X20 = "38" & "-"
                X21 = "39" & "-"
                X22 = "40" & "-" & XCOORDTLX(I)
                X23 = "41" & "-" & XCOORDTLY(I)
                X24 = "42" & "-" & XCOORDTLZ(I)
                X25 = "43" & "-" & XDISTUTM(I)
                X26 = "44" & "-" & XDISTTL(I)
                X27 = "45" & "-" & XAZMUTM(I)
                X28 = "46" & "-" & XAZMTL(I)
                X29 = "47" & "-" & XMETPOS(I)
                X30 = "48" & "-" & XTIPLIM(I)
                X31 = "49" & "-" & XCNS(I)
                X32 = "50" & "-" & XMATR(I)
                ' Each point becomes one line that starts with "20" and the zero-based index. The
                ' fourth point, for example, gives "203;21-...;...;50-...;*", with fields
                ' separated by semicolons and the line ended by "*".
                X33 = "20" & I & ";" & X01 & ";" & X02 & ";" & X03 & ";" & X04 & ";" & X05 & ";" & X06 & ";" & X07 & ";" & X08 & ";" & X09 & ";" & X10 & ";" & X11 & ";" & X12 & ";"
                X33 = X33 & X13 & ";" & X14 & ";" & X15 & ";" & X16 & ";" & X17 & ";" & X18 & ";" & X19 & ";" & X20 & ";" & X21 & ";" & X22 & ";"
                X33 = X33 & X23 & ";" & X24 & ";" & X25 & ";" & X26 & ";" & X27 & ";" & X28 & ";" & X29 & ";" & X30 & ";" & X31 & ";" & X32 & ";*"
                PrintLine(2, X33)
            Next I
        End If
        PrintLine(2, "51" & "-" & XPONTO1)
        PrintLine(2, "52" & "-" & XLONGIT)
        PrintLine(2, "53" & "-" & XLATITU)
        PrintLine(2, "54" & "-" & XFATORK)
        PrintLine(2, "55" & "-" & XCONVER)

        PrintLine(2, "56" & "-" & XDATUM)
        ' Val writes the indexes as numbers, so a value that does not parse as a number is written
        ' as 0.
        PrintLine(2, "57" & "-" & Val(IDATUM))
        PrintLine(2, "58" & "-" & XFLAGC)
        PrintLine(2, "59" & "-" & XFLAGV)

        PrintLine(2, "60" & "-")
        PrintLine(2, "61" & "-" & Val(NCDA))
        PrintLine(2, "62" & "-" & Val(NCDD))
        PrintLine(2, "63" & "-" & Val(NCDC))
        PrintLine(2, "64" & "-" & Val(NCDG))
        PrintLine(2, "65" & "-" & Val(NCDS))
        PrintLine(2, "66" & "-")
        PrintLine(2, "67" & "-")
        PrintLine(2, "68" & "-")
        PrintLine(2, "69" & "-")
        PrintLine(2, "70" & "-")
        PrintLine(2, "71" & "-" & TXTRESPONSAVEL.Text)
        PrintLine(2, "72" & "-" & TXTTITULO.Text)
        ' This mirrors the parse in LER_DADOSXVV. A known prefix is placed in front of the number,
        ' while CREA or any other choice writes the number alone, which loading maps back to CREA.
        Select Case ComboBox2.Text
            Case "CFT"
                X73 = ComboBox2.Text & TXTCREA.Text
            Case "CFTA"
                X73 = ComboBox2.Text & TXTCREA.Text
            Case "CAU"
                X73 = ComboBox2.Text & TXTCREA.Text
            Case "RRT"
                X73 = ComboBox2.Text & TXTCREA.Text
            Case "CRT"
                X73 = ComboBox2.Text & TXTCREA.Text
            Case Else
                X73 = TXTCREA.Text
        End Select
        PrintLine(2, "73" & "-" & X73)
        PrintLine(2, "74" & "-" & TXTART.Text)
        PrintLine(2, "75" & "-")
        PrintLine(2, "76" & "-")
        PrintLine(2, "77" & "-")
        PrintLine(2, "78" & "-")
        PrintLine(2, "79" & "-")
        PrintLine(2, "80" & "-")
        PrintLine(2, "81" & "-" & XDATA)
        PrintLine(2, "82" & "-" & XAREAM2)
        PrintLine(2, "83" & "-" & XAREAHA)
        PrintLine(2, "84" & "-" & XPERIMETRO)
        PrintLine(2, "85" & "-" & XAREALOCM2)
        PrintLine(2, "86" & "-" & XAREALOCHA)
        PrintLine(2, "87" & "-" & XPERILOCAL)
        PrintLine(2, "88" & "-")
        PrintLine(2, "89" & "-")
        PrintLine(2, "90" & "-")
        FileClose(2)
        ' The confirmation appears only after FileClose has run.
        MsgBox(XARQM & " GRAVADADOS COM SUCESSO!")
    End Sub

End Class
