' Saves the memorial's fields to a text file, checks the required form fields, totals the
' perimeter, and loads saved settings and vertices from a registry key. SUB_MEMORIAL_LE_VAR fills
' the form controls, NOMEARQ and the per-vertex arrays (indexed 0 to _pointCount - 1) that
' SUB_GRAVARDADOSX later writes out. Each file line is a two-digit code, a dash and a value.
' Per-vertex codes 21 to 50 repeat once per point. Both perimeter routines store their total in
' XPERIMETRO, which the save writes as code 84. VERIFICADADOSX sets XFLAGVERIFICA to False only
' when every check passes.
Option Strict Off
Option Explicit On
Imports System
Imports System.IO
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem


Partial Public Class FormMEMORIALGERAL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens file number 2 in output mode, which replaces any existing file at NOMEARQ. Codes with
    ''' no value still get a line, so the sequence of codes stays unbroken from 00 to 90.
    ''' </summary>
    Public Sub SUB_GRAVARDADOSX()
        'GRAVAR DADOS PARA NOME DE ARQUIVO

        'ABRE ARQUIVO PARA GRAVAR 
        FileOpen(2, NOMEARQ, OpenMode.Output)

        'GRAVA ARQUIVOS
        PrintLine(2, "00**GERAL")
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
        ' Writes the CentralMeridian field rather than ComboBox4's text; on load ComboBox4 is only
        ' set from this field.
        PrintLine(2, "11-" & CentralMeridian)
        PrintLine(2, "12-" & ComboBox5.Text)
        PrintLine(2, "13-" & ComboBox6.Text)
        PrintLine(2, "14-" & ComboBox10.Text)
        PrintLine(2, "15-" & TXT15.Text)
        PrintLine(2, "16-" & TXT16.Text)
        PrintLine(2, "17-" & TXT17.Text)
        PrintLine(2, "18-" & TXT18.Text)
        PrintLine(2, "19-")
        ' The point count goes before the vertex blocks. Each vertex writes codes 21 through 50,
        ' so a file with 3 points holds 90 vertex lines.
        PrintLine(2, "20-" & _pointCount)

        If _pointCount > 0 Then
            Dim W As Short
            For W = 0 To _pointCount - 1
                PrintLine(2, "21-" & XVERTICE(W))
                PrintLine(2, "22-" & XPONTO(W))
                ' Distance is padded to 17 characters and radius to 20, then the length value is
                ' appended. A distance "12.5" gets 13 trailing spaces. PadRight does not shorten
                ' longer values, so they push the later columns right.
                PrintLine(2, "23-" & XDISTANCIA(W).PadRight(17, " ") & XRAIO(W).PadRight(20, " ") & XCOMP(W))
                PrintLine(2, "24-" & XAZIMUTE(W))
                PrintLine(2, "25-" & XCOORDX(W))
                PrintLine(2, "26-" & XCOORDY(W))
                PrintLine(2, "27-" & XSITUACAO(W))
                PrintLine(2, "28-" & XCONFRONTA(W))

                ' For memorial types 4, 51, 52 and 6, the scale factor, latitude and longitude are
                ' recomputed from the stored UTM X/Y. The stored XFESCALA, XLATITUDE and
                ' XLONGITUDE values are not used. _utmX and _utmY are set before the two calls,
                ' and the results are read back from VFATORESCALA, _latitude and _longitude.
                If VIXTIPO = 4 Or VIXTIPO = 51 Or VIXTIPO = 52 Or VIXTIPO = 6 Then
                    'RECALCULAR FATORESCALA / LATITUDE / LONGITUDE
                    _utmX = XCOORDX(W)
                    _utmY = XCOORDY(W)
                    CONVERTEUTMGEO()
                    CALCULA_CONVERGENCIA_FATORDEESCALA()

                    ' Only the first vertex's point name, longitude, latitude, scale factor and
                    ' convergence are kept for codes 51 to 55. For other types these fields keep
                    ' whatever was loaded from the registry.
                    If W = 0 Then
                        XPONTOX = XPONTO(W)
                        XLONGIT = _longitude
                        XLATITU = _latitude
                        XFATORK = VFATORESCALA
                        XCONVER = VCM
                    End If

                    PrintLine(2, "29-" & VFATORESCALA)
                    PrintLine(2, "30-" & _latitude)
                    PrintLine(2, "31-" & _longitude)
                Else
                    PrintLine(2, "29-" & XFESCALA(W))
                    PrintLine(2, "30-" & XLATITUDE(W))
                    PrintLine(2, "31-" & XLONGITUDE(W))
                End If


                PrintLine(2, "32-" & XLATDEC(W))
                PrintLine(2, "33-" & XLONDEC(W))
                PrintLine(2, "34-" & _coordZ(W))
                PrintLine(2, "35-")
                PrintLine(2, "36-")
                PrintLine(2, "37-")
                PrintLine(2, "38-")
                PrintLine(2, "39-")
                PrintLine(2, "40-")
                PrintLine(2, "41-")
                PrintLine(2, "42-")
                PrintLine(2, "43-")
                PrintLine(2, "44-")
                PrintLine(2, "45-")
                PrintLine(2, "46-")
                PrintLine(2, "47-")
                PrintLine(2, "48-")
                PrintLine(2, "49-")
                PrintLine(2, "50-")
            Next W
        End If

        PrintLine(2, "51-" & XPONTOX)
        PrintLine(2, "52-" & XLONGIT)
        PrintLine(2, "53-" & XLATITU)
        PrintLine(2, "54-" & XFATORK)
        PrintLine(2, "55-" & XCONVER)

        ' An empty datum name is filled from the XLDATUM list at index IDATUM. This changes the
        ' XDATUM field itself, not only the written line.
        If XDATUM = "" Then
            XDATUM = XLDATUM(IDATUM)
        End If

        PrintLine(2, "56-" & XDATUM)
        PrintLine(2, "57-" & IDATUM)
        PrintLine(2, "58-" & _flagC)
        PrintLine(2, "59-" & _flagV)
        PrintLine(2, "60-")

        ' The decimal-place settings are written as numbers through CDbl, for example 2 becomes
        ' "2".
        PrintLine(2, "61-" & CDbl(NCDA))
        PrintLine(2, "62-" & CDbl(NCDD))
        PrintLine(2, "63-" & CDbl(NCDC))
        PrintLine(2, "64-" & CDbl(NCDG))
        PrintLine(2, "65-")
        PrintLine(2, "66-")
        PrintLine(2, "67-")
        PrintLine(2, "68-")
        PrintLine(2, "69-")
        PrintLine(2, "70-")
        PrintLine(2, "71-" & TXTRESPONSAVEL.Text)
        PrintLine(2, "72-" & TXTTITULO.Text)
        PrintLine(2, "73-" & TXTCREA.Text)
        PrintLine(2, "74-" & TXT74.Text)
        PrintLine(2, "75-" & TXT81.Text)
        PrintLine(2, "76-" & TXT82.Text)
        PrintLine(2, "77-" & TXT83.Text)
        PrintLine(2, "78-" & TXT84.Text)
        PrintLine(2, "79-")
        PrintLine(2, "80-")
        PrintLine(2, "81-" & XDATA)
        PrintLine(2, "82-" & XAREAM2)
        PrintLine(2, "83-" & XAREAHA)
        PrintLine(2, "84-" & XPERIMETRO)
        PrintLine(2, "85-")
        PrintLine(2, "86-")
        PrintLine(2, "87-")
        PrintLine(2, "88-")
        PrintLine(2, "89-")
        PrintLine(2, "90-")

        FileClose(2)

    End Sub

    ''' <summary>
    ''' Checks run in a fixed order. The first empty field gets focus and a message, and the sub
    ''' exits with XFLAGVERIFICA left as it was, so False afterwards means every check passed.
    ''' </summary>
    Public Sub VERIFICADADOSX()
        'VERIFICA DADOS DIGITADOS DO FORMULARIO
        If TXT02.Text = "" Then
            TXT02.Focus()
            MsgBox("*** Informe o Imovel. ***")
            Exit Sub
        End If

        If TXT03.Text = "" Then
            TXT03.Focus()
            MsgBox("*** Informe o Proprietario. ***")
            Exit Sub
        End If

        If TXT04.Text = "" Then
            TXT04.Focus()
            MsgBox("*** Informe o Municipio. ***")
            Exit Sub
        End If

        If TXT05.Text = "" Then
            TXT05.Focus()
            MsgBox("*** Informe o Estado. ***")
            Exit Sub
        End If

        ' Val("0") is 0, so this fails when no vertices are loaded.
        If _pointCount = Val("0") Then
            CMDSELECIONARPOLILINHA.Focus()
            MsgBox("*** Não há Pontos Selecionados. ***")
            Exit Sub
        End If

        If ComboBox5.Text = "" Then
            ComboBox5.Focus()
            MsgBox("*** Selecione uma ESCALA. ***")
            Exit Sub
        End If

        If ComboBox6.Text = "" Then
            ComboBox6.Focus()
            MsgBox("*** Selecione um FORMATO. ***")
            Exit Sub
        End If

        XFLAGVERIFICA = False

    End Sub

    ''' <summary>
    ''' Each distance is rounded to NCDD decimals before summing. With NCDD = 2, distances
    ''' 10.006 and 5.004 give 10.01 + 5.00 = 15.01.
    ''' </summary>
    Public Sub SUB_PERIMETRO()
        'CALCULA O PERIMETRO
        'ARREDONDA DISTANCIA ENTRE PONTOS
        If _pointCount > 0 Then
            Dim PERIME As Double
            PERIME = 0

            For CurrentIndex = 0 To _pointCount - 1
                ' Val reads a dot as the decimal separator and stops at the first character it
                ' cannot parse. An empty distance adds 0.
                PERIME = PERIME + Math.Round(Val(XDISTANCIA(CurrentIndex)), NCDD)
            Next
            ' Double.ToString follows the current culture, so a comma decimal is turned into a
            ' dot, for example "15,01" becomes "15.01".
            XPERIMETRO = PERIME.ToString.Replace(",", ".")
            TXT44.Text = XPERIMETRO

        End If
    End Sub

    Public Sub SUB_PERIMETROX()
        'CALCULA O PERIMETRO
        'NÃO ARREDONDA DISTANCIA ENTRE PONTOS
        If _pointCount > 0 Then
            Dim PERIME As Double
            PERIME = 0

            ' FormatNumber formats by the current culture before Val parses the text, so the total
            ' depends on that formatted text rather than on Math.Round as in SUB_PERIMETRO.
            For CurrentIndex = 0 To _pointCount - 1
                ' Each distance passes through FormatNumber with NCDD decimals before Val reads
                ' it back.
                PERIME = PERIME + Val(FormatNumber(XDISTANCIA(CurrentIndex), NCDD))
            Next
            ' No comma-to-dot replacement is done here, so the perimeter text follows the current
            ' culture's decimal separator, unlike SUB_PERIMETRO.
            XPERIMETRO = PERIME
            TXT44.Text = XPERIMETRO
        End If
    End Sub

    ''' <summary>
    ''' Reads everything from the MGEREG subkey under HKEY_CURRENT_USER, so that key must exist.
    ''' Values read with a default fall back to it when absent, while VSXIDE, VSXIDEV and VSXDRV
    ''' have no default and must be present.
    ''' </summary>
    Public Sub SUB_MEMORIAL_LE_VAR()
        'GERAL

        'LEITURA DAS VARIAVEIS GERAIS

        'ABRE REGISTRO
        K_MGEREG = Registry.CurrentUser.OpenSubKey(MGEREG)

        'CONFIGURAÇÕES DO MEMORIAL
        IdeName = K_MGEREG.GetValue("VSXIDE").ToString
        IdeVersion = K_MGEREG.GetValue("VSXIDEV").ToString
        DriverName = K_MGEREG.GetValue("VSXDRV").ToString
        IdeLicense = K_MGEREG.GetValue("VSXIDELIC", "").ToString
        UserName = K_MGEREG.GetValue("VSXUSERR3", "").ToString
        TXT11.Text = UserName
        If IdeLicense <> "" Then
            LicenseLabel.Text = IdeLicense
        End If
        MemorialFileName = K_MGEREG.GetValue("VSXMEARQ", "").ToString

        'VERIFICA SE ARQUIVO EXISTE
        If File.Exists(MemorialFileName) Then
            NOMEARQ = MemorialFileName
            Me.Text = NOMEARQ
        End If

        'TIPO DE MEMORIAL
        VIXTIPO = K_MGEREG.GetValue("VIXTIPO")

        'FONTE
        FontName = K_MGEREG.GetValue("VSXNFONTE", "Arial").ToString
        ' The "Arial" default covers only a missing value; a stored empty string is replaced here.
        If FontName = "" Then
            FontName = "Arial"
        End If
        ComboBox12.Text = FontName

        'CABEÇALHO
        TXT02.Text = K_MGEREG.GetValue("VSXIMOVEL", "").ToString
        TXT03.Text = K_MGEREG.GetValue("VSXPROPRIETARIO", "").ToString
        TXT04.Text = K_MGEREG.GetValue("VSXMUNICIPIO", "").ToString
        TXT05.Text = K_MGEREG.GetValue("VSXESTADO", "").ToString
        TXT06.Text = K_MGEREG.GetValue("VSX06", "").ToString
        TXT07.Text = K_MGEREG.GetValue("VSX07", "").ToString
        TXT08.Text = K_MGEREG.GetValue("VSX08", "").ToString
        TXT09.Text = K_MGEREG.GetValue("VSX09", "").ToString
        TXT10.Text = K_MGEREG.GetValue("VSX10", "").ToString

        'MERIDIANO CENTRAL
        CentralMeridian = K_MGEREG.GetValue("VSXMERIDIANO", "").ToString
        ' An absent or empty meridian becomes "45".
        If CentralMeridian = "" Then
            CentralMeridian = "45"
        End If
        ComboBox4.Text = CentralMeridian

        'ESCALA
        ComboBox5.Text = K_MGEREG.GetValue("VSXESCALA", "2000").ToString

        'FORMATO
        ComboBox6.Text = K_MGEREG.GetValue("VSXFORMATO", "A0").ToString

        'MODELO DE MEMORIAL
        ComboBox10.Text = K_MGEREG.GetValue("VSXMODMEM", "GERAL").ToString

        'OBSERVAÇÕES
        TXT15.Text = K_MGEREG.GetValue("VSX15", "").ToString
        TXT16.Text = K_MGEREG.GetValue("VSX16", "").ToString
        TXT17.Text = K_MGEREG.GetValue("VSX17", "").ToString
        TXT18.Text = K_MGEREG.GetValue("VSX18", "").ToString

        'RESPONSAVEL TECNICO
        TXTRESPONSAVEL.Text = K_MGEREG.GetValue("VSXRESPONSAVEL", "").ToString
        TXTTITULO.Text = K_MGEREG.GetValue("VSXTITULO", "").ToString
        TXTCREA.Text = K_MGEREG.GetValue("VSXCREA", "").ToString

        'CAMPO DE SEGUNDA PARTE DO IMOVEL
        TXT74.Text = K_MGEREG.GetValue("VSX74", "").ToString

        'NUMERO DE PONTOS
        _pointCount = K_MGEREG.GetValue("VSXNPT", 0)
        ' The list is cleared before the count check, so zero points leaves it empty.
        LBPONTOS.Items.Clear()

        If _pointCount > 0 Then
            For CurrentIndex = 0 To _pointCount - 1
                XPONTO(CurrentIndex) = K_MGEREG.GetValue("VSXPONTO" & CurrentIndex, "").ToString
                XDISTANCIA(CurrentIndex) = K_MGEREG.GetValue("VSXDISTANCIA" & CurrentIndex, "").ToString
                XRAIO(CurrentIndex) = K_MGEREG.GetValue("VSXRAIO" & CurrentIndex, "").ToString
                XCOMP(CurrentIndex) = K_MGEREG.GetValue("VSXCOMP" & CurrentIndex, "").ToString
                XAZIMUTE(CurrentIndex) = K_MGEREG.GetValue("VSXAZIMUTE" & CurrentIndex, "").ToString
                XCOORDX(CurrentIndex) = K_MGEREG.GetValue("VSXCOORDX" & CurrentIndex, "").ToString
                XCOORDY(CurrentIndex) = K_MGEREG.GetValue("VSXCOORDY" & CurrentIndex, "").ToString
                XSITUACAO(CurrentIndex) = K_MGEREG.GetValue("VSXSITUACAO" & CurrentIndex, "").ToString
                XCONFRONTA(CurrentIndex) = K_MGEREG.GetValue("VSXCONFRONTA" & CurrentIndex, "").ToString
                XFESCALA(CurrentIndex) = K_MGEREG.GetValue("VSXFESCALA" & CurrentIndex, "").ToString
                XLATITUDE(CurrentIndex) = K_MGEREG.GetValue("VSXLATITUDE" & CurrentIndex, "").ToString
                XLONGITUDE(CurrentIndex) = K_MGEREG.GetValue("VSXLONGITUDE" & CurrentIndex, "").ToString
                XLATDEC(CurrentIndex) = K_MGEREG.GetValue("VSXLATDEC" & CurrentIndex, "").ToString
                XLONDEC(CurrentIndex) = K_MGEREG.GetValue("VSXLONDEC" & CurrentIndex, "").ToString
                _coordZ(CurrentIndex) = K_MGEREG.GetValue("VSXCOORDZ" & CurrentIndex, "").ToString
                'CAMPOS EDITAVEIS
                XVERTICE(CurrentIndex) = K_MGEREG.GetValue("VSXVERTICE" & CurrentIndex, "").ToString
            Next

            ' Runs after all arrays are filled, since it rebuilds the list from them.
            LBPONTOS_ATUALIZA()
        End If

        'AREA, DATA E PERIMETRO
        XDATA = K_MGEREG.GetValue("VSXDATA", "").ToString
        XAREAM2 = K_MGEREG.GetValue("VSXAREAM2", "").ToString
        XAREAHA = K_MGEREG.GetValue("VSXAREAHA", "").ToString
        XPERIMETRO = K_MGEREG.GetValue("VSXPERIMETRO", "").ToString
        ' The area box shows hectares then square metres, for example "1.25 / 12500".
        TXT43.Text = XAREAHA & " / " & XAREAM2
        TXT44.Text = XPERIMETRO

        'COORDENADAS DO DATUM PRIMARIO
        XPONTOX = K_MGEREG.GetValue("VSXPONTOX", "").ToString
        XLONGIT = K_MGEREG.GetValue("VSXLONGIT", "").ToString
        XLATITU = K_MGEREG.GetValue("VSXLATITU", "").ToString
        XFATORK = K_MGEREG.GetValue("VSXFATORK", "").ToString
        XCONVER = K_MGEREG.GetValue("VSXCONVER", "").ToString

        'DATUM 
        XDATUM = K_MGEREG.GetValue("VSXDATUM", "").ToString
        ' IDATUM defaults to 3. It indexes XLDATUM here and in SUB_GRAVARDADOSX.
        IDATUM = K_MGEREG.GetValue("VSXIDATUM", 3)

        _flagC = K_MGEREG.GetValue("VSXFLAGC", "").ToString
        _flagV = K_MGEREG.GetValue("VSXFLAGV", "").ToString

        'NUMERO DECIMAIS
        NCDA = K_MGEREG.GetValue("VSXNCDA", 2)
        NCDD = K_MGEREG.GetValue("VSXNCDD", 2)
        NCDC = K_MGEREG.GetValue("VSXNCDC", 2)
        NCDG = K_MGEREG.GetValue("VSXNCDG", 2)

        'CAMPO DE SEGUNDA PARTE DO IMOVEL
        TXT81.Text = K_MGEREG.GetValue("VSX81", "").ToString
        TXT82.Text = K_MGEREG.GetValue("VSX82", "").ToString
        TXT83.Text = K_MGEREG.GetValue("VSX83", "").ToString
        TXT84.Text = K_MGEREG.GetValue("VSX84", "").ToString

        'MOSTRA INFORMAÇÕES EM CAIXAS DE TEXTO
        ComboBox11.Text = NumDecimalsAOptions(NCDA + 1)
        ComboBox8.Text = NumDecimalsDOptions(NCDD)
        ComboBox9.Text = NumDecimalsCOptions(NCDC)
        ComboBox14.Text = NumDecimalsGOptions(NCDG)
        ComboBox7.Text = XLDATUM(IDATUM)

        ' Closes the key after every read has finished.
        K_MGEREG.Close()

    End Sub
End Class
