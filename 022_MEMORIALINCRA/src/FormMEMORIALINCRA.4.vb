' Holds the memorial form's event handlers, which work on shared point arrays (XPONTO, XCOORDX,
' XCONFRONTA and their siblings) indexed by the current row ILBP and sized by XNPT. Most buttons
' store an action code in XTIPO, call GR_VAR_REGX and close the form; the output buttons run
' VERIFICADADOSX first and stop when it leaves XFLAGVERIFICA True. The combo boxes set decimal
' counts and datum fields, then redraw the point list through LBPONTOS_ATUALIZA. The text boxes
' write edits back into the arrays at ILBP and redraw. One handler writes a plain-text memorial on
' file channel 3 and opens it in Notepad.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic 'BIBLITOTECAVB 
Imports Microsoft.Win32 'REGISTRO 
Imports Newtonsoft.Json.Linq
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security


Partial Public Class FormMEMORIALINCRA
    Inherits System.Windows.Forms.Form

    'TOLERANCIAS


    Private Sub CMDNOVOSDADOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDNOVOSDADOS.Click

        ' The subkey named by MEMREG must already exist under HKEY_CURRENT_USER, since OpenSubKey
        ' returns Nothing rather than creating it; ReadWriteSubTree is needed for the SetValue
        ' calls below.
        K_MEMREG = Registry.CurrentUser.OpenSubKey(MEMREG, RegistryKeyPermissionCheck.ReadWriteSubTree)
        Dim VLR As String = ""
        ' Blanks the stored strings X01–X10, X16–X18, X71–X74 and X81–X87; the names not listed
        ' here keep their old values.
        K_MEMREG.SetValue("X01", VLR, RegistryValueKind.String)
        K_MEMREG.SetValue("X02", VLR, RegistryValueKind.String)
        K_MEMREG.SetValue("X03", VLR, RegistryValueKind.String)
        K_MEMREG.SetValue("X04", VLR, RegistryValueKind.String)
        K_MEMREG.SetValue("X05", VLR, RegistryValueKind.String)
        K_MEMREG.SetValue("X06", VLR, RegistryValueKind.String)
        K_MEMREG.SetValue("X07", VLR, RegistryValueKind.String)
        K_MEMREG.SetValue("X08", VLR, RegistryValueKind.String)
        K_MEMREG.SetValue("X09", VLR, RegistryValueKind.String)
        K_MEMREG.SetValue("X10", VLR, RegistryValueKind.String)
        K_MEMREG.SetValue("X16", VLR, RegistryValueKind.String)
        K_MEMREG.SetValue("X17", VLR, RegistryValueKind.String)
        K_MEMREG.SetValue("X18", VLR, RegistryValueKind.String)
        ' X20 is reset as a DWord zero rather than an empty string, so whoever reads it gets a
        ' number.
        K_MEMREG.SetValue("X20", 0, RegistryValueKind.DWord)

        K_MEMREG.SetValue("X71", VLR, RegistryValueKind.String)
        K_MEMREG.SetValue("X72", VLR, RegistryValueKind.String)
        K_MEMREG.SetValue("X73", VLR, RegistryValueKind.String)
        K_MEMREG.SetValue("X74", VLR, RegistryValueKind.String)

        K_MEMREG.SetValue("X81", VLR, RegistryValueKind.String)
        K_MEMREG.SetValue("X82", VLR, RegistryValueKind.String)
        K_MEMREG.SetValue("X83", VLR, RegistryValueKind.String)
        K_MEMREG.SetValue("X84", VLR, RegistryValueKind.String)
        K_MEMREG.SetValue("X85", VLR, RegistryValueKind.String)
        K_MEMREG.SetValue("X86", VLR, RegistryValueKind.String)
        K_MEMREG.SetValue("X87", VLR, RegistryValueKind.String)

        ' The key is closed before the form closes; the message box below still appears because
        ' the handler keeps running after Me.Close.
        K_MEMREG.Close()

        Me.Close()

        MsgBox("NOVOS DADOS COM SUCESSO!")

    End Sub
    ''' <summary>
    ''' XTIPO carries the chosen action code, and GR_VAR_REGX is called before Me.Close, while the
    ''' form and its controls are still open.
    ''' </summary>
    Private Sub CMDNOVOSPONTOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDNOVOSPONTOS.Click
        XTIPO = 3
        GR_VAR_REGX()
        Me.Close()
    End Sub

    Private Sub CMDSELECIONARPOLILINHA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CMDSELECIONARPOLILINHA.Click
        ' With no point type chosen, the first entry of XLPONTO is put in as the default before
        ' the handoff.
        If Len(ComboBox1.Text) < 1 Then
            ComboBox1.Text = XLPONTO(0)
        End If
        XTIPO = 20
        GR_VAR_REGX()
        Me.Close()
    End Sub

    Private Sub CMDIMPORTARPONTOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDIMPORTARPONTOS.Click
        XTIPO = 21
        GR_VAR_REGX()
        Me.Close()
    End Sub


    Private Sub CMDVERTCONFR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        XTIPO = 30
        GR_VAR_REGX()
        Me.Close()
    End Sub

    Private Sub CMDEXPORTAXLS_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDEXPORTAXLS.Click
        XTIPO = 31
        GR_VAR_REGX()
        Me.Close()
    End Sub

    Private Sub CMDCONFRONTANTES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDCONFRONTANTES.Click
        XTIPO = 33
        GR_VAR_REGX()
        Me.Close()

    End Sub

    ''' <summary>
    ''' The dialog starts at the current XARQM; on Cancel, XARQM, the title bar and the saved data
    ''' stay unchanged.
    ''' </summary>
    Private Sub CMDSALVARDADOS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CMDSALVARDADOS.Click
        SaveFileDialog1.Title = "Selecione Arquivo de Memorial..."
        SaveFileDialog1.Filter = "Arquivo de Memorial (*.MEM) |*.MEM"
        SaveFileDialog1.FileName = XARQM
        If SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        ' The chosen path replaces XARQM before GRAVAR_DADOSX runs, and later outputs build their
        ' file names from it.
        XARQM = SaveFileDialog1.FileName
        Me.Text = "MEMORIAL INCRA * " & XARQM
        GRAVAR_DADOSX()
    End Sub
    Private Sub CMDQUADROANALITICO_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CMDQUADROANALITICO.Click
        ' VERIFICADADOSX reports through the shared flag XFLAGVERIFICA; when it is True, the
        ' handler leaves before XTIPO changes, so the form stays open for corrections.
        VERIFICADADOSX()
        If XFLAGVERIFICA = True Then Exit Sub
        XTIPO = 4
        GR_VAR_REGX()
        Me.Close()
    End Sub

    Private Sub CMDGERARMEMORIALDOCLSP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CMDGERARMEMORIALDOCLSP.Click
        VERIFICADADOSX()
        If XFLAGVERIFICA = True Then Exit Sub

        XTIPO = 5
        GR_VAR_REGX()
        Me.Close()
    End Sub

    Private Sub CMDGERARMEMORIALRTFLSP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDGERARMEMORIALRTFLSP.Click
        VERIFICADADOSX()
        If XFLAGVERIFICA = True Then Exit Sub

        XTIPO = 55
        GR_VAR_REGX()
        Me.Close()
    End Sub


    Private Sub CMDINSERIRFORMATO_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CMDINSERIRFORMATO.Click
        VERIFICADADOSX()
        If XFLAGVERIFICA = True Then Exit Sub

        XTIPO = 6
        GR_VAR_REGX()
        Me.Close()
    End Sub

    ''' <summary>
    ''' MsgBox returns a MsgBoxResult that is stored as an Integer here; only Yes continues, and No
    ''' leaves the form open and unchanged.
    ''' </summary>
    Private Sub CMDIAG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDIAG.Click
        Dim YN As Integer = MsgBox("Estas altitudes são apenas para estudo!" & vbCrLf &
                                   "Importa altitudes do Google Earth?", vbYesNo)
        If YN = MsgBoxResult.Yes Then

            VERIFICADADOSX()
            If XFLAGVERIFICA = True Then Exit Sub

            XTIPO = 7

            GR_VAR_REGX()
            Me.Close()

        Else

        End If
    End Sub

    Private Sub CMDPLANILHAODS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDPLANILHAODS.Click
        VERIFICADADOSX()
        If XFLAGVERIFICA = True Then Exit Sub

        XTIPO = 91
        GR_VAR_REGX()
        Me.Close()
    End Sub

    Private Sub CMDPLANILHAXLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDPLANILHAXLS.Click
        VERIFICADADOSX()
        If XFLAGVERIFICA = True Then Exit Sub

        XTIPO = 92
        GR_VAR_REGX()
        Me.Close()
    End Sub


    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim L As String
        Dim II As Integer
        ' Clearing the list (LBPONTOS_SelectedIndexChanged) leaves no type selected, index -1.
        If TXTPONTO.Text <> "" AndAlso ComboBox1.SelectedIndex > -1 Then
            II = ComboBox1.SelectedIndex
            ' An index above 4 is shown in a message box, but the handler still goes on to use it.
            If II > 4 Then
                MsgBox(II)
            End If
            ' Only the first character of the chosen type name is used.
            L = Mid(XLPONTO(II), 1, 1)
            ' Replaces the fifth character of the point name with that letter; for example
            ' "ABCDV-01" with a type starting "M" becomes "ABCDM-01". Assigning the text also
            ' fires TXTPONTO_TextChanged, which stores and redraws as well.
            TXTPONTO.Text = Mid(TXTPONTO.Text, 1, 4) & L & Mid(TXTPONTO.Text, 6)
            XPONTO(ILBP) = TXTPONTO.Text
            ' The point list is closed: index XNPT - 1 repeats vertex 0, so an edit to either end
            ' is copied to the other to keep the two names equal.
            If ILBP = 0 Then
                XPONTO(XNPT - 1) = XPONTO(ILBP)
            End If
            If ILBP = XNPT - 1 Then
                XPONTO(0) = XPONTO(ILBP)
            End If
            LBPONTOS_ATUALIZA()
        End If
    End Sub

    Private Sub ComboBox7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox7.SelectedIndexChanged
        ' The selected index is used directly as the position in XLDATUM, so the combo's entries
        ' must be in the same order as that array.
        IDATUM = ComboBox7.SelectedIndex
        XDATUM = XLDATUM(IDATUM)
    End Sub

    Private Sub ComboBox8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox8.SelectedIndexChanged
        ' TextChanged below also covers text typed straight into the combo, so VSXNFONTE follows
        ' either way of entry.
        VSXNFONTE = ComboBox8.SelectedItem.ToString()
    End Sub

    Private Sub ComboBox8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox8.TextChanged
        VSXNFONTE = ComboBox8.Text
    End Sub

    Private Sub ComboBox11_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox11.SelectedIndexChanged

        ' Azimuth decimals are the index minus one, so the first entry gives -1; LBPONTOS_ATUALIZA
        ' pads the azimuth column to 11 + NCDA, which makes it 10 wide in that case.
        NCDA = ComboBox11.SelectedIndex - 1
        LBPONTOS_ATUALIZA()

    End Sub

    Private Sub ComboBox12_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox12.SelectedIndexChanged
        ' Distance decimals also affect the perimeter, so SUB_PERIMETRO is run again after the
        ' redraw.
        NCDD = ComboBox12.SelectedIndex
        LBPONTOS_ATUALIZA()
        SUB_PERIMETRO()
    End Sub

    Private Sub ComboBox13_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox13.SelectedIndexChanged
        NCDC = ComboBox13.SelectedIndex
        LBPONTOS_ATUALIZA()
        ' The warning appears only once XFLAGNORMAU exceeds 1, so changes made while the counter
        ' is 0 or 1 pass without a message. The counter goes up on every change.
        If XFLAGNORMAU > 1 Then
            If NCDC <> 2 Then
                MsgBox("Norma Sigef decimais para UTM = 2")
            End If
        End If
        XFLAGNORMAU += 1
    End Sub

    Private Sub ComboBox14_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox14.SelectedIndexChanged
        NCDG = ComboBox14.SelectedIndex
        LBPONTOS_ATUALIZA()
    End Sub

    Private Sub ComboBox15_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox15.SelectedIndexChanged
        NCDS = ComboBox15.SelectedIndex
        LBPONTOS_ATUALIZA()
        ' Uses the same counter scheme as the UTM decimals, here with XFLAGNORMAS for the sigma
        ' decimals.
        If XFLAGNORMAS > 1 Then
            If NCDS <> 2 Then
                MsgBox("Norma Sigef decimais para Sigmas = 2")
            End If
        End If
        XFLAGNORMAS += 1
    End Sub

    Private Sub LBPONTOS_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LBPONTOS.SelectedIndexChanged
        ' The type list is refilled from XLPONTO each time the row changes.
        ComboBox1.Items.Clear()
        ComboBox1.Items.AddRange(CType(XLPONTO, System.Array))
        ' ILBP is the shared current row that every text-box handler writes into, so it must be
        ' set before the text boxes are filled.
        ILBP = LBPONTOS.SelectedIndex
        ' Each of these assignments fires its TextChanged handler, which writes the same value
        ' back and rebuilds LBPONTOS, clearing its selection; the last line of this handler
        ' selects ILBP again.
        TXTPONTO.Text = XPONTO(ILBP)
        TXTCONFRONTANTE.Text = XCONFRONTA(ILBP)
        TXTCOORDZ.Text = XCOORDZ(ILBP)
        LBPONTOS.SelectedIndex = ILBP
    End Sub

    ''' <summary>
    ''' Rebuilds the header in LBPTOPOS and one fixed-width row per point in LBPONTOS, from the
    ''' parallel arrays at indices 0 to XNPT - 1, using the decimal counts NCDD, NCDA, NCDC and
    ''' NCDS.
    ''' </summary>
    Private Sub LBPONTOS_ATUALIZA()
        Dim LIN1 As String
        Dim LIN2 As String
        Dim LIN3 As String
        Dim LIN4 As String
        Dim LIN5 As String
        Dim LIN6 As String
        Dim LIN7 As String
        Dim LIN8 As String
        Dim LIN9 As String
        Dim LIN10 As String
        Dim LIN11 As String
        Dim LIN12 As String
        Dim LIN13 As String
        Dim LIN14 As String
        Dim LIN15 As String
        Dim LIN17 As String

        LBPTOPOS.Items.Clear()

        ' The header widths match the padding used for each row below, so changing one means
        ' changing the other.
        LIN1 = "Vertice   Ponto        Dist      Azimute     E=Coord X     N=Coord Y     H=Coord Z" &
                 " SigmaX  SigmaY SigmaZ  M.Pos. T.Lim. CNS       Matr.     Confrontante"

        LBPTOPOS.Items.Add(LIN1)
        LBPONTOS.Items.Clear()

        For I = 0 To XNPT - 1
            ' Vertex labels are left-padded with dots to 5 characters; for example "12" becomes
            ' "...12 |".
            LIN1 = XVERTICE(I).PadLeft(5, ".") & " |"
            LIN2 = XPONTO(I).PadLeft(12, " ") & " |"
            LIN13 = CONVSTRMIL(XDISTANCIA(I), NCDD)
            LIN3 = LIN13.PadLeft(8, " ") & " |"
            ' The azimuth is recalculated by FAZMT and stored back into XAZIMUTE on every redraw,
            ' so the memorial output relies on this having run at least once.
            XAZIMUTE(I) = FAZMT(I)
            LIN4 = XAZIMUTE(I).PadLeft(11 + NCDA, " ") & "| "
            LIN5 = CONVSTRMIL(XCOORDX(I), NCDC).PadLeft(10, " ") & " |"
            LIN6 = CONVSTRMIL(XCOORDY(I), NCDC).PadLeft(13, " ") & " |"
            LIN15 = XCONFRONTA(I)
            ' Empty Z and sigma values show as blanks instead of going through CONVSTRMIL.
            If XCOORDZ(I) = "" Then
                LIN13 = " "
            Else
                LIN13 = CONVSTRMIL(XCOORDZ(I), NCDC)
            End If
            LIN7 = LIN13.PadLeft(8, " ") & " |"

            If XSGX(I) = "" Then
                LIN13 = " "
            Else
                LIN13 = CONVSTRMIL(XSGX(I), NCDS)
            End If
            LIN8 = LIN13.PadLeft(6, " ") & " |"

            If XSGY(I) = "" Then
                LIN13 = " "
            Else
                LIN13 = CONVSTRMIL(XSGY(I), NCDS)
            End If
            LIN9 = LIN13.PadLeft(6, " ") & " |"

            If XSGZ(I) = "" Then
                LIN13 = " "
            Else
                LIN13 = CONVSTRMIL(XSGZ(I), NCDS)
            End If
            LIN10 = LIN13.PadLeft(6, " ") & " |"

            ' Method, limit type, CNS and registration are cut to 5 or 8 characters and
            ' right-padded so the columns line up. The confronting owner's name at the end of the
            ' row is not cut.
            LIN11 = Mid(XMETPOS(I), 1, 5).PadRight(5, " ") & " |"
            LIN12 = Mid(XTIPLIM(I), 1, 5).PadRight(5, " ") & " |"
            LIN13 = Mid(XCNS(I), 1, 8).PadRight(8, " ") & " |"
            LIN14 = Mid(XMATR(I), 1, 8).PadRight(8, " ") & " |"

            LIN17 = LIN1 & LIN2 & LIN3 & LIN4 & LIN5 & LIN6 & LIN7 & LIN8 & LIN9 & LIN10 &
                    LIN11 & LIN12 & LIN13 & LIN14 & LIN15

            LBPONTOS.Items.Add(LIN17)
        Next

        ' The selection is restored only when ILBP is above 0, so row 0 is left unselected after a
        ' rebuild.
        If ILBP > 0 Then
            LBPONTOS.SelectedIndex = ILBP
        End If

    End Sub

    Private Sub TXTPONTO_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTPONTO.TextChanged
        ' Each keystroke stores the text at the current row and redraws the whole list.
        XPONTO(ILBP) = TXTPONTO.Text
        LBPONTOS_ATUALIZA()
    End Sub
    Private Sub TXTCOORDZ_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTCOORDZ.TextChanged
        XCOORDZ(ILBP) = TXTCOORDZ.Text
        LBPONTOS_ATUALIZA()
    End Sub

    Private Sub TXTCONFRONTANTE_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTCONFRONTANTE.TextChanged
        XCONFRONTA(ILBP) = TXTCONFRONTANTE.Text
        LBPONTOS_ATUALIZA()
    End Sub

    ''' <summary>
    ''' Writes a text memorial next to the memorial file: validation, then action code 53 and
    ''' GR_VAR_REGX, then the text file.
    ''' </summary>
    Private Sub CMDGERARMEMORIALTXT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        VERIFICADADOSX()
        If XFLAGVERIFICA = True Then Exit Sub
        XTIPO = 53
        GR_VAR_REGX()
        ' Drops the last four characters of XARQM (the ".MEM" extension) and appends a suffix; for
        ' example "C:\obra\lote.MEM" becomes "C:\obra\lote-MEMORIAL.TXT".
        XARQDOC = Mid(XARQM, 1, VB.Len(XARQM) - 4) & "-MEMORIAL.TXT"
        ' Output mode replaces any existing file. Channel 3 stays open until FileClose at the end.
        FileOpen(3, XARQDOC, OpenMode.Output)
        Dim I As Integer

        Dim LINDIST As String
        Dim LINX As String
        Dim LINY As String

        Dim STR1 As String

        STR1 = "                                              MEMORIAL DESCRITIVO"
        PrintLine(3, STR1)
        STR1 = " "
        PrintLine(3, STR1)
        STR1 = " "
        PrintLine(3, STR1)


        STR1 = "Imóvel       : " & TXTIMOVEL.Text
        PrintLine(3, STR1)
        STR1 = "Gleba        : " & TXTCOMARCA.Text
        PrintLine(3, STR1)
        STR1 = "Proprietário : " & TXTPROPRIETARIO.Text
        PrintLine(3, STR1)
        STR1 = "Município    : " & TXTMUNICIPIO.Text & " U.F: " & TXTESTADO.Text & " - BR"
        PrintLine(3, STR1)
        STR1 = "Matrícula    : " & TXTMATRICULA.Text
        PrintLine(3, STR1)
        STR1 = "Código Imovel: " & TXTCODIGO.Text
        PrintLine(3, STR1)
        STR1 = "Área (ha)    : " & XAREAHA
        PrintLine(3, STR1)
        STR1 = "Perímetro (m): " & XPERIMETRO
        PrintLine(3, STR1)

        STR1 = " "
        PrintLine(3, STR1)
        STR1 = " "

        Dim LINDIREC As String
        Dim LINDIREC1 As String
        Dim LINDIREC2 As String
        Dim LINDIREC3 As String
        Dim LINDIREC4 As String
        Dim LINDIREC5 As String
        Dim LINDIREC6 As String
        Dim OBJ As Object

        ' Vertex 0 opens the text with its coordinates. Rows 1 to XNPT - 2 each describe the
        ' segment arriving at that vertex. The last row closes the loop back to the repeated first
        ' vertex without printing coordinates again.
        For I = 0 To XNPT - 1
            PrintLine(3, "")
            If I = 0 Then
                LINDIREC = "            Inicia-se a descrição deste perímetro no vértice " & XPONTO(I) & ", "
                PrintLine(3, LINDIREC)

                ' FormatNumber groups digits by the current culture, and the three Replace calls
                ' swap "." and "," using ":" as a temporary mark; under an en-US culture,
                ' 7456123.456 with NCDC = 2 gives "7,456,123.46", then "7.456.123,46".
                LINY = Replace(Replace(Replace(FormatNumber(XCOORDY(I), NCDC, , , True), ".", ":"), ",", "."), ":", ",")
                LINX = Replace(Replace(Replace(FormatNumber(XCOORDX(I), NCDC, , , True), ".", ":"), ",", "."), ":", ",")

                LINDIREC = "de coordenadas N " & LINY & "m e E " & LINX & "m, "
                PrintLine(3, LINDIREC)

                LINDIREC = "situado " & XSITUACAO(I) & "; "
                PrintLine(3, LINDIREC)
            End If

            ' A nonzero radius adds a curve phrase to the segment. Val of an empty string is 0, so
            ' a blank radius means a straight segment.
            If Val(XRAIO(I)) <> 0 Then
                LINDIST = Replace(Replace(Replace(FormatNumber(XRAIO(I), NCDD, , , True), ".", ":"), ",", "."), ":", ",")
                LINDIREC1 = "em curva com raio de " & LINDIST & "m"
            Else
                LINDIREC1 = ""
            End If

            If I > 0 And I < XNPT - 1 Then

                ' The owner is taken from the previous index, so the confronting owner stored on a
                ' vertex describes the segment that leaves it.
                LINDIREC2 = "deste segue " & XCONFRONTA(I - 1) & ", "
                PrintLine(3, LINDIREC2)

                LINDIST = Replace(Replace(Replace(FormatNumber(XDISTANCIA(I), NCDD, , , True), ".", ":"), ",", "."), ":", ",")

                LINDIREC3 = "com azimute " & XAZIMUTE(I) & " e distância de " & LINDIST & "m " & LINDIREC1 & " até o vértice " & XPONTO(I) & ", "
                PrintLine(3, LINDIREC3)

                LINY = Replace(Replace(Replace(FormatNumber(XCOORDY(I), NCDC, , , True), ".", ":"), ",", "."), ":", ",")
                LINX = Replace(Replace(Replace(FormatNumber(XCOORDX(I), NCDC, , , True), ".", ":"), ",", "."), ":", ",")

                LINDIREC4 = "de coordenadas N " & LINY & "m e E " & LINX & "m, "
                PrintLine(3, LINDIREC4)

                LINDIREC5 = "situado " & XSITUACAO(I) & "; "
                PrintLine(3, LINDIREC5)

            End If

            ' The last vertex also reads XCONFRONTA(I - 1), so this branch expects at least two
            ' points.
            If I = XNPT - 1 Then

                LINDIREC2 = "deste segue " & XCONFRONTA(I - 1) & ", "
                PrintLine(3, LINDIREC2)

                LINDIST = Replace(Replace(Replace(FormatNumber(XDISTANCIA(I), NCDD, , , True), ".", ":"), ",", "."), ":", ",")

                LINDIREC3 = "com azimute " & XAZIMUTE(I) & " e distância de " & LINDIST & "m " & LINDIREC1 & " até o vértice " & XPONTO(I) & ", "
                PrintLine(3, LINDIREC3)

            End If

        Next

        LINDIREC = "ponto inicial da descrição deste perímetro."
        PrintLine(3, LINDIREC)

        LINDIREC = " "
        PrintLine(3, LINDIREC)

        ' The closing paragraph states the reference system, using the meridian from ComboBox4 and
        ' the datum XDATUM set by ComboBox7.
        LINDIREC1 = "Todas as coordenadas aqui descritas estão georreferenciadas ao Sistema "
        LINDIREC2 = "Geodésico Brasileiro,a partir da estação ativa da RBMC de Brasília, de "
        LINDIREC3 = "coordenadas E.................... e N..................., e encontram-se "
        LINDIREC4 = "representadas no Sistema UTM, referenciadas ao Meridiano Central nº " & ComboBox4.Text & " WGr, "
        LINDIREC5 = "tendo como Datum o " & XDATUM & ". Todos os azimutes e distâncias, área e perímetro "
        LINDIREC6 = "foram calculados no plano de projeção UTM."

        PrintLine(3, LINDIREC1)
        PrintLine(3, LINDIREC2)
        PrintLine(3, LINDIREC3)
        PrintLine(3, LINDIREC4)
        PrintLine(3, LINDIREC5)
        PrintLine(3, LINDIREC6)

        ' LINDIREC still holds " ", so these calls print blank spacer lines.
        PrintLine(3, LINDIREC)
        PrintLine(3, LINDIREC)

        STR1 = "                                " & TXTMUNICIPIO.Text & " , " & XDATA
        PrintLine(3, STR1)

        PrintLine(3, LINDIREC)
        PrintLine(3, LINDIREC)
        PrintLine(3, LINDIREC)

        STR1 = "                              -------------------------------"
        PrintLine(3, STR1)
        STR1 = "                             RT - Nome do responsável técnico"
        PrintLine(3, STR1)
        STR1 = "                            Eng. Agrimensor CREA XX.XXX/X - .."
        PrintLine(3, STR1)
        STR1 = "                           Código Credenciamento ASR - " & TXTCODIGO.Text & "......"
        PrintLine(3, STR1)

        ' The file is closed before Notepad opens it, so everything written so far is on disk.
        FileClose(3)
        MsgBox("*** Memorial gravado em ==> " & XARQDOC & "<==")

        ' The path is wrapped in quotes so that a path with spaces reaches Notepad as a single
        ' argument.
        OBJ = Shell("notepad.exe """ & XARQDOC & """", AppWinStyle.MaximizedFocus)


    End Sub

End Class
