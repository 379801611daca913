' Loads a saved record from file number 2, which must already be open for sequential input, into
' the form's fields and controls. Each line begins with a two-character code, and its value starts
' at column 4. The loop first stores values in the Text fields and point arrays. Only after the
' end of the file does it copy them into text boxes, combo boxes and settings. Field 20 also pulls
' the per-point lines that follow it.
Partial Public Class FormMEMORIALGERAL
    Inherits System.Windows.Forms.Form

    Private Sub LER_DADOSX_VELHO()
        Dim ID As String
        Dim LINHA As String
        ' Lines are read one at a time, but case "20" consumes extra lines itself, so the loop
        ' resumes after the whole point block.
        Do Until EOF(2) 'loop until end of file
            LINHA = LineInput(2)

            ' The code is the first two characters; the third character is skipped by the
            ' Mid(LINHA, 4) calls that extract each value.
            ID = Mid(LINHA, 1, 2)

            Select Case ID
                Case Is = "02"
                    Text02 = Mid(LINHA, 4)
                Case Is = "03"
                    Text03 = Mid(LINHA, 4)
                Case Is = "04"
                    Text04 = Mid(LINHA, 4)
                Case Is = "05"
                    Text05 = Mid(LINHA, 4)
                Case Is = "06"
                    Text06 = Mid(LINHA, 4)
                Case Is = "07"
                    Text07 = Mid(LINHA, 4)
                Case Is = "08"
                    Text08 = Mid(LINHA, 4)
                Case Is = "09"
                    Text09 = Mid(LINHA, 4)
                Case Is = "10"
                    Text10 = Mid(LINHA, 4)
                Case Is = "11"
                    Text11 = Mid(LINHA, 4)
                Case Is = "12"
                    Text12 = Mid(LINHA, 4)
                Case Is = "13"
                    Text13 = Mid(LINHA, 4)
                Case Is = "14"
                    Text14 = Mid(LINHA, 4)
                Case Is = "15"
                    Text15 = Mid(LINHA, 4)
                Case Is = "16"
                    Text16 = Mid(LINHA, 4)
                Case Is = "17"
                    Text17 = Mid(LINHA, 4)
                Case Is = "18"
                    Text18 = Mid(LINHA, 4)
                Case Is = "19"
                    Text19 = Mid(LINHA, 4)
                Case Is = "20"
                    Text20 = Mid(LINHA, 4)
                    ' The text count is converted implicitly to a number. For example, "3" reads
                    ' the next 33 lines as three points of 11 lines each.
                    _pointCount = Text20
                    If _pointCount > 0 Then
                        ' Each pass reads exactly 11 consecutive lines in a fixed order, whatever
                        ' their codes are. The X arrays must have room for indexes 0 to count
                        ' minus 1.
                        For CurrentIndex = 0 To _pointCount - 1
                            'para n pontos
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
                            ' Each saved line drops its first three characters, in the same way as
                            ' the single-field lines.
                            XVERTICE(CurrentIndex) = Mid(Text21, 4)
                            XPONTO(CurrentIndex) = Mid(Text22, 4)
                            ' The distance is columns 4–20 (17 characters). The arc radius starts
                            ' at column 21 and the arc length at column 41 of the same line.
                            XDISTANCIA(CurrentIndex) = Mid(Text23, 4, 17)
                            ' The radius takes 20 characters, columns 21 to 40. The arc length
                            ' takes everything after them.
                            XRAIO(CurrentIndex) = Mid(Text23, 21, 20)    ' 05.06.2021 TRATAR CAMPOS DE ÂNGULO E COMPRIMENTO DE ARCO CONFORME XML
                            XCOMP(CurrentIndex) = Mid(Text23, 41)        ' 05.06.2021 TRATAR CAMPOS DE ÂNGULO E COMPRIMENTO DE ARCO CONFORME XML
                            XAZIMUTE(CurrentIndex) = Mid(Text24, 4)
                            XCOORDX(CurrentIndex) = Mid(Text25, 4)
                            XCOORDY(CurrentIndex) = Mid(Text26, 4)
                            XSITUACAO(CurrentIndex) = Mid(Text27, 4)
                            XCONFRONTA(CurrentIndex) = Mid(Text28, 4)
                            XFESCALA(CurrentIndex) = Mid(Text29, 4)
                            XLATITUDE(CurrentIndex) = Mid(Text30, 4)
                            XLONGITUDE(CurrentIndex) = Mid(Text31, 4)
                        Next CurrentIndex
                        ' Refreshes the point list only after every point has been stored. A count
                        ' of zero or less skips both the reading and the refresh.
                        LBPONTOS_ATUALIZA()
                    End If
                Case Is = "41"
                    Text41 = LINHA
                    ' Fields 41 to 44 keep the whole line in their Text field but store only the
                    ' value part in the X variable.
                    XDATA = Mid(Text41, 4)
                Case Is = "42"
                    Text42 = LINHA
                    XAREAM2 = Mid(Text42, 4)
                Case Is = "43"
                    Text43 = LINHA
                    XAREAHA = Mid(Text43, 4)
                    ' Uses XAREAM2 from field 42, so field 42 must appear before 43 in the file
                    ' for the display to include the current square-metre value.
                    TXT43.Text = XAREAHA & " / " & XAREAM2
                Case Is = "44"
                    Text44 = LINHA
                    XPERIMETRO = Mid(Text44, 4)
                    TXT44.Text = XPERIMETRO
                Case Is = "51"
                    Text51 = Mid(LINHA, 4)
                Case Is = "52"
                    Text52 = Mid(LINHA, 4)
                Case Is = "53"
                    Text53 = Mid(LINHA, 4)
                Case Is = "54"
                    Text54 = Mid(LINHA, 4)
                Case Is = "55"
                    Text55 = Mid(LINHA, 4)
                Case Is = "56"
                    Text56 = Mid(LINHA, 4)
                Case Is = "57"
                    Text57 = Mid(LINHA, 4)
                Case Is = "58"
                    Text58 = Mid(LINHA, 4)
                Case Is = "59"
                    Text59 = Mid(LINHA, 4)
                Case Is = "61"
                    Text61 = Mid(LINHA, 4)
                Case Is = "62"
                    Text62 = Mid(LINHA, 4)
                Case Is = "63"
                    Text63 = Mid(LINHA, 4)
                Case Is = "64"
                    Text64 = Mid(LINHA, 4)
                Case Is = "71"
                    Text71 = Mid(LINHA, 4)
                Case Is = "72"
                    Text72 = Mid(LINHA, 4)
                Case Is = "73"
                    Text73 = Mid(LINHA, 4)
                Case Is = "74"
                    Text74 = Mid(LINHA, 4)
                Case Is = "81"
                    Text81 = Mid(LINHA, 4)
                Case Is = "82"
                    Text82 = Mid(LINHA, 4)
                Case Is = "83"
                    Text83 = Mid(LINHA, 4)
                Case Is = "84"
                    Text84 = Mid(LINHA, 4)
                Case Else
                    ' Unrecognised codes are only logged to the console and their lines are
                    ' otherwise ignored.
                    Console.WriteLine("***NADA ***")
            End Select
        Loop

        ' Codes missing from the file leave their Text fields unchanged, so controls show whatever
        ' those fields already held.
        TXT02.Text = Text02
        TXT03.Text = Text03
        TXT04.Text = Text04
        TXT05.Text = Text05
        TXT06.Text = Text06
        TXT07.Text = Text07
        TXT08.Text = Text08
        TXT09.Text = Text09
        TXT10.Text = Text10
        ' The central meridian is kept in CentralMeridian as well as shown in ComboBox4.
        CentralMeridian = Text11
        ComboBox4.Text = CentralMeridian
        ComboBox5.Text = Text12
        ComboBox6.Text = Text13
        ' An empty field 14 falls back to the "GERAL" option.
        If Text14 = "" Then
            ComboBox10.Text = ("GERAL")
        Else
            ComboBox10.Text = Text14
        End If

        TXT15.Text = Text15
        TXT16.Text = Text16
        TXT17.Text = Text17
        TXT18.Text = Text18

        XPONTOX = Text51
        XLONGIT = Text52
        XLATITU = Text53
        XFATORK = Text54
        XCONVER = Text55
        XDATUM = Text56
        IDATUM = Text57
        ' IDATUM, read as text, is used as an index into XLDATUM to pick the datum label.
        ComboBox7.Text = XLDATUM(IDATUM)
        _flagC = Text58
        _flagV = Text59
        NCDA = Text61
        NCDD = Text62
        NCDC = Text63
        NCDG = Text64
        ' Only the NumDecimalsAOptions lookup adds 1 to its index. For example, NCDA 2 selects
        ' entry 3, while NCDD 2 selects entry 2 of its own list.
        ComboBox11.Text = NumDecimalsAOptions(NCDA + 1)
        ComboBox8.Text = NumDecimalsDOptions(NCDD)
        ComboBox9.Text = NumDecimalsCOptions(NCDC)
        ComboBox14.Text = NumDecimalsGOptions(NCDG)

        ' Fields 71 to 74 go straight into the text boxes without intermediate variables.
        TXTRESPONSAVEL.Text = Text71
        TXTTITULO.Text = Text72
        TXTCREA.Text = Text73
        TXT74.Text = Text74

        TXT81.Text = Text81
        TXT82.Text = Text82
        TXT83.Text = Text83
        TXT84.Text = Text84

    End Sub

End Class
