' Loads a saved memorial data file into the form and its shared module-level state, and totals the
' perimeter from the loaded distances. LER_DADOSX opens the file on channel 2, checks the first
' line's tag, and hands the still-open channel to a reader. LER_DADOSX00 continues reading from
' that channel line by line, so its LineInput calls must follow the file's exact line order. It
' fills text boxes, combo boxes and the per-point arrays (XVERTICE, XDISTANCIA and others), and it
' sets the XNPT count and the NCDx precision settings. SUB_PERIMETRO depends on XNPT, XDISTANCIA
' and NCDD already being filled.
Imports System.IO
Imports Bricscad.ApplicationServices
Imports Bricscad.EditorInput
Imports Teigha.DatabaseServices
Imports Teigha.Runtime
Imports Teigha.Geometry
Imports System.Math
Imports System.Windows
Partial Public Class FormMEMORIALINCRA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rounds each distance to NCDD decimals before adding it. For example, with NCDD = 2, the
    ''' values "10.456" and "5.123" give 10.46 + 5.12 = 15.58. Any comma in the resulting text is
    ''' replaced with a period. When XNPT is 0, XPERIMETRO keeps its previous value.
    ''' </summary>
    Sub SUB_PERIMETRO()
        If XNPT > 0 Then
            Dim Y1 As Double = 0
            For I = 0 To XNPT - 1
                Y1 = Y1 + Math.Round(Val(XDISTANCIA(I)), NCDD)
            Next I
            XPERIMETRO = Y1.ToString().Replace(",", ".")
        End If
    End Sub
    Private Sub LER_DADOSX()
        ' If the file is missing, the method returns quietly with no message, and the form is left
        ' unchanged.
        If Not System.IO.File.Exists(XARQM) Then Exit Sub
        ' Channel 2 is also the channel the called readers use with LineInput(2). This line has
        ' already consumed the header, so the readers start at the next line.
        FileOpen(2, XARQM, OpenMode.Input)
        X00 = LineInput(2)
        ' "00**INCRA" and "00**GERAL" must be tested before the shorter "00**" prefix, which they also match.
        If Mid(X00, 1, 9) = "00**INCRA" Then
            LER_DADOSX00()
        ElseIf Mid(X00, 1, 9) = "00**GERAL" Then
            MsgBox("*** ESTE ARQUIVO É DO MEMORIAL GERAL, NÃO PODE SER ABERTO AQUI. ***")
        ElseIf Mid(X00, 1, 4) = "00-*" Then
            LER_DADOSX00()
        ElseIf Mid(X00, 1, 4) = "00**" Then
            LER_DADOSXXX()
        ElseIf Mid(X00, 1, 3) = "01-" Then
            LER_DADOSXVV()
        Else
            MsgBox("*** FORMATO DE ARQUIVO INVALIDO, NÃO PODE SER ABERTO. ***")
        End If
        ' Closes the channel after whichever branch ran, including the branches that only show a
        ' message.
        FileClose(2)
    End Sub
    ''' <summary>
    ''' Each line starts with a three-character tag such as "01-", and Mid(..., 4) removes it. For
    ''' example, "01-ABC" becomes "ABC". The lines are read strictly in order, so adding or removing
    ''' a read shifts every later field.
    ''' </summary>
    Private Sub LER_DADOSX00()
        X01 = LineInput(2)
        X02 = LineInput(2)
        X03 = LineInput(2)
        X04 = LineInput(2)
        X05 = LineInput(2)
        X06 = LineInput(2)
        X07 = LineInput(2)
        X08 = LineInput(2)
        X09 = LineInput(2)
        X10 = LineInput(2)
        TXTCODIGO.Text = Mid(X01, 4)
        TXTIMOVEL.Text = Mid(X02, 4)
        TXTPROPRIETARIO.Text = Mid(X03, 4)
        TXTMUNICIPIO.Text = Mid(X04, 4)
        TXTESTADO.Text = Mid(X05, 4)
        TXTCOMARCA.Text = Mid(X06, 4)
        TXTMATRICULA.Text = Mid(X07, 4)
        TXTCERTIFICA.Text = Mid(X08, 4)
        TXTCPFCNPJ.Text = Mid(X09, 4)

        X11 = LineInput(2)
        X12 = LineInput(2)
        X13 = LineInput(2)
        X14 = LineInput(2)
        X15 = LineInput(2)
        X16 = LineInput(2)
        ComboBox3.Text = Mid(X15, 4)
        ComboBox4.Text = Mid(X11, 4)
        ComboBox5.Text = Mid(X12, 4)
        ComboBox6.Text = Mid(X13, 4)
        If X14 = "" Then
            ComboBox1.Text = XLPONTO(0)
        Else
            ComboBox1.Text = Mid(X14, 4)
        End If
        X17 = LineInput(2)
        X18 = LineInput(2)
        TXTCNS.Text = Mid(X17, 4)
        TXTCINCRA.Text = Mid(X18, 4)

        X19 = LineInput(2)
        Try
            XSGL = CInt(Mid(X19, 4))
        Catch
            XSGL = 1
        End Try
        X20 = LineInput(2)
        ' XNPT has no fallback. It sets how many point lines follow and how many array slots get
        ' filled.
        XNPT = CInt(Mid(X20, 4))
        Dim SX As String
        Dim SX1() As String
        If XNPT > 0 Then
            For I = 0 To XNPT - 1
                SX = LineInput(2)
                ' Each point is one semicolon-separated line. Field 0 is skipped, and fields 1 to
                ' 32 each carry their own tag.
                SX1 = SX.Split(";"c)
                X21 = SX1(1)
                X22 = SX1(2)
                X23 = SX1(3)
                X23A = SX1(4)
                X23B = SX1(5)
                X24 = SX1(6)
                X25 = SX1(7)
                X26 = SX1(8)
                X27 = SX1(9)
                X28 = SX1(10)
                X29 = SX1(11)
                X30 = SX1(12)
                X31 = SX1(13)
                X32 = SX1(14)
                X33 = SX1(15)
                X34 = SX1(16)
                X35 = SX1(17)
                X36 = SX1(18)
                X37 = SX1(19)
                X38 = SX1(20)
                X39 = SX1(21)
                X40 = SX1(22)
                X41 = SX1(23)
                X42 = SX1(24)
                X43 = SX1(25)
                X44 = SX1(26)
                X45 = SX1(27)
                X46 = SX1(28)
                X47 = SX1(29)
                X48 = SX1(30)
                X49 = SX1(31)
                X50 = SX1(32)
                XVERTICE(I) = Mid(X21, 4)
                XPONTO(I) = Mid(X22, 4)
                XDISTANCIA(I) = Mid(X23, 4)
                ' The X23A and X23B fields have four-character tags, so they are cut from position
                ' 5 instead of 4.
                XRAIO(I) = Mid(X23A, 5)
                XCOMP(I) = Mid(X23B, 5)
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
            Try
                ' Any error while refreshing the point list is ignored so the rest of the file
                ' still loads.
                LBPONTOS_ATUALIZA()
            Catch
            End Try
        End If
        ' Forty trailing lines, X51 to X90, are always read in sequence. Only some of them are
        ' copied out below.
        X51 = LineInput(2)
        X52 = LineInput(2)
        X53 = LineInput(2)
        X54 = LineInput(2)
        X55 = LineInput(2)
        X56 = LineInput(2)
        X57 = LineInput(2)
        X58 = LineInput(2)
        X59 = LineInput(2)
        X60 = LineInput(2)
        X61 = LineInput(2)
        X62 = LineInput(2)
        X63 = LineInput(2)
        X64 = LineInput(2)
        X65 = LineInput(2)
        X66 = LineInput(2)
        X67 = LineInput(2)
        X68 = LineInput(2)
        X69 = LineInput(2)
        X70 = LineInput(2)
        X71 = LineInput(2)
        X72 = LineInput(2)
        X73 = LineInput(2)
        X74 = LineInput(2)
        X75 = LineInput(2)
        X76 = LineInput(2)
        X77 = LineInput(2)
        X78 = LineInput(2)
        X79 = LineInput(2)
        X80 = LineInput(2)
        X81 = LineInput(2)
        X82 = LineInput(2)
        X83 = LineInput(2)
        X84 = LineInput(2)
        X85 = LineInput(2)
        X86 = LineInput(2)
        X87 = LineInput(2)
        X88 = LineInput(2)
        X89 = LineInput(2)
        X90 = LineInput(2)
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

        ' IDATUM is later used as the index into XLDATUM to fill ComboBox7.
        IDATUM = CInt(Mid(X57, 4))

        XFLAGC = Mid(X58, 4)
        XFLAGV = Mid(X59, 4)
        XFLAGIMP = Mid(X60, 4)
        Dim S2 As String
        ' NCDA takes up to two characters, and the other precisions take one. When a value is
        ' empty, the defaults are 0, 2, 2, 3 and 3. For example, "62-4" gives NCDD = 4.
        S2 = Mid(X61, 4, 2)
        If S2 = "" Then S2 = "0"
        NCDA = CInt(S2)
        S2 = Mid(X62, 4, 1)
        If S2 = "" Then S2 = "2"
        NCDD = CInt(S2)
        S2 = Mid(X63, 4, 1)
        If S2 = "" Then S2 = "2"
        NCDC = CInt(S2)
        S2 = Mid(X64, 4, 1)
        If S2 = "" Then S2 = "3"
        NCDG = CInt(S2)
        S2 = Mid(X65, 4, 1)
        If S2 = "" Then S2 = "3"
        NCDS = CInt(S2)

        TXTRESPONSAVEL.Text = Mid(X71, 4)
        TXTTITULO.Text = Mid(X72, 4)
        ' After the "73-" tag, "CFTA" must be tested before "CFT", which it also matches. Each branch
        ' puts the council code in ComboBox2 and leaves the number in X73 for TXTCREA.
        X73 = Mid(X73, 4)
        ' For example, "73-CFTA12345" leaves ComboBox2 = "CFTA" and TXTCREA = "12345". A line like
        ' "73-12345" matches none of the prefixes, so ComboBox2 = "CREA" and the whole "12345"
        ' goes to TXTCREA.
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

        ComboBox7.Text = XLDATUM(IDATUM)
        XDATUM = XLDATUM(IDATUM)
        ' XLNCDA is indexed at NCDA + 1, while the other precision lists use their values
        ' directly.
        ComboBox11.Text = XLNCDA(NCDA + 1)
        ComboBox12.Text = XLNCDD(NCDD)
        ComboBox13.Text = XLNCDC(NCDC)
        ComboBox14.Text = XLNCDG(NCDG)
        ComboBox15.Text = XLNCDS(NCDS)

    End Sub


End Class
