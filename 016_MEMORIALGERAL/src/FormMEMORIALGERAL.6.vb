' Loads one saved survey record from the text file open as number 2 into the form, reading it
' strictly line by line in one of two layouts. LER_DADOSX_NOVO expects one value per line behind a
' three-character prefix that Mid(…, 4) strips. It fills the property text boxes and combos, the
' parallel per-vertex X arrays, the datum and decimal settings, the responsible-party and notes
' boxes, and the stored area and perimeter. LER_DADOSX_INCRA fills the same vertex arrays from one
' semicolon-separated line per vertex, reads past most other lines, and keeps only area and
' perimeter. Both need the file positioned at the first line of the record and an exact line
' count, and both call LBPONTOS_ATUALIZA once the vertex arrays are filled.
Partial Public Class FormMEMORIALGERAL
    Inherits Form

    ''' <summary>
    ''' Consumes exactly 60 + 30·n lines, where n is the vertex count, so 3 vertices read 150 lines;
    ''' a shorter file makes LineInput raise an end-of-file error partway, leaving the form partly
    ''' filled.
    ''' </summary>
    Private Sub LER_DADOSX_NOVO()
        ' Mid with start 4 drops the first three characters, so "abcXYZ" gives "XYZ", and a line
        ' of three characters or fewer gives "".
        Text01 = Mid(LineInput(2), 4) 'TIPO
        Text02 = Mid(LineInput(2), 4) 'NUMERO
        Text03 = Mid(LineInput(2), 4) 'SERVICOS
        Text04 = Mid(LineInput(2), 4) 'NOME DA AREA
        Text05 = Mid(LineInput(2), 4) 'COMPARTIMENTO
        Text06 = Mid(LineInput(2), 4) 'COMARCA
        Text07 = Mid(LineInput(2), 4) 'UF
        Text08 = Mid(LineInput(2), 4) 'ZONA UTM
        Text09 = Mid(LineInput(2), 4) 'USO ATUAL SOLO
        Text10 = Mid(LineInput(2), 4) 'DESCRICAO
        Text11 = Mid(LineInput(2), 4)
        Text12 = Mid(LineInput(2), 4)
        Text13 = Mid(LineInput(2), 4)
        Text14 = Mid(LineInput(2), 4)
        Text15 = Mid(LineInput(2), 4)
        Text16 = Mid(LineInput(2), 4)
        Text17 = Mid(LineInput(2), 4)
        Text18 = Mid(LineInput(2), 4)
        Text19 = Mid(LineInput(2), 4)
        '------------------------------------------------------ DADOS DA PROPRIEDADE
        TXT02.Text = Text02 'NUMERO
        TXT03.Text = Text03 'SERVICO
        TXT04.Text = Text04 'NOME
        TXT05.Text = Text05 'COMPARTIMENTO
        TXT06.Text = Text06 'COMARCA
        TXT07.Text = Text07 'UF
        TXT08.Text = Text08 'ZONA (TXT)
        TXT09.Text = Text09 'USO ATUAL
        TXT10.Text = Text10 'DESCRICAO
        '------------------------------------------------------ COMBOS
        CentralMeridian = Text11
        ComboBox4.Text = CentralMeridian
        ComboBox5.Text = Text12
        ComboBox6.Text = Text13

        ' An empty value or "P", "M" or "V" all show as "GERAL"; any other value, such as "X", is
        ' shown unchanged.
        If Text14 = "" Or Text14 = "P" Or Text14 = "M" Or Text14 = "V" Then

            ComboBox10.Text = "GERAL"
        Else
            ComboBox10.Text = Text14
        End If

        TXT15.Text = Text15 'MUNICIPIO
        TXT16.Text = Text16 'PERIMETRO URBANO
        TXT17.Text = Text17 'CODIGO
        TXT18.Text = Text18 'URU
        '------------------------------------------------------------------------------------- VERTICES
        Text20 = Mid(LineInput(2), 4)
        ' The string is converted implicitly to the count, so a non-numeric value raises an error
        ' here; zero or a negative count skips the whole vertex block and LBPONTOS_ATUALIZA.
        _pointCount = Text20
        If _pointCount > 0 Then
            ' Every X array and _coordZ must hold at least _pointCount entries, otherwise the
            ' assignments below fail with an index error.
            For CurrentIndex = 0 To _pointCount - 1
                Text21 = LineInput(2)
                Text22 = LineInput(2)
                Text23 = LineInput(2)
                Text24 = LineInput(2)
                Text25 = LineInput(2)
                Text26 = LineInput(2)
                Text27 = LineInput(2)
                Text28 = LineInput(2)
                Text29 = LineInput(2)
                Text30 = LineInput(2)
                Text31 = LineInput(2)
                Text32 = LineInput(2)
                Text33 = LineInput(2)
                Text34 = LineInput(2)
                XVERTICE(CurrentIndex) = Mid(Text21, 4)
                XPONTO(CurrentIndex) = Mid(Text22, 4)
                ' This one line packs three fixed-width fields: characters 4–20 go to XDISTANCIA,
                ' 21–40 to XRAIO, and 41 onward to XCOMP.
                XDISTANCIA(CurrentIndex) = Mid(Text23, 4, 17)
                XRAIO(CurrentIndex) = Mid(Text23, 21, 20)
                XCOMP(CurrentIndex) = Mid(Text23, 41)
                XAZIMUTE(CurrentIndex) = Mid(Text24, 4)
                XCOORDX(CurrentIndex) = Mid(Text25, 4)
                XCOORDY(CurrentIndex) = Mid(Text26, 4)
                XSITUACAO(CurrentIndex) = Mid(Text27, 4)
                XCONFRONTA(CurrentIndex) = Mid(Text28, 4)
                XFESCALA(CurrentIndex) = Mid(Text29, 4)
                XLATITUDE(CurrentIndex) = Mid(Text30, 4)
                XLONGITUDE(CurrentIndex) = Mid(Text31, 4)
                XLATDEC(CurrentIndex) = Mid(Text32, 4)
                XLONDEC(CurrentIndex) = Mid(Text33, 4)
                _coordZ(CurrentIndex) = Mid(Text34, 4)
                ' Sixteen more lines per vertex are read into Text35–Text50 without being mapped
                ' to any array, which keeps the reader aligned on the next vertex's first line.
                Text35 = LineInput(2)
                Text36 = LineInput(2)
                Text37 = LineInput(2)
                Text38 = LineInput(2)
                Text39 = LineInput(2)
                Text40 = LineInput(2)
                Text41 = LineInput(2)
                Text42 = LineInput(2)
                Text43 = LineInput(2)
                Text44 = LineInput(2)
                Text45 = LineInput(2)
                Text46 = LineInput(2)
                Text47 = LineInput(2)
                Text48 = LineInput(2)
                Text49 = LineInput(2)
                Text50 = LineInput(2)
            Next
            LBPONTOS_ATUALIZA()
        End If
        '------------------------------------------------------ DADOS GERAIS DO IMOVEL
        Text51 = Mid(LineInput(2), 4) 'PONTO DE AMARRACAO
        Text52 = Mid(LineInput(2), 4) 'ORIGEM X
        Text53 = Mid(LineInput(2), 4) 'ORIGEM Y
        Text54 = Mid(LineInput(2), 4) 'FEQR FATOR DE ESCALA
        Text55 = Mid(LineInput(2), 4) 'FATOR COMBINADO
        Text56 = Mid(LineInput(2), 4) 'DATUM

        Text57 = Mid(LineInput(2), 4)
        Text58 = Mid(LineInput(2), 4)
        Text59 = Mid(LineInput(2), 4)
        Text60 = Mid(LineInput(2), 4)
        XPONTOX = Text51
        XLONGIT = Text52
        XLATITU = Text53

        XFATORK = Text54
        XCONVER = Text55
        XDATUM = Text56

        ' Text57 is converted to the index used with XLDATUM; a non-numeric or out-of-range value
        ' fails here.
        IDATUM = Text57
        ComboBox7.Text = XLDATUM(IDATUM)
        _flagC = Text58
        _flagV = Text59
        '------------------------------------------------------------------------------------- CERTIFICACAO
        Text61 = Mid(LineInput(2), 4)
        Text62 = Mid(LineInput(2), 4)
        Text63 = Mid(LineInput(2), 4)
        Text64 = Mid(LineInput(2), 4)
        Text65 = Mid(LineInput(2), 4)

        NCDA = Text61
        NCDD = Text62
        NCDC = Text63
        NCDG = Text64

        ' The A option is looked up at NCDA + 1, while the other three use their stored value
        ' directly, so a stored 2 selects element 3 here but element 2 for D, C and G.
        ComboBox11.Text = NumDecimalsAOptions(NCDA + 1)
        ComboBox8.Text = NumDecimalsDOptions(NCDD)
        ComboBox9.Text = NumDecimalsCOptions(NCDC)
        ComboBox14.Text = NumDecimalsGOptions(NCDG)

        ' These five lines close the certification block and are read only to advance the reader.
        Text66 = LineInput(2)
        Text67 = LineInput(2)
        Text68 = LineInput(2)
        Text69 = LineInput(2)
        Text70 = LineInput(2)
        '------------------------------------------------------------------------------------- DEPOSITANTE
        Text71 = Mid(LineInput(2), 4)
        Text72 = Mid(LineInput(2), 4)
        Text73 = Mid(LineInput(2), 4)
        Text74 = Mid(LineInput(2), 4)
        TXTRESPONSAVEL.Text = Text71
        TXTTITULO.Text = Text72
        TXTCREA.Text = Text73
        TXT74.Text = Text74
        '------------------------------------------------------------------------------------- OBSERVACOES
        Text75 = Mid(LineInput(2), 4)
        Text76 = Mid(LineInput(2), 4)
        Text77 = Mid(LineInput(2), 4)
        Text78 = Mid(LineInput(2), 4)
        TXT81.Text = Text75
        TXT82.Text = Text76
        TXT83.Text = Text77
        TXT84.Text = Text78

        '------------------------------------------------------------------------------------- REGISTROS GRAVADOS
        Text79 = LineInput(2)
        Text80 = LineInput(2)
        Text81 = LineInput(2)
        Text82 = LineInput(2)
        Text83 = LineInput(2)
        Text84 = LineInput(2)
        XDATA = Mid(Text81, 4)
        XAREAM2 = Mid(Text82, 4)
        XAREAHA = Mid(Text83, 4)
        ' The hectare value comes first, so "2.5" and "25000" display as "2.5 / 25000".
        TXT43.Text = XAREAHA + " / " + XAREAM2
        XPERIMETRO = Mid(Text84, 4)
        TXT44.Text = XPERIMETRO
        ' Six trailing lines are read to finish the record, so the next read starts after it.
        Text85 = LineInput(2)
        Text86 = LineInput(2)
        Text87 = LineInput(2)
        Text88 = LineInput(2)
        Text89 = LineInput(2)
        Text90 = LineInput(2)
    End Sub

    '_____________________________________________________________________________________INCRA

    Private Sub LER_DADOSX_INCRA()

        ' The declaration's read plus the 18 below skip 19 header lines. Property, datum, decimal,
        ' responsible and notes controls are not touched in this layout, so they keep whatever
        ' they held before. The total is 60 + n lines for n vertices.
        Dim XLinha As String = LineInput(2) : Dim X() As String
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)

        '------------------------------------------------------------------------------------- VERTICES
        Text20 = LineInput(2)
        ' Here the count line keeps its prefix in Text20 and only the converted digits after the
        ' third character become _pointCount.
        _pointCount = Mid(Text20, 4)
        If _pointCount > 0 Then
            For CurrentIndex = 0 To _pointCount - 1
                XLinha = LineInput(2)
                ' X(0) is never used and fields 1–32 are, so each vertex line needs at least 33
                ' fields; a line with 20 fields fails at X(20).
                X = XLinha.Split(";")
                Text21 = X(1)
                Text22 = X(2)
                Text23 = X(3)
                Text23A = X(4)
                Text23B = X(5)
                Text24 = X(6)
                Text25 = X(7)
                Text26 = X(8)
                Text27 = X(9)
                Text28 = X(10)
                Text29 = X(11)
                Text30 = X(12)
                Text31 = X(13)
                Text32 = X(14)
                Text33 = X(15)
                Text34 = X(16)
                XVERTICE(CurrentIndex) = Mid(Text21, 4)
                XPONTO(CurrentIndex) = Mid(Text22, 4)
                XDISTANCIA(CurrentIndex) = Mid(Text23, 4)
                ' Radius and arc fields drop four leading characters instead of three.
                XRAIO(CurrentIndex) = Mid(Text23A, 5)
                XCOMP(CurrentIndex) = Mid(Text23B, 5)
                XAZIMUTE(CurrentIndex) = Mid(Text24, 4)
                XCOORDX(CurrentIndex) = Mid(Text25, 4)
                XCOORDY(CurrentIndex) = Mid(Text26, 4)
                XSITUACAO(CurrentIndex) = Mid(Text27, 4)
                XCONFRONTA(CurrentIndex) = Mid(Text28, 4)
                XFESCALA(CurrentIndex) = Mid(Text29, 4)
                XLATITUDE(CurrentIndex) = Mid(Text30, 4)
                XLONGITUDE(CurrentIndex) = Mid(Text31, 4)
                XLATDEC(CurrentIndex) = Mid(Text32, 4)
                XLONDEC(CurrentIndex) = Mid(Text33, 4)
                _coordZ(CurrentIndex) = Mid(Text34, 4)
                ' Fields 17–32 are copied into Text35–Text50 but are not mapped to any vertex
                ' array.
                Text35 = X(17)
                Text36 = X(18)
                Text37 = X(19)
                Text38 = X(20)
                Text39 = X(21)
                Text40 = X(22)
                Text41 = X(23)
                Text42 = X(24)
                Text43 = X(25)
                Text44 = X(26)
                Text45 = X(27)
                Text46 = X(28)
                Text47 = X(29)
                Text48 = X(30)
                Text49 = X(31)
                Text50 = X(32)
            Next
            ' Any exception from LBPONTOS_ATUALIZA is swallowed, so the method goes on reading the
            ' rest of the record.
            Try
                LBPONTOS_ATUALIZA()
            Catch

            End Try
        End If
        '--------------------------------------------------- DADOS GERAIS
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)

        '------------------------------------------------------------------------------------- REGISTROS GRAVADOS
        Text81 = LineInput(2)
        Text82 = LineInput(2)
        Text83 = LineInput(2)
        Text84 = LineInput(2)
        XDATA = Mid(Text81, 4)
        XAREAM2 = Mid(Text82, 4)
        XAREAHA = Mid(Text83, 4)
        TXT43.Text = XAREAHA + " / " + XAREAM2
        XPERIMETRO = Mid(Text84, 4)
        TXT44.Text = XPERIMETRO
        ' Six closing lines are read so the file ends positioned after this record.
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
        XLinha = LineInput(2)
    End Sub
End Class
