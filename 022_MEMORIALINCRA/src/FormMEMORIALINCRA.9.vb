' Loads a saved record from the text file opened as file number 2 back into the form and into
' shared variables and arrays. Each line starts with a three-character tag such as "01-", which
' Mid(…, 4) strips off. Fields are found only by the order they are read in, not by matching tags.
' A header block fills text and combo boxes, and a count line sets how many 30-line point blocks
' follow. A trailer block then supplies areas, datum, flags, decimal settings and the responsible
' professional. File number 2 must already be open and positioned at its first line before the
' call.
Imports Bricscad.ApplicationServices
Imports Bricscad.EditorInput
Imports Bricscad.DatabaseServices
Imports Teigha.Geometry
Imports System.Math
Imports Teigha.BoundaryRepresentation

Partial Public Class FormMEMORIALINCRA
    Inherits System.Windows.Forms.Form



   ''' <summary>
   ''' Reading is strictly sequential through LineInput, so a missing or extra line shifts every
   ''' later field, and reading past the end of the file raises an exception that this method does
   ''' not catch.
   ''' </summary>
   Private Sub LER_DADOSXXX()
        ' Leia os 10 primeiros dados
        X01 = LineInput(2) ' l
        X02 = LineInput(2) ' l
        X03 = LineInput(2) ' l
        X04 = LineInput(2) ' l
        X05 = LineInput(2) ' l
        X06 = LineInput(2) ' l
        X07 = LineInput(2) ' l
        X08 = LineInput(2) ' l
        X09 = LineInput(2) ' l
        X10 = LineInput(2) ' l

        ' The tag is three characters, so taking from position 4 yields the value: a line "01-ABC"
        ' puts "ABC" in the box.
        TXTCODIGO.Text = Mid(X01, 4)
        TXTIMOVEL.Text = Mid(X02, 4)
        TXTPROPRIETARIO.Text = Mid(X03, 4)
        TXTMUNICIPIO.Text = Mid(X04, 4)
        TXTESTADO.Text = Mid(X05, 4)
        TXTCOMARCA.Text = Mid(X06, 4)
        TXTMATRICULA.Text = Mid(X07, 4)
        TXTCERTIFICA.Text = Mid(X08, 4)
        TXTCPFCNPJ.Text = Mid(X09, 4)
        ' leia os outros 6 dados
        X11 = LineInput(2) ' l
        X12 = LineInput(2) ' l
        X13 = LineInput(2) ' l
        X14 = LineInput(2) ' l
        X15 = LineInput(2) ' l
        X16 = LineInput(2) ' l
        ComboBox3.Text = Mid(X15, 4)
        ComboBox4.Text = Mid(X11, 4)
        ComboBox5.Text = Mid(X12, 4)
        ComboBox6.Text = Mid(X13, 4)
        ' Only a completely empty line falls back to the first XLPONTO entry; a line holding just
        ' its tag leaves the combo text empty.
        If X14 = "" Then
            ComboBox1.Text = XLPONTO(0)
        Else
            ComboBox1.Text = Mid(X14, 4)
        End If
        ' Leia os campos CNS e
        X17 = LineInput(2) ' l
        X18 = LineInput(2) ' l
        TXTCNS.Text = Mid(X17, 4)
        TXTCINCRA.Text = Mid(X18, 4)
        X19 = LineInput(2) ' l
        ' If storing the text in XSGL fails, the value 1 is used instead.
        Try
            XSGL = Mid(X19, 4)
        Catch ex As Exception
            XSGL = 1
        End Try
        X20 = LineInput(2) ' l
        XNPT = Mid(X20, 4)
        ' XNPT is the number of point blocks; with zero, no point lines are read, the list is not
        ' refreshed, and the trailer starts right after the count line.
        If XNPT > 0 Then
            For I = 0 To XNPT - 1
                X21 = LineInput(2) ' l
                X22 = LineInput(2) ' l
                X23 = LineInput(2) ' l
                X24 = LineInput(2) ' l
                X25 = LineInput(2) ' l
                X26 = LineInput(2) ' l
                X27 = LineInput(2) ' l
                X28 = LineInput(2) ' l
                X29 = LineInput(2) ' l
                ' The bordering-property text may wrap over several lines, so every line before
                ' the one starting with "29-" is appended to X28 with a space. Lines "28-Road",
                ' "North side", "29-1.0002" give X28 = "28-Road North side", and X29 becomes the
                ' scale-factor line. Without any "29-" line the loop reads to the end of the file
                ' and fails.
                Do While Not Mid(X29, 1, 3) = "29-"
                    X28 = X28 + " " + X29
                    X29 = LineInput(2)
                Loop
                X30 = LineInput(2) ' l
                X31 = LineInput(2) ' l
                X32 = LineInput(2) ' l
                X33 = LineInput(2) ' l
                X34 = LineInput(2) ' l
                X35 = LineInput(2) ' l
                X36 = LineInput(2) ' l
                X37 = LineInput(2) ' l
                X38 = LineInput(2) ' l
                X39 = LineInput(2) ' l
                X40 = LineInput(2) ' l
                X41 = LineInput(2) ' l
                X42 = LineInput(2) ' l
                X43 = LineInput(2) ' l
                X44 = LineInput(2) ' l
                X45 = LineInput(2) ' l
                X46 = LineInput(2) ' l
                X47 = LineInput(2) ' l
                X48 = LineInput(2) ' l
                X49 = LineInput(2) ' l
                X50 = LineInput(2) ' l
                XVERTICE(I) = Mid(X21, 4)
                XPONTO(I) = Mid(X22, 4)
                ' This line packs three fixed-width columns after its tag: characters 4–20 hold
                ' the distance, 21–40 the radius and 41 onward the length, so the columns must
                ' keep exactly these widths.
                XDISTANCIA(I) = Mid(X23, 4, 17)
                XRAIO(I) = Mid(X23, 21, 20)
                XCOMP(I) = Mid(X23, 41)
                XAZIMUTE(I) = Mid(X24, 4)
                XCOORDX(I) = Mid(X25, 4)
                XCOORDY(I) = Mid(X26, 4)
                XSITUACAO(I) = Mid(X27, 4)
                XCONFRONTA(I) = Mid(X28, 4)
                XFESCALA(I) = Mid(X29, 4)
                XLATITUDE(I) = Mid(X30, 4)
                XLONGITUDE(I) = Mid(X31, 4)
                XLATDEC(I) = Mid(X32, 4)
                XLONDEC(I) = Mid(X33, 4)
                XCOORDZ(I) = Mid(X34, 4)
                XSGX(I) = Mid(X35, 4)
                XSGY(I) = Mid(X36, 4)
                XSGZ(I) = Mid(X37, 4)
                XCOORDTLX(I) = Mid(X40, 4)
                XCOORDTLY(I) = Mid(X41, 4)
                XCOORDTLZ(I) = Mid(X42, 4)
                XDISTUTM(I) = Mid(X43, 4)
                XDISTTL(I) = Mid(X44, 4)
                XAZMUTM(I) = Mid(X45, 4)
                XAZMTL(I) = Mid(X46, 4)
                XMETPOS(I) = Mid(X47, 4)
                XTIPLIM(I) = Mid(X48, 4)
                XCNS(I) = Mid(X49, 4)
                XMATR(I) = Mid(X50, 4)
            Next
            ' Errors while refreshing the point list are ignored, so loading continues with the
            ' trailer lines.
            Try
                LBPONTOS_ATUALIZA()
            Catch
            End Try
        End If

        X51 = LineInput(2) ' l
        X52 = LineInput(2) ' l
        X53 = LineInput(2) ' l
        X54 = LineInput(2) ' l
        X55 = LineInput(2) ' l
        X56 = LineInput(2) ' l
        X57 = LineInput(2) ' l
        X58 = LineInput(2) ' l
        X59 = LineInput(2) ' l
        X60 = LineInput(2) ' l
        X61 = LineInput(2) ' l
        X62 = LineInput(2) ' l
        X63 = LineInput(2) ' l
        X64 = LineInput(2) ' l
        X65 = LineInput(2) ' l
        X66 = LineInput(2) ' l
        X67 = LineInput(2) ' l
        X68 = LineInput(2) ' l
        X69 = LineInput(2) ' l
        X70 = LineInput(2) ' l
        X71 = LineInput(2) ' l
        X72 = LineInput(2) ' l
        X73 = LineInput(2) ' l
        X74 = LineInput(2) ' l
        X75 = LineInput(2) ' l
        X76 = LineInput(2) ' l
        X77 = LineInput(2) ' l
        X78 = LineInput(2) ' l
        X79 = LineInput(2) ' l
        X80 = LineInput(2) ' l
        X81 = LineInput(2) ' l
        X82 = LineInput(2) ' l
        X83 = LineInput(2) ' l
        X84 = LineInput(2) ' l
        X85 = LineInput(2) ' l
        X86 = LineInput(2) ' l
        X87 = LineInput(2) ' l
        X88 = LineInput(2) ' l
        X89 = LineInput(2) ' l
        X90 = LineInput(2) ' l

        XDATA = Mid(X81, 4)
        XAREAM2 = Mid(X82, 4)
        XAREAHA = Mid(X83, 4)
        XPERIMETRO = Mid(X84, 4)
        XAREALOCM2 = Mid(X85, 4)
        XAREALOCHA = Mid(X86, 4)
        XPERILOCAL = Mid(X87, 4)
        XPONTO1 = Mid(X51, 4)
        XLONGIT = Mid(X52, 4)
        XLATITU = Mid(X53, 4)
        XFATORK = Mid(X54, 4)
        XCONVER = Mid(X55, 4)
        XDATUM = Mid(X56, 4)
        IDATUM = Mid(X57, 4)
        XFLAGC = Mid(X58, 4)
        XFLAGV = Mid(X59, 4)
        XFLAGIMP = Mid(X60, 4)


        Dim XESP As String

        ' Only the first two characters after the tag are kept here, and one for the other
        ' settings. An empty value gets a default: "0" for NCDA, "2" for NCDD and NCDC, "3" for
        ' NCDG and NCDS.
        XESP = Mid(X61, 4, 2)
        If XESP = "" Then XESP = "0"
        NCDA = XESP

        XESP = Mid(X62, 4, 1)
        If XESP = "" Then XESP = "2"
        NCDD = XESP

        XESP = Mid(X63, 4, 1)
        If XESP = "" Then XESP = "2"
        NCDC = XESP

        XESP = Mid(X64, 4, 1)
        If XESP = "" Then XESP = "3"
        NCDG = XESP

        XESP = Mid(X65, 4, 1)
        If XESP = "" Then XESP = "3"
        NCDS = XESP

        TXTRESPONSAVEL.Text = Mid(X71, 4)
        TXTTITULO.Text = Mid(X72, 4)

        ' After the 3-character tag, a leading council code goes to ComboBox2 and the number after it
        ' to TXTCREA. Any other text is a CREA number.
        X73 = Mid(X73, 4)
        ' CFTA is tested before CFT because "CFTA…" also starts with "CFT" and would otherwise
        ' leave a stray "A" in the number. "CFTA12345" gives ComboBox2 "CFTA" and TXTCREA "12345";
        ' "54321" gives "CREA" and "54321".
        If Mid(X73, 1, 4) = "CFTA" Then
            ComboBox2.Text = Mid(X73, 1, 4)
            X73 = Mid(X73, 5)
        Else
            If Mid(X73, 1, 3) = "CFT" Then
                ComboBox2.Text = Mid(X73, 1, 3)
                X73 = Mid(X73, 4)
            Else
                If Mid(X73, 1, 3) = "CRT" Then
                    ComboBox2.Text = Mid(X73, 1, 3)
                    X73 = Mid(X73, 4)
                Else
                    If Mid(X73, 1, 3) = "CAU" Then
                        ComboBox2.Text = Mid(X73, 1, 3)
                        X73 = Mid(X73, 4)
                    Else
                        If Mid(X73, 1, 3) = "RRT" Then
                            ComboBox2.Text = Mid(X73, 1, 3)


                            X73 = Mid(X73, 4)
                        Else
                            ComboBox2.Text = "CREA"
                        End If
                    End If
                End If
            End If
        End If
        TXTCREA.Text = X73
        TXTART.Text = Mid(X74, 4)

        ' IDATUM selects the datum name from XLDATUM, and the XDATUM value read from X56 is
        ' overwritten with that name.
        ComboBox7.Text = XLDATUM(IDATUM)
        XDATUM = XLDATUM(IDATUM)
        ' NCDA indexes XLNCDA one position higher than its stored value, while the other settings
        ' index their lists directly; a stored 0 shows XLNCDA(1).
        ComboBox11.Text = XLNCDA(NCDA + 1)
        ComboBox12.Text = XLNCDD(NCDD)
        ComboBox13.Text = XLNCDC(NCDC)
        ComboBox14.Text = XLNCDG(NCDG)
        ComboBox15.Text = XLNCDS(NCDS)
    End Sub

End Class
