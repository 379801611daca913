' Saves the property-survey form to the file named by XARQM as tagged text lines and checks that
' the form's required fields are filled in. GRAVAR_DADOSXXX writes a header, a run of fields taken
' from text boxes and combo boxes, then one block of tags 21 to 50 for each of the XNPT vertices,
' and finally the summary, datum, area and signature fields. For some XTIPO codes the per-vertex
' geographic values are recomputed from the UTM coordinates through shared fields. VERIFICADADOSX
' clears XFLAGVERIFICA only when every required control has text.
Partial Public Class FormMEMORIALINCRA
    Inherits System.Windows.Forms.Form


    '---------------------------------------------------------------------------------------------------------------------------
    'GRAVA DADOS NO ARQUIVO
    '---------------------------------------------------------------------------------------------------------------------------
    Private Sub GRAVAR_DADOSXXX()

        ' OpenMode.Output replaces any existing file at XARQM, and file number 2 stays in use for
        ' every PrintLine call until FileClose.
        FileOpen(2, XARQM, OpenMode.Output, OpenAccess.Write)

        ' Each line starts with a two-digit tag and a hyphen, so a reader can find fields by
        ' prefix. Tags with no value, such as 10 and 16, are still written so the numbering has no
        ' gaps.
        PrintLine(2, "00**")
        PrintLine(2, "01-" & TXTCODIGO.Text)
        PrintLine(2, "02-" & TXTIMOVEL.Text)
        PrintLine(2, "03-" & TXTPROPRIETARIO.Text)
        PrintLine(2, "04-" & TXTMUNICIPIO.Text)
        PrintLine(2, "05-" & TXTESTADO.Text)
        PrintLine(2, "06-" & TXTCOMARCA.Text)
        PrintLine(2, "07-" & TXTMATRICULA.Text)
        PrintLine(2, "08-" & TXTCERTIFICA.Text)
        PrintLine(2, "09-" & TXTCPFCNPJ.Text)
        PrintLine(2, "10-")
        PrintLine(2, "11-" & ComboBox4.Text)
        PrintLine(2, "12-" & ComboBox5.Text)
        PrintLine(2, "13-" & ComboBox6.Text)
        PrintLine(2, "14-" & ComboBox1.Text)
        PrintLine(2, "15-" & ComboBox3.Text)
        PrintLine(2, "16-")
        PrintLine(2, "17-" & TXTCNS.Text)
        PrintLine(2, "18-" & TXTCINCRA.Text)
        PrintLine(2, "19-" & XSGL)
        ' The vertex count is written before the vertex blocks so a reader knows how many groups
        ' of tags 21 to 50 follow.
        PrintLine(2, "20-" & XNPT)

        If XNPT > 0 Then
            For I = 0 To XNPT - 1
                PrintLine(2, "21-" & XVERTICE(I))
                PrintLine(2, "22-" & XPONTO(I))
                ' The distance is padded with spaces to 17 characters and the radius is appended
                ' straight after it. For example, distance "125.30" (6 characters) gets 11 spaces,
                ' so the radius starts at character 21 of the line. PadRight does not cut longer
                ' text, so a distance over 17 characters pushes the radius further right.
                PrintLine(2, "23-" & XDISTANCIA(I).PadRight(17, CChar(" ")) & XRAIO(I))
                PrintLine(2, "24-" & XAZIMUTE(I))
                PrintLine(2, "25-" & XCOORDX(I))
                PrintLine(2, "26-" & XCOORDY(I))
                PrintLine(2, "27-" & XSITUACAO(I))
                PrintLine(2, "28-" & XCONFRONTA(I))

                ' For these type codes, tags 29 to 33 are recomputed from the vertex's UTM X and Y
                ' instead of being copied from the stored per-vertex arrays.
                If XTIPO = 4 Or XTIPO = 5 Or XTIPO = 6 Or XTIPO = 9 Or XTIPO = 31 Or XTIPO = 91 Or XTIPO = 92 Then

                    ' VUTMX and VUTMY are the inputs shared with the conversion routines. The
                    ' values printed at tags 29 to 33 are read from the shared fields these calls
                    ' leave behind.
                    VUTMX = XCOORDX(I)
                    VUTMY = XCOORDY(I)
                    CONVERTE_UTMGEO()
                    CALCULA_CONVERGENCIA_FATORDEESCALA()
                    ' The first vertex's name, longitude, latitude, scale factor and convergence
                    ' are kept for the summary tags 51 to 55.
                    If I = 0 Then
                        CALCULA_CONVERGENCIA_FATORDEESCALA()
                        XPONTO1 = XPONTO(I)
                        XLONGIT = VLO
                        XLATITU = VLA
                        XFATORK = VFATORESCALA
                        XCONVER = VCM
                    End If

                    PrintLine(2, "29-" & VFATORESCALA)
                    PrintLine(2, "30-" & VLA)
                    PrintLine(2, "31-" & VLO)
                    PrintLine(2, "32-" & VLADEC)
                    PrintLine(2, "33-" & VLODEC)

                Else

                    ' For other type codes, the per-vertex geographic values already held in the
                    ' arrays are written unchanged.
                    PrintLine(2, "29-" & XFESCALA(I))
                    PrintLine(2, "30-" & XLATITUDE(I))
                    PrintLine(2, "31-" & XLONGITUDE(I))
                    PrintLine(2, "32-" & XLATDEC(I))
                    PrintLine(2, "33-" & XLONDEC(I))

                End If

                PrintLine(2, "34-" & XCOORDZ(I))
                PrintLine(2, "35-" & XSGX(I))
                PrintLine(2, "36-" & XSGY(I))
                PrintLine(2, "37-" & XSGZ(I))
                PrintLine(2, "38-")
                PrintLine(2, "39-")
                PrintLine(2, "40-" & XCOORDTLX(I))
                PrintLine(2, "41-" & XCOORDTLY(I))
                PrintLine(2, "42-" & XCOORDTLZ(I))
                PrintLine(2, "43-" & XDISTUTM(I))
                PrintLine(2, "44-" & XDISTTL(I))
                PrintLine(2, "45-" & XAZMUTM(I))
                PrintLine(2, "46-" & XAZMTL(I))
                PrintLine(2, "47-" & XMETPOS(I))
                PrintLine(2, "48-" & XTIPLIM(I))
                PrintLine(2, "49-" & XCNS(I))
                PrintLine(2, "50-" & XMATR(I))

            Next
        End If

        ' When there are no vertices, or XTIPO is not one of the listed codes, these summary
        ' fields keep whatever values they held before this call.
        PrintLine(2, "51-" & XPONTO1)
        PrintLine(2, "52-" & XLONGIT)
        PrintLine(2, "53-" & XLATITU)
        PrintLine(2, "54-" & XFATORK)
        PrintLine(2, "55-" & XCONVER)
        PrintLine(2, "56-" & XDATUM)
        ' Val turns non-numeric text into 0, so tags 57 and 61 to 65 are always written as
        ' numbers.
        PrintLine(2, "57-" & Val(IDATUM))
        PrintLine(2, "58-" & XFLAGC)
        PrintLine(2, "59-" & XFLAGV)
        PrintLine(2, "60-")
        PrintLine(2, "61-" & Val(NCDA))
        PrintLine(2, "62-" & Val(NCDD))
        PrintLine(2, "63-" & Val(NCDC))
        PrintLine(2, "64-" & Val(NCDG))
        PrintLine(2, "65-" & Val(NCDS))
        PrintLine(2, "66-")
        PrintLine(2, "67-")
        PrintLine(2, "68-")
        PrintLine(2, "69-")
        PrintLine(2, "70-")
        PrintLine(2, "71-" & TXTRESPONSAVEL.Text)
        PrintLine(2, "72-" & TXTTITULO.Text)
        PrintLine(2, "73-" & X73)
        PrintLine(2, "74-" & TXTART.Text)
        PrintLine(2, "75-")
        PrintLine(2, "76-")
        PrintLine(2, "77-")
        PrintLine(2, "78-")
        PrintLine(2, "79-")

        PrintLine(2, "80-")
        PrintLine(2, "81-" & XDATA)
        PrintLine(2, "82-" & XAREAM2)
        PrintLine(2, "83-" & XAREAHA)
        PrintLine(2, "84-" & XPERIMETRO)
        PrintLine(2, "85-" & XAREALOCM2)
        PrintLine(2, "86-" & XAREALOCHA)
        PrintLine(2, "87-" & XPERILOCAL)

        PrintLine(2, "88-")
        PrintLine(2, "89-")
        PrintLine(2, "90-")
        ' Closing flushes the output and frees file number 2. The success message is only reached
        ' if no file call raised an error first.
        FileClose(2)

        MsgBox(XARQM + " GRAVADADOS COM SUCESSO!")
    End Sub


    '---------------------------------------------------------------------------------------------------------------------------
    'VERIFICA SE TEM DADOS NA JANELA
    '---------------------------------------------------------------------------------------------------------------------------
    Private Sub VERIFICADADOSX()

        ' The checks run in order. The first empty control gets focus and a message, and the sub
        ' exits at once, leaving XFLAGVERIFICA unchanged.
        If String.IsNullOrEmpty(TXTIMOVEL.Text) = True Then TXTIMOVEL.Focus() : MsgBox("*** Informe o Imovel. ***") : Exit Sub
        If String.IsNullOrEmpty(TXTPROPRIETARIO.Text) = True Then TXTPROPRIETARIO.Focus() : MsgBox("*** Informe o Proprietario. ***") : Exit Sub
        If String.IsNullOrEmpty(TXTMUNICIPIO.Text) = True Then TXTMUNICIPIO.Focus() : MsgBox("*** Informe o Municipio. ***") : Exit Sub
        If String.IsNullOrEmpty(TXTESTADO.Text) = True Then TXTESTADO.Focus() : MsgBox("*** Informe o Estado. ***") : Exit Sub
        If String.IsNullOrEmpty(TXTCOMARCA.Text) = True Then TXTCOMARCA.Focus() : MsgBox("*** Informe a Gleba. ***") : Exit Sub
        If String.IsNullOrEmpty(TXTMATRICULA.Text) = True Then TXTMATRICULA.Focus() : MsgBox("*** Informe a Matricula. ***") : Exit Sub

        If String.IsNullOrEmpty(ComboBox4.Text) = True Then ComboBox4.Focus() : MsgBox("*** Selecione um MERIDIANO. ***") : Exit Sub
        If String.IsNullOrEmpty(ComboBox3.Text) = True Then ComboBox3.Focus() : MsgBox("*** Selecione um HEMISFERIO. ***") : Exit Sub
        If String.IsNullOrEmpty(ComboBox5.Text) = True Then ComboBox5.Focus() : MsgBox("*** Selecione uma ESCALA. ***") : Exit Sub
        If String.IsNullOrEmpty(ComboBox6.Text) = True Then ComboBox6.Focus() : MsgBox("*** Selecione um FORMATO. ***") : Exit Sub
        ' IsNullOrEmpty lets text made only of spaces pass. ComboBox7 is required here even though
        ' GRAVAR_DADOSXXX writes the datum from XDATUM instead.
        If String.IsNullOrEmpty(ComboBox7.Text) = True Then ComboBox7.Focus() : MsgBox("*** Selecione um DATUM. ***") : Exit Sub

        ' Reached only when every check above has passed.
        XFLAGVERIFICA = False

    End Sub

End Class
