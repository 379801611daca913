' Loads and saves a memorial record as a line-oriented text file named by NOMEARQ, where each line
' starts with a two-digit code and a separator, and its value runs from the fourth character on.
' SUB_LERDADOSX reads the file into form controls, shared fields and per-point arrays, and
' SUB_GRAVARDADOSX writes the same codes back from them, so the two must keep code numbers and
' column layout in step. Code 20 holds the point count and is followed by eleven lines per point
' (codes 21 to 31), stored in parallel arrays by point index. Both methods use file number 2 and
' close it when done.
Partial Public Class FormMEMORIAL
    Inherits System.Windows.Forms.Form

#Region "VARIAVEIS"
#End Region
#Region "LERMEMORIAL"
    Sub SUB_LERDADOSX()
        FileOpen(2, NOMEARQ, OpenMode.Input)
        Dim XLIN As String
        Dim XL1 As String = ""
        Dim XL2 As String = ""
        Dim XL3 As String = ""
        Dim XL4 As String = ""
        Dim XL5 As String = ""
        Dim XL6 As String = ""
        Dim XL7 As String = ""
        Dim XL8 As String = ""
        Dim XL9 As String = ""
        Dim XL10 As String = ""
        Dim XL11 As String = ""
        Dim XL12 As String = ""
        Dim XL13 As String = ""
        Dim XL14 As String = ""
        Dim XL15 As String = ""
        Dim XL16 As String = ""
        Dim XL17 As String = ""
        Dim XL18 As String = ""
        Dim XL19 As String = ""
        Dim XL51 As String = ""
        Dim XL52 As String = ""
        Dim XL53 As String = ""
        Dim XL54 As String = ""
        Dim XL55 As String = ""
        Dim XL56 As String = ""
        ' Code 57 defaults to "0", so IDATUM becomes 0 when the file has no code 57 line.
        Dim XL57 As String = "0"
        Dim XL58 As String = ""
        Dim XL59 As String = ""
        ' Codes 60 and 61 default to "2", so both decimal counts are 2 when those lines are
        ' missing, which keeps the list lookups after the loop in range for older files.
        Dim XL60 As String = "2"
        Dim XL61 As String = "2"
        Dim XL71 As String = ""
        Dim XL72 As String = ""
        Dim XL73 As String = ""
        Dim XL74 As String = ""
        Dim XL81 As String = ""
        Dim XL82 As String = ""
        Dim XL83 As String = ""
        Dim XL84 As String = ""
        ' Each line is dispatched on its first two characters, and Mid(XLIN, 4) skips the code and
        ' separator, so "02-ABC" yields "ABC". If a code appears twice, the later line wins.
        Do Until EOF(2)
            XLIN = LineInput(2)
            Select Case Mid(XLIN, 1, 2)
                Case "01"
                    XL1 = Mid(XLIN, 4)
                Case "02"
                    XL2 = Mid(XLIN, 4)
                Case "03"
                    XL3 = Mid(XLIN, 4)
                Case "04"
                    XL4 = Mid(XLIN, 4)
                Case "05"
                    XL5 = Mid(XLIN, 4)
                Case "06"
                    XL6 = Mid(XLIN, 4)
                Case "07"
                    XL7 = Mid(XLIN, 4)
                Case "08"
                    XL8 = Mid(XLIN, 4)
                Case "09"
                    XL9 = Mid(XLIN, 4)
                Case "10"
                    XL10 = Mid(XLIN, 4)
                Case "11"
                    XL11 = Mid(XLIN, 4)
                Case "12"
                    XL12 = Mid(XLIN, 4)
                Case "13"
                    XL13 = Mid(XLIN, 4)
                Case "14"
                    XL14 = Mid(XLIN, 4)
                Case "15"
                    XL15 = Mid(XLIN, 4)
                Case "16"
                    XL16 = Mid(XLIN, 4)
                Case "17"
                    XL17 = Mid(XLIN, 4)
                Case "18"
                    XL18 = Mid(XLIN, 4)
                Case "19"
                    XL19 = Mid(XLIN, 4)
                Case "20"
                    Dim XP20 As String
                    Dim XL21 As String
                    Dim XL22 As String
                    Dim XL23 As String
                    Dim XL24 As String
                    Dim XL25 As String
                    Dim XL26 As String
                    Dim XL27 As String
                    Dim XL28 As String
                    Dim XL29 As String
                    Dim XL30 As String
                    Dim XL31 As String
                    XP20 = Mid(XLIN, 4)
                    ' Val turns a missing or non-numeric count into 0, which skips the point block
                    ' entirely.
                    _pointCount = Val(XP20)
                    If _pointCount > 0 Then
                        ' The eleven lines per point are consumed in fixed order without checking
                        ' their codes, so the block must be complete and ordered exactly as the
                        ' writer emits it. Each point array must hold at least _pointCount
                        ' entries.
                        For Index = 0 To _pointCount - 1
                            XL21 = LineInput(2)
                            XL22 = LineInput(2)
                            XL23 = LineInput(2)
                            XL24 = LineInput(2)
                            XL25 = LineInput(2)
                            XL26 = LineInput(2)
                            XL27 = LineInput(2)
                            XL28 = LineInput(2)
                            XL29 = LineInput(2)
                            XL30 = LineInput(2)
                            XL31 = LineInput(2)
                            XVERTICE(Index) = Mid(XL21, 4)
                            XPONTO(Index) = Mid(XL22, 4)
                            ' Code 23 packs three values into fixed columns: characters 4 to 20
                            ' (17 wide) for distance, 21 to 40 (20 wide) for radius, and 41 onward
                            ' for the last value. This matches the padding in SUB_GRAVARDADOSX, so
                            ' "23-" followed by "12.5" padded to 17 and "0" padded to 20 splits
                            ' back into "12.5 ...", "0 ..." and the rest, trailing spaces
                            ' included.
                            XDISTANCIA(Index) = Mid(XL23, 4, 17)
                            XRAIO(Index) = Mid(XL23, 21, 20)
                            XCOMP(Index) = Mid(XL23, 41)
                            XAZIMUTE(Index) = Mid(XL24, 4)
                            XCOORDX(Index) = Mid(XL25, 4)
                            XCOORDY(Index) = Mid(XL26, 4)
                            XSITUACAO(Index) = Mid(XL27, 4)
                            XCONFRONTA(Index) = Mid(XL28, 4)
                            XFESCALA(Index) = Mid(XL29, 4)
                            XLATITUDE(Index) = Mid(XL30, 4)
                            XLONGITUDE(Index) = Mid(XL31, 4)
                        Next Index
                        ' The point list is refreshed once, after all points are loaded.
                        Call LBPONTOS_ATUALIZA()
                    End If
                Case "41"
                    Dim XL41 As String
                    XL41 = XLIN
                    XDATA = Mid(XL41, 4)
                Case "42"
                    Dim XL42 As String
                    XL42 = XLIN
                    XAREAM2 = Mid(XL42, 4)
                Case "43"
                    Dim XL43 As String
                    XL43 = XLIN
                    XAREAHA = Mid(XL43, 4)
                    ' The combined text uses whatever XAREAM2 holds when code 43 is read, so it
                    ' shows the file's square metres only if code 42 came first, as the writer
                    ' orders them.
                    TXT43.Text = XAREAHA & " / " & XAREAM2
                Case "44"
                    Dim XL44 As String
                    XL44 = XLIN
                    XPERIMETRO = Mid(XL44, 4)
                    TXT44.Text = XPERIMETRO
                Case "51"
                    XL51 = Mid(XLIN, 4)
                Case "52"
                    XL52 = Mid(XLIN, 4)
                Case "53"
                    XL53 = Mid(XLIN, 4)
                Case "54"
                    XL54 = Mid(XLIN, 4)
                Case "55"
                    XL55 = Mid(XLIN, 4)
                Case "56"
                    XL56 = Mid(XLIN, 4)
                Case "57"
                    XL57 = Mid(XLIN, 4)
                Case "58"
                    XL58 = Mid(XLIN, 4)
                Case "59"
                    XL59 = Mid(XLIN, 4)
                Case "60"
                    XL60 = Mid(XLIN, 4)
                Case "61"
                    XL61 = Mid(XLIN, 4)
                Case "71"
                    XL71 = Mid(XLIN, 4)
                Case "72"
                    XL72 = Mid(XLIN, 4)
                Case "73"
                    XL73 = Mid(XLIN, 4)
                Case "74"
                    XL74 = Mid(XLIN, 4)
                Case "81"
                    XL81 = Mid(XLIN, 4)
                Case "82"
                    XL82 = Mid(XLIN, 4)
                Case "83"
                    XL83 = Mid(XLIN, 4)
                Case "84"
                    XL84 = Mid(XLIN, 4)
                Case Else
                    ' Unknown codes are only logged and do not stop the load.
                    Console.WriteLine("***NADA ***")
            End Select
        Loop
        ' Controls are filled after the whole file is read, so the order of header and footer
        ' lines does not affect them.
        TXT02.Text = XL2
        TXT03.Text = XL3
        TXT04.Text = XL4
        TXT05.Text = XL5
        TXT06.Text = XL6
        TXT07.Text = XL7
        TXT08.Text = XL8
        TXT09.Text = XL9
        TXT10.Text = XL10
        ' _mcText holds the value of code 11 separately because the writer saves code 11 from
        ' _mcText, not from ComboBox4.
        _mcText = XL11
        ComboBox4.Text = _mcText   'COMBOBOX DE MUNICIPIO
        ComboBox5.Text = XL12
        ComboBox6.Text = XL13
        ' An empty model code falls back to the first entry of _memorialModels.
        If XL14 = "" Then
            ComboBox10.Text = _memorialModels(0)
        Else
            ComboBox10.Text = XL14
        End If
        TXT15.Text = XL15
        TXT16.Text = XL16
        TXT17.Text = XL17
        TXT18.Text = XL18
        XPONTOX = XL51
        XLONGIT = XL52
        XLATITU = XL53
        XFATORK = XL54
        XCONVER = XL55
        XDATUM = XL56
        IDATUM = Val(XL57)
        _flagC = XL58
        _flagV = XL59
        _distanceDecimals = Val(XL60)
        _coordinateDecimals = Val(XL61)
        ' The decimal counts are used as indexes, so a value of 2 selects the third entry of each
        ' code list.
        ComboBox8.Text = _ddCodeList(_distanceDecimals)
        ComboBox9.Text = _dcCodeList(_coordinateDecimals)
        TXTRESPONSAVEL.Text = XL71
        TXTTITULO.Text = XL72
        TXTCREA.Text = XL73
        TXT74.Text = XL74
        TXT81.Text = XL81
        TXT82.Text = XL82
        TXT83.Text = XL83
        TXT84.Text = XL84
        FileClose(2)
    End Sub
#End Region

#Region "SALVAMEMORIAL"
    ''' <summary>
    ''' Output mode replaces the file. Codes are written in ascending order, which the reader relies
    ''' on for code 42 preceding 43 and for the point block.
    ''' </summary>
    Sub SUB_GRAVARDADOSX()
        FileOpen(2, NOMEARQ, OpenMode.Output)
        'CABECALHO
        PrintLine(2, "01-")
        PrintLine(2, "02-" & TXT02.Text)
        PrintLine(2, "03-" & TXT03.Text)
        PrintLine(2, "04-" & TXT04.Text)
        PrintLine(2, "05-" & TXT05.Text)
        PrintLine(2, "06-" & TXT06.Text)
        PrintLine(2, "07-" & TXT07.Text)
        PrintLine(2, "08-" & TXT08.Text)
        PrintLine(2, "09-" & TXT09.Text)
        PrintLine(2, "10-" & TXT10.Text)
        PrintLine(2, "11-" & _mcText)
        PrintLine(2, "12-" & ComboBox5.Text)
        PrintLine(2, "13-" & ComboBox6.Text)
        PrintLine(2, "14-" & ComboBox10.Text)
        PrintLine(2, "15-" & TXT15.Text)
        PrintLine(2, "16-" & TXT16.Text)
        PrintLine(2, "17-" & TXT17.Text)
        PrintLine(2, "18-" & TXT18.Text)

        'ITENS
        PrintLine(2, "19-")
        ' The count line must come just before the point lines, because the reader takes that many
        ' eleven-line groups straight after it.
        PrintLine(2, "20-" & _pointCount)
        If _pointCount > 0 Then
            For I As Short = 0 To _pointCount - 1
                PrintLine(2, "21-" & XVERTICE(I))
                PrintLine(2, "22-" & XPONTO(I))
                ' Distance and radius are padded to 17 and 20 characters so the reader's fixed
                ' column slices recover them. PadRight does not shorten, so they must fit those
                ' widths to round-trip.
                PrintLine(2, "23-" & XDISTANCIA(I).PadRight(17, " "c) & XRAIO(I).PadRight(20, " "c) & XCOMP(I))
                PrintLine(2, "24-" & XAZIMUTE(I))
                PrintLine(2, "25-" & XCOORDX(I))
                PrintLine(2, "26-" & XCOORDY(I))
                PrintLine(2, "27-" & XSITUACAO(I))
                PrintLine(2, "28-" & XCONFRONTA(I))
                'verifica se utm:
                If VIXTIPO = 4 Or VIXTIPO = 5 Or VIXTIPO = 6 Then
                    ' For VIXTIPO 4, 5 or 6, each point's coordinates are placed in _utmEasting
                    ' and _utmNorthing before CONVERTE and CALCULA_FATOR_ESCALA run. Codes 29 to
                    ' 31 are then written from VFATORESCALA, _latitudeText and _longitudeText, not
                    ' from the stored arrays, which are left unchanged.
                    _utmEasting = XCOORDX(I)
                    _utmNorthing = XCOORDY(I)
                    CONVERTE()
                    CALCULA_FATOR_ESCALA()
                    PrintLine(2, "29-" & VFATORESCALA)
                    PrintLine(2, "30-" & _latitudeText)
                    PrintLine(2, "31-" & _longitudeText)
                Else
                    ' For other coordinate types, the stored scale factor, latitude and longitude
                    ' are written back unchanged.
                    PrintLine(2, "29-" & XFESCALA(I))
                    PrintLine(2, "30-" & XLATITUDE(I))
                    PrintLine(2, "31-" & XLONGITUDE(I))
                End If
            Next I
        End If
        'AREAS ÁREAS PONTOX DATUM ETC.
        PrintLine(2, "41-" & XDATA)
        PrintLine(2, "42-" & XAREAM2)
        PrintLine(2, "43-" & XAREAHA)
        PrintLine(2, "44-" & XPERIMETRO)
        PrintLine(2, "51-" & XPONTOX)
        PrintLine(2, "52-" & XLONGIT)
        PrintLine(2, "53-" & XLATITU)
        PrintLine(2, "54-" & XFATORK)
        PrintLine(2, "55-" & XCONVER)
        PrintLine(2, "56-" & XDATUM)
        ' These values pass through Val, so they are written in numeric form, which the reader
        ' parses back with Val.
        PrintLine(2, "57-" & Val(IDATUM))
        PrintLine(2, "58-" & _flagC)
        PrintLine(2, "59-" & _flagV)
        PrintLine(2, "60-" & Val(_distanceDecimals))
        PrintLine(2, "61-" & Val(_coordinateDecimals))
        PrintLine(2, "71-" & TXTRESPONSAVEL.Text)
        PrintLine(2, "72-" & TXTTITULO.Text)
        PrintLine(2, "73-" & TXTCREA.Text)
        PrintLine(2, "74-" & TXT74.Text)
        PrintLine(2, "81-" & TXT81.Text)
        PrintLine(2, "82-" & TXT82.Text)
        PrintLine(2, "83-" & TXT83.Text)
        PrintLine(2, "84-" & TXT84.Text)
        FileClose(2)
    End Sub
#End Region
End Class
