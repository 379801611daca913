' Edits a soil boring log: a header, a table of blow-count rows and a table of layers, then saves
' it to a fixed-layout text file and parses it back. Blow rows live in GOLPES (1-based rows, seven
' columns, NG rows) and are shown in LBGOLPES, whose 0-based selection is kept in ILB. Layers live
' in MATERIAL (NM rows) with selection ILBM. Paths come from CAD system variables, and a small
' data file supplies the name, type digit and report path. FLAGSALVAR marks unsaved edits, and
' every closing button writes XTIPO and XARQTXT back through GRAVARARQDAT.
Partial Friend Class FormSONDAGEM
    Inherits Form

    ''' <summary>
    ''' Removes the selected row by copying every other row into GOLPESV and then back, so GOLPES
    ''' stays packed from row 1. It relies on ILB matching the list's selection, which
    ''' LBGOLPES_SelectedIndexChanged keeps. Example: with NG=3 and ILB=1, rows 1 and 3 become rows
    ''' 1 and 2, NG becomes 2, and ILB stays 1, so the former row 3 is selected.
    ''' </summary>
    Private Sub CMDDEL_Click(eventSender As Object, eventArgs As EventArgs) Handles CMDDEL.Click
        'ESTE PROCEDIMENTO EXCLUI UM ITEM EM DETERMINADO DA LISTA DE GOLPES
        If LBGOLPES.SelectedIndex > -1 Then
            ' K is the next free slot in GOLPESV.
            K = 1
            For I = 1 To NG
                If ILB <> I - 1 Then
                    For J = 1 To 7
                        GOLPESV(K, J) = GOLPES(I, J)
                    Next J
                    K = K + 1
                End If
            Next I
            NG = NG - 1
            ' When the last row was removed, the selection moves back one. Deleting the only row
            ' gives NG=0 and ILB=-1.
            If ILB = NG Then ILB = ILB - 1
            ' Rows above the new NG keep their old contents, but every loop here stops at NG.
            For I = 1 To NG
                For J = 1 To 7
                    GOLPES(I, J) = GOLPESV(I, J)
                Next J
            Next I
        End If
        ' Uses the same display layout as the rebuild after a file is opened.
        LBGOLPES.Items.Clear()
        For I = 1 To NG
            LBGOLPES.Items.Add(GOLPES(I, 1) & "    " & GOLPES(I, 2) & "    " & GOLPES(I, 3) & "       " & GOLPES(I, 4) & "    " & GOLPES(I, 5) & "        " & GOLPES(I, 6) & "    " & GOLPES(I, 7))
        Next I
        ' Setting the selection raises SelectedIndexChanged, which loads that row into the text
        ' boxes. The lines that follow blank them again for the next entry.
        LBGOLPES.SelectedIndex = ILB
        TXTPROFS.Focus()
        TXTPROFS.Text = ""
        TXTGO1S.Text = ""
        TXTCA1S.Text = ""
        TXTGO2S.Text = ""
        TXTCA2S.Text = ""
        TXTGO3S.Text = ""
        TXTCA3S.Text = ""
        ' Any deletion counts as an unsaved change.
        FLAGSALVAR = True
    End Sub

    Private Sub TXTPROFS_LostFocus(sender As Object, e As EventArgs) Handles TXTPROFS.LostFocus
        'VALIDAR ENTRADA DO DADO
        If TXTPROFS.Text <> "" Then
            ' A decimal comma is read as a period, so "3,5" and "3.5" both become 03.50.
            ' Format then follows the current culture, so the decimal mark it emits may be a
            ' comma.
            TXTPROFS.Text = Format(Val(Replace(TXTPROFS.Text, ",", ".")), "00.00")
            ' Turns a comma from the culture-aware Format back into a period so the stored depth
            ' always uses a period. Example: "3,5" becomes 3.5, which formats as "03,50" and ends
            ' as "03.50". The loop copies only five characters, which is the whole "00.00" pattern
            ' for values below 100.
            TXT = ""
            For I = 1 To 5
                If Mid(TXTPROFS.Text, I, 1) = "," Then
                    TXT = TXT + "."
                Else
                    TXT = TXT + Mid(TXTPROFS.Text, I, 1)
                End If
            Next I
            TXTPROFS.Text = TXT
        End If
    End Sub

    Private Sub TXTPROFS_Exit(ByVal Cancel As Boolean)
        'VALIDAR ENTRADA DO DADO
        If TXTPROFS.Text <> "" Then
            ' Val gets the raw text here, so a comma ends the number: "3,5" gives 3 and then
            ' "03.00".
            TXTPROFS.Text = Format(Val(TXTPROFS.Text), "00.00")
            TXT = ""
            For I = 1 To 5
                If Mid(TXTPROFS.Text, I, 1) = "," Then
                    TXT = TXT + "."
                Else
                    TXT = TXT + Mid(TXTPROFS.Text, I, 1)
                End If
            Next I
            TXTPROFS.Text = TXT
        End If
    End Sub

    ''' <summary>
    ''' On leaving, a blow count is upper-cased and zero-padded to two characters, so "5" becomes
    ''' "05". A blank becomes two spaces, which PadLeft leaves as is and Trim still treats as empty.
    ''' A non-blank count with an empty penetration sets the penetration to "15".
    ''' </summary>
    Private Sub TXTGO1S_Exit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTGO1S.Leave
        'VALIDAR ENTRADA DO DADO
        If TXTGO1S.Text = "" Then
            TXTGO1S.Text = "  "
        End If
        TXTGO1S.Text = StrConv(TXTGO1S.Text, vbUpperCase)
        TXTGO1S.Text = TXTGO1S.Text.PadLeft(2, "0")
        If Trim(TXTGO1S.Text) <> "" And Trim(TXTCA1S.Text) = "" Then
            TXTCA1S.Text = "15"
        End If
    End Sub

    Private Sub TXTGO2S_Exit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTGO2S.Leave
        'VALIDAR ENTRADA DO DADO
        If TXTGO2S.Text = "" Then
            TXTGO2S.Text = "  "
        End If
        ' Unlike the first count, this value is not upper-cased.
        TXTGO2S.Text = TXTGO2S.Text.PadLeft(2, "0")
        If Trim(TXTGO2S.Text) <> "" And Trim(TXTCA2S.Text) = "" Then
            TXTCA2S.Text = "15"
        End If
    End Sub

    Private Sub TXTGO3S_Exit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTGO3S.Leave
        'VALIDAR ENTRADA DO DADO
        If TXTGO3S.Text = "" Then
            TXTGO3S.Text = "  "
        End If
        TXTGO3S.Text = TXTGO3S.Text.PadLeft(2, "0")
        If Trim(TXTGO3S.Text) <> "" And Trim(TXTCA3S.Text) = "" Then
            TXTCA3S.Text = "15"
        End If
    End Sub

    ''' <summary>
    ''' A blank penetration becomes two spaces, which is not "", so entering the box later does not
    ''' put in the "15" default again.
    ''' </summary>
    Private Sub TXTCA1S_Exit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTCA1S.Leave
        'VALIDAR ENTRADA DO DADO
        If TXTCA1S.Text = "" Then
            TXTCA1S.Text = "  "
        End If
        TXTCA1S.Text = TXTCA1S.Text.PadLeft(2, "0")
    End Sub

    Private Sub TXTCA2S_Exit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTCA2S.Leave
        'VALIDAR ENTRADA DO DADO
        If TXTCA2S.Text = "" Then
            TXTCA2S.Text = "  "
        End If
        TXTCA2S.Text = TXTCA2S.Text.PadLeft(2, "0")
    End Sub

    Private Sub TXTCA3S_Exit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTCA3S.Leave
        'VALIDAR ENTRADA DO DADO
        If TXTCA3S.Text = "" Then
            TXTCA3S.Text = "  "
        End If
        TXTCA3S.Text = TXTCA3S.Text.PadLeft(2, "0")
    End Sub

    Private Sub TXTPROFS_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXTPROFS.KeyPress
        'VERIFICAR SE É RETURN
        If e.KeyChar = Chr(13) Then
            ' Return moves focus to the next control in tab order, so the whole row can be keyed
            ' in with Enter. The KeyPress handlers below do the same.
            ProcessTabKey(True)
        End If
    End Sub

    Private Sub TXTGO1S_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXTGO1S.KeyPress
        'VERIFICAR SE É RETURN
        If e.KeyChar = Chr(13) Then
            ProcessTabKey(True)
        End If
    End Sub

    ''' <summary>
    ''' Offers 15 as the default penetration only when the box is truly empty. SelectAll lets typing
    ''' replace it.
    ''' </summary>
    Private Sub TXTCA1S_Enter(sender As Object, e As EventArgs) Handles TXTCA1S.Enter
        'VALIDAR ENTRADA DO DADO
        If TXTCA1S.Text = "" Then
            TXTCA1S.Text = "15"
        End If
        TXTCA1S.SelectAll()
    End Sub

    Private Sub TXTCA1S_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXTCA1S.KeyPress
        'VERIFICAR SE É RETURN
        If e.KeyChar = Chr(13) Then
            ProcessTabKey(True)
        End If
    End Sub

    Private Sub TXTGO2S_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXTGO2S.KeyPress
        'VERIFICAR SE É RETURN
        If e.KeyChar = Chr(13) Then
            ProcessTabKey(True)
        End If
    End Sub

    Private Sub TXTCA2S_Enter(sender As Object, e As EventArgs) Handles TXTCA2S.Enter
        'VALIDAR ENTRADA DO DADO
        If TXTCA2S.Text = "" Then
            TXTCA2S.Text = "15"
        End If
        TXTCA2S.SelectAll()
    End Sub

    Private Sub TXTCA2S_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXTCA2S.KeyPress
        'VERIFICAR SE É RETURN
        If e.KeyChar = Chr(13) Then
            ProcessTabKey(True)
        End If
    End Sub

    Private Sub TXTGO3S_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXTGO3S.KeyPress
        'VERIFICAR SE É RETURN
        If e.KeyChar = Chr(13) Then
            ProcessTabKey(True)
        End If
    End Sub

    Private Sub TXTCA3S_Enter(sender As Object, e As EventArgs) Handles TXTCA3S.Enter
        'VALIDAR ENTRADA DO DADO
        If TXTCA3S.Text = "" Then
            TXTCA3S.Text = "15"
        End If
        TXTCA3S.SelectAll()
    End Sub

    Private Sub TXTCA3S_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXTCA3S.KeyPress
        'VERIFICAR SE É RETURN
        If e.KeyChar = Chr(13) Then
            ProcessTabKey(True)
        End If
    End Sub

    Private Sub LBGOLPES_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles LBGOLPES.SelectedIndexChanged
        'ESTE PROCEDIMENTO ALTERA UMA LINHA ESCOLHIDA
        ILB = LBGOLPES.SelectedIndex
        I = ILB + 1
        TXTPROFS.Text = GOLPES(I, 1)
        TXTGO1S.Text = GOLPES(I, 2)
        TXTCA1S.Text = GOLPES(I, 3)
        TXTGO2S.Text = GOLPES(I, 4)
        TXTCA2S.Text = GOLPES(I, 5)
        TXTGO3S.Text = GOLPES(I, 6)
        TXTCA3S.Text = GOLPES(I, 7)
    End Sub

    ''' <summary>
    ''' Column 7 goes to both TXTTEXTO and TXTTEXTO1, so whichever of them the BELSANEX mode shows
    ''' displays it. Columns 8 and 9 feed the extra boxes of that mode.
    ''' </summary>
    Private Sub LBMATERIAL_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles LBMATERIAL.SelectedIndexChanged
        'ESTE PROCEDIMENTO ALTERA UMA CAMADA ESCOLHIDA
        ILBM = LBMATERIAL.SelectedIndex
        I = ILBM + 1
        TXTPROF1S.Text = MATERIAL(I, 1)
        TXTPROF2S.Text = MATERIAL(I, 2)
        ' The four material columns become combo positions through SUBIMATERIAL. Each combo lists
        ' LMC, so a position is also an LMC/LMN index.
        ComboBox1.SelectedIndex = SUBIMATERIAL(MATERIAL(I, 3))
        ComboBox2.SelectedIndex = SUBIMATERIAL(MATERIAL(I, 4))
        ComboBox3.SelectedIndex = SUBIMATERIAL(MATERIAL(I, 5))
        ComboBox4.SelectedIndex = SUBIMATERIAL(MATERIAL(I, 6))
        TXTTEXTO.Text = MATERIAL(I, 7)
        TXTTEXTO1.Text = MATERIAL(I, 7)
        TXTTEXTO2.Text = MATERIAL(I, 8)
        TXTTEXTO3.Text = MATERIAL(I, 9)
    End Sub

    Private Sub SONDAGEM_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        ' XARQDAT, from USERS4, is the data file that LERARQDAT reads below. USERS2 and USERS4 are
        ' written back on save.
        XDRV = CStr(Teigha.ApplicationServices.Core.Application.GetSystemVariable("USERS1"))
        XARQREF = CStr(Teigha.ApplicationServices.Core.Application.GetSystemVariable("USERS2"))
        XDRVT = CStr(Teigha.ApplicationServices.Core.Application.GetSystemVariable("USERS3"))
        XARQDAT = CStr(Teigha.ApplicationServices.Core.Application.GetSystemVariable("USERS4"))

        ' Starts on the first panel, in the same state CMDFR1_Click sets.
        Frame1.Visible = True
        Frame2.Visible = False
        Frame3.Visible = False
        CMDFR1.Enabled = False
        CMDFR2.Enabled = True
        CMDFR3.Enabled = True

        ' Both tables start empty with no selection. These are the counts and indices every other
        ' handler relies on.
        NG = 0
        ILB = -1
        NM = 0
        ILBM = -1
        ' LMC holds the names shown in the combos and LMN a parallel set of names of at most six
        ' characters. Index 0 means no material.
        LMC(0) = "NENHUM"
        LMN(0) = "NENHUM"
        LMC(1) = "ATERRO"
        LMN(1) = "ATERRO"
        LMC(2) = "ARGILA"
        LMN(2) = "ARGILA"
        LMC(3) = "AREIA1"
        LMN(3) = "AREIA1"
        LMC(4) = "AREIA2"
        LMN(4) = "AREIA2"
        LMC(5) = "SILTE"
        LMN(5) = "SILTE1"
        LMC(6) = "ORGANICO"
        LMN(6) = "ORGANI"
        LMC(7) = "CONCRETO"
        LMN(7) = "CONCRE"
        LMC(8) = "RESIDUAL"
        LMN(8) = "RESIDU"
        LMC(9) = "FRAGMENTOS"
        LMN(9) = "FRAGME"
        LMC(10) = "PEDREGULHOS"
        LMN(10) = "PEDREG"
        ComboBox1.Items.AddRange(LMC)
        ComboBox2.Items.AddRange(LMC)
        ComboBox3.Items.AddRange(LMC)
        ComboBox4.Items.AddRange(LMC)
        ComboBox0.DataSource = TIPOREL
        ComboBox0.SelectedIndex = 0

        ' Must run before the title and the mode test, since it sets XNOME, XTIPO and XARQTXT.
        LERARQDAT()
        FRMSONDAGEM.Text = XARQTXT
        Text = XNOME & " * BOLETIM DE SONDAGEM"
        ' The BELSANEX name switches to three description boxes and sets FLAGGEO. FLAGGEO also
        ' adds two lines per layer in the saved file, so save and open must run in the same mode.
        If XNOME = "BELSANEX" Then
            FLAGGEO = True
            TXTTEXTO.Visible = False
            TXTTEXTO.Enabled = False
            TXTTEXTO1.Visible = True
            TXTTEXTO1.Enabled = True
            TXTTEXTO2.Visible = True
            TXTTEXTO2.Enabled = True
            TXTTEXTO3.Visible = True
            TXTTEXTO3.Enabled = True
        Else
            FLAGGEO = False
            TXTTEXTO.Visible = True
            TXTTEXTO.Enabled = True
            TXTTEXTO1.Visible = False
            TXTTEXTO1.Enabled = False
            TXTTEXTO2.Visible = False
            TXTTEXTO2.Enabled = False
            TXTTEXTO3.Visible = False
            TXTTEXTO3.Enabled = False
        End If
        ' A freshly loaded form has nothing to save.
        FLAGSALVAR = False
    End Sub

    Private Sub CMDFR1_Click(eventSender As Object, eventArgs As EventArgs) Handles CMDFR1.Click
        ' Exactly one frame is visible, and its own button is disabled. CMDFR2 and CMDFR3 follow
        ' the same pattern.
        Frame1.Visible = True
        Frame2.Visible = False
        Frame3.Visible = False
        CMDFR1.Enabled = False
        CMDFR2.Enabled = True
        CMDFR3.Enabled = True
    End Sub

    Private Sub CMDFR2_Click(eventSender As Object, eventArgs As EventArgs) Handles CMDFR2.Click
        Frame1.Visible = False
        Frame2.Visible = True
        Frame3.Visible = False
        CMDFR1.Enabled = True
        CMDFR2.Enabled = False
        CMDFR3.Enabled = True
    End Sub

    Private Sub CMDFR3_Click(eventSender As Object, eventArgs As EventArgs) Handles CMDFR3.Click
        Frame1.Visible = False
        Frame2.Visible = False
        Frame3.Visible = True
        CMDFR1.Enabled = True
        CMDFR2.Enabled = True
        CMDFR3.Enabled = False
    End Sub

    Private Sub CMDSALVARDADOS_Click(eventSender As Object, eventArgs As EventArgs) Handles CMDSALVARDADOS.Click
        'ESTE PROCEDIMENTO SALVA OS DADOS DA TELA EM DISCO
        Teigha.ApplicationServices.Core.Application.SetSystemVariable("USERS2", XARQREF)
        Teigha.ApplicationServices.Core.Application.SetSystemVariable("USERS4", XARQDAT)
        Teigha.ApplicationServices.Core.Application.SetSystemVariable("USERI5", XTIPO)

        ' Asks for a file only while no name is known. After that, each save overwrites the same
        ' file without asking.
        If XARQTXT = "" Then
            SaveFileDialog1.Title = "Selecione Arquivo de Sondagem..."
            SaveFileDialog1.Filter = "Arquivo de Sondagem (*.txt) |*.txt"
            If XARQTXT = "" Then XARQTXT = TXTREFE.Text & "-" & TXTNFUR.Text
            SaveFileDialog1.FileName = XARQTXT
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                XARQTXT = SaveFileDialog1.FileName
            Else
                ' Cancelling leaves the name empty, so the message below appears and the next save
                ' asks again.
                XARQTXT = ""
            End If
        End If
        If XARQTXT <> "" Then
            FRMSONDAGEM.Text = XARQTXT
            Text = XNOME & " * BOLETIM DE SONDAGEM"
            ' OpenMode.Output replaces the whole file.
            FileOpen(2, XARQTXT, OpenMode.Output)
            ' Each label is exactly 24 characters, which is why the reader starts every header
            ' value at position 25.
            LI(1) = "RELATÓRIO............ = "
            LI(2) = "CLIENTE ............. = "
            LI(3) = "ENDERECO DA OBRA .... = "
            LI(4) = "BAIRRO/CIDADE/ESTADO  = "
            LI(5) = "MODELO DE RELATORIO....."
            LI(6) = "NUMERO DO FURO ...... = "
            LI(7) = "DATA ................ = "
            LI(8) = "COTA ................ = "
            LI(9) = "REVESTIMENTO ........ = "
            LI(10) = "NIVEL DE AGUA INICIAL = "
            LI(11) = "NIVEL DE AGUA FINAL   = "
            LI(12) = "NUMERO DO DESENHO ... = "
            LI(13) = "DESENHISTA .......... = "
            LI(14) = "ENSAIO DE LAVAGEM.123 = "
            LI(15) = "DATA NA FIM SONDAGEM. = "
            LI(16) = "HORA - NA 1.......... = "
            LI(17) = "HORA - NA 2.......... = "
            LI(18) = "HORA - NA 3.......... = "
            LI(19) = "HORA - NA 4.......... = "
            LI(20) = "COMENTARIOS.......... = "
            LINHA(1) = LI(1) & TXTREFE.Text
            LINHA(2) = LI(2) & TXTCLIE.Text
            LINHA(3) = LI(3) & TXTENDR.Text
            LINHA(4) = LI(4) & TXTBCES.Text
            LINHA(5) = LI(5) & ComboBox0.Text
            LINHA(6) = LI(6) & TXTNFUR.Text
            ' The reader splits at the first "-", so the first date field must not contain a dash.
            LINHA(7) = LI(7) & TXTDIMA.Text & "-" & TXTDTMA.Text
            LINHA(8) = LI(8) & TXTCOT1.Text
            LINHA(9) = LI(9) & TXTENGE.Text
            ' Fixed widths of 10 and 20 let the reader cut at position 11. A level longer than 10
            ' characters is not cut short, so it would move that boundary.
            LINHA(10) = LI(10) & TXTNAIN.Text.PadRight(10, " ")
            LINHA(10) = LINHA(10) & TXTNAINDH.Text.PadRight(20, " ")
            LINHA(11) = LI(11) & TXTNAFI.Text.PadRight(10, " ")
            LINHA(11) = LINHA(11) & TXTNAFIDH.Text.PadRight(20, " ")
            LINHA(12) = LI(12) & TXTDENU.Text
            LINHA(13) = LI(13) & TXTDEST.Text
            ' Three right-aligned fields five characters wide each, read back at positions 1, 6
            ' and 11.
            LINHA(14) = LI(14) & TXTELC1.Text.PadLeft(5, " ") & TXTELC2.Text.PadLeft(5, " ") & TXTELC3.Text.PadLeft(5, " ")
            LINHA(15) = LI(15) & TXTDATAFS.Text
            LINHA(16) = LI(16) & TXTHOFS1.Text.PadLeft(5, " ") & TXTNAFS1.Text.PadLeft(5, " ")
            LINHA(17) = LI(17) & TXTHOFS2.Text.PadLeft(5, " ") & TXTNAFS2.Text.PadLeft(5, " ")
            LINHA(18) = LI(18) & TXTHOFS3.Text.PadLeft(5, " ") & TXTNAFS3.Text.PadLeft(5, " ")
            LINHA(19) = LI(19) & TXTHOFS4.Text.PadLeft(5, " ") & TXTNAFS4.Text.PadLeft(5, " ")
            LINHA(20) = LI(20) & TXTCOMEN.Text
            PrintLine(2, LINHA(1))
            PrintLine(2, LINHA(2))
            PrintLine(2, LINHA(3))
            PrintLine(2, LINHA(4))
            PrintLine(2, LINHA(5))
            PrintLine(2, LINHA(6))
            PrintLine(2, LINHA(7))
            PrintLine(2, LINHA(8))
            PrintLine(2, LINHA(9))
            PrintLine(2, LINHA(10))
            PrintLine(2, LINHA(11))
            PrintLine(2, LINHA(12))
            PrintLine(2, LINHA(13))
            PrintLine(2, LINHA(14))
            PrintLine(2, LINHA(15))
            PrintLine(2, LINHA(16))
            PrintLine(2, LINHA(17))
            PrintLine(2, LINHA(18))
            PrintLine(2, LINHA(19))
            PrintLine(2, LINHA(20))
            ' The row count comes before the rows, and the reader uses it to know how many lines
            ' to take.
            PrintLine(2, NG)
            Dim B, C, D, E, F, G, H As Object
            For I = 1 To NG
                ' A row is the depth followed by "blows/penetration" pairs separated by spaces.
                ' Example: ("03.50","05","15","06","15","","") is written as "03.50   05/15
                ' 06/15   ". Splitting this gives three tokens, so the third pair reads back
                ' empty. The first pair is always written, and the others only when both parts are
                ' non-empty.
                B = GOLPES(I, 1) & "   "
                C = GOLPES(I, 2).PadLeft(2, " ") & "/"
                D = GOLPES(I, 3) & "   "
                E = GOLPES(I, 4).PadLeft(2, " ") & "/"
                F = GOLPES(I, 5) & "   "
                If GOLPES(I, 4) <> "" And GOLPES(I, 5) <> "" Then
                    E = GOLPES(I, 4).PadLeft(2, " ") & "/"
                    F = GOLPES(I, 5) & "   "
                Else
                    E = ""
                    F = ""
                End If
                If GOLPES(I, 6) <> "" And GOLPES(I, 7) <> "" Then
                    G = GOLPES(I, 6).PadLeft(2, " ") & "/"
                    H = GOLPES(I, 7)
                Else
                    G = ""
                    H = ""
                End If
                PrintLine(2, B & C & D & E & F & G & H)
            Next I
            ' "#####" prints no digits for zero, so NM=0 gives "     [CAMADAS]". Val stops at "[",
            ' so NM=3 gives "    3[CAMADAS]" and reads back as 3, while zero reads back as 0.
            TXT = NM.ToString("#####").PadLeft(5, " ") & "[CAMADAS]"
            PrintLine(2, TXT)
            For I = 1 To NM
                ' The reader splits this line on spaces, so the depths and the four material
                ' fields must not contain spaces.
                B = MATERIAL(I, 1) & "   "
                C = MATERIAL(I, 2) & "   "
                D = MATERIAL(I, 3) & "  "
                E = MATERIAL(I, 4) & "  "
                F = MATERIAL(I, 5) & "  "
                G = MATERIAL(I, 6)
                H = MATERIAL(I, 7)
                ' The seventh field goes on its own line, so each layer takes two lines; in
                ' BELSANEX mode the second and third description lines follow.
                PrintLine(2, B & C & D & E & F & G)
                PrintLine(2, H)
                If FLAGGEO Then
                    PrintLine(2, MATERIAL(I, 8))
                    PrintLine(2, MATERIAL(I, 9))
                End If
            Next I
            FileClose(2)
            MsgBox("ARQUIVO " & XARQTXT & " SALVO COM SUCESSO!")
            ' SUBGRAVAREF runs only for the hole numbered "SP-01".
            If TXTNFUR.Text = "SP-01" Then SUBGRAVAREF()
            ' Only a completed write clears the flag. CMDDESENHAR_Click depends on this to tell
            ' whether the save went through.
            FLAGSALVAR = False
        Else
            MsgBox("Nenhum arquivo foi escolhido ou o procedimento foi cancelado pelo usuário.", MsgBoxStyle.Information, "Arquivo não definido")
        End If
    End Sub

    Private Sub CMDABRIRDADOS_Click(eventSender As Object, eventArgs As EventArgs) Handles CMDABRIRDADOS.Click
        'ESTE PROCEDIMENTO LE DO DISCO OS DADOS SALVOS POR CMDSALVARDADOS
        Dim W() As String
        OpenFileDialog1.Title = "Selecione Arquivo de Sondagem..."
        OpenFileDialog1.Filter = "Arquivo de Sondagem (*.txt) |*.txt"
        OpenFileDialog1.FileName = XARQTXT
        ' Cancelling leaves the form and its data unchanged.
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        XARQTXT = OpenFileDialog1.FileName
        FRMSONDAGEM.Text = XARQTXT
        ' Reads in exactly the order CMDSALVARDADOS writes. FLAGGEO must match the mode the file
        ' was saved in, or the layer lines are read out of step.
        FileOpen(2, XARQTXT, OpenMode.Input)
        ' Each header value follows its 24-character label.
        For I = 1 To 20
            LINHA(I) = Mid(LineInput(2), 25)
        Next I
        TXTREFE.Text = LINHA(1)
        TXTCLIE.Text = LINHA(2)
        TXTENDR.Text = LINHA(3)
        TXTBCES.Text = LINHA(4)
        ComboBox0.Text = LINHA(5)
        TXTNFUR.Text = LINHA(6)
        ' K is the position of the first dash. With no dash, K is 0 and Mid gets a negative
        ' length, which raises an error.
        K = InStr(LINHA(7), "-")
        TXTDIMA.Text = Mid(LINHA(7), 1, K - 1)
        TXTDTMA.Text = Mid(LINHA(7), K + 1)
        TXTCOT1.Text = LINHA(8)
        TXTENGE.Text = LINHA(9)
        TXTNAIN.Text = Trim(Mid(LINHA(10), 1, 10))
        TXTNAINDH.Text = Trim(Mid(LINHA(10), 11))
        TXTNAFI.Text = Trim(Mid(LINHA(11), 1, 10))
        TXTNAFIDH.Text = Trim(Mid(LINHA(11), 11))
        TXTDENU.Text = LINHA(12)
        TXTDEST.Text = LINHA(13)
        TXTELC1.Text = Trim(Mid(LINHA(14), 1, 5))
        TXTELC2.Text = Trim(Mid(LINHA(14), 6, 5))
        TXTELC3.Text = Trim(Mid(LINHA(14), 11, 5))
        TXTDATAFS.Text = LINHA(15)
        TXTHOFS1.Text = Trim(Mid(LINHA(16), 1, 5))
        TXTNAFS1.Text = Trim(Mid(LINHA(16), 6, 5))
        TXTHOFS2.Text = Trim(Mid(LINHA(17), 1, 5))
        TXTNAFS2.Text = Trim(Mid(LINHA(17), 6, 5))
        TXTHOFS3.Text = Trim(Mid(LINHA(18), 1, 5))
        TXTNAFS3.Text = Trim(Mid(LINHA(18), 6, 5))
        TXTHOFS4.Text = Trim(Mid(LINHA(19), 1, 5))
        TXTNAFS4.Text = Trim(Mid(LINHA(19), 6, 5))
        TXTCOMEN.Text = LINHA(20)
        ' A blow row is the depth and up to three "blows/penetration" pairs apart by spaces.
        NG = Val(LineInput(2))
        For I = 1 To NG
            ' Splitting with RemoveEmptyEntries ignores how many spaces separate the fields.
            W = LineInput(2).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            GOLPES(I, 1) = W(0)
            ' Pair J goes to columns 2J and 2J+1, so J=1 fills 2/3, J=2 fills 4/5 and J=3 fills
            ' 6/7. Both are cleared first, so missing pairs load as blanks.
            For J = 1 To 3
                GOLPES(I, 2 * J) = ""
                GOLPES(I, 2 * J + 1) = ""
                If J <= UBound(W) Then
                    ' Each token must contain "/". Without one, index 1 of the split is out of
                    ' range.
                    GOLPES(I, 2 * J) = Split(W(J), "/")(0)
                    GOLPES(I, 2 * J + 1) = Split(W(J), "/")(1)
                End If
            Next J
        Next I
        LBGOLPES.Items.Clear()
        For I = 1 To NG
            LBGOLPES.Items.Add(GOLPES(I, 1) & "    " & GOLPES(I, 2) & "    " & GOLPES(I, 3) & "       " & GOLPES(I, 4) & "    " & GOLPES(I, 5) & "        " & GOLPES(I, 6) & "    " & GOLPES(I, 7))
        Next I
        ' A layer is its two depths and four short material names, then its description lines.
        NM = Val(LineInput(2))
        For I = 1 To NM
            W = LineInput(2).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            MATERIAL(I, 1) = W(0)
            MATERIAL(I, 2) = W(1)
            For J = 3 To 6
                MATERIAL(I, J) = W(J - 1)
                ' Columns 13 to 16 keep SUBMATERIAL's result for each of the four material names.
                MATERIAL(I, J + 10) = SUBMATERIAL(W(J - 1))
            Next J
            ' The description is read as a whole line, so it may contain spaces.
            MATERIAL(I, 7) = LineInput(2)
            If FLAGGEO Then
                MATERIAL(I, 8) = LineInput(2)
                MATERIAL(I, 9) = LineInput(2)
            End If
        Next I
        FileClose(2)
        Call SUBLBMATERIAL()
        ' Nothing is selected after loading, so a delete or edit needs a fresh selection.
        ILB = -1
        ILBM = -1
        FLAGSALVAR = False
    End Sub

    Private Sub CMDDESENHAR_Click(eventSender As Object, eventArgs As EventArgs) Handles CMDDESENHAR.Click
        ' Returns to the first panel before the data is checked.
        CMDFR1_Click(CMDFR1, New System.EventArgs())
        Teigha.ApplicationServices.Core.Application.SetSystemVariable("USERS5", ComboBox0.Text)
        VERIFICADADOS()
        ' XFLAGVERIFICA is read right after VERIFICADADOS.
        If XFLAGVERIFICA Then
            If FLAGSALVAR = True Then
                If MsgBox("Deseja SALVAR ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
                    CMDSALVARDADOS_Click(CMDSALVARDADOS, New System.EventArgs())
                    ' A save that did not complete cancels drawing and keeps the form open.
                    If FLAGSALVAR = True Then Exit Sub
                Else
                    ' Declining to save cancels drawing and keeps the form open.
                    Exit Sub
                End If
            End If
            ' XTIPO ends up as the first character of the data file's second line. This button
            ' writes 1, CMDVIDEO writes 8 and CMDSAIR writes 9.
            XTIPO = 1
            GRAVARARQDAT()
            Close()
        End If
    End Sub

    Private Sub CMDVIDEO_Click(sender As Object, e As EventArgs) Handles CMDVIDEO.Click
        XTIPO = 8
        GRAVARARQDAT()
        Close()
    End Sub

    Private Sub CMDSAIR_Click(eventSender As Object, eventArgs As EventArgs) Handles CMDSAIR.Click
        ' Unlike drawing, exiting goes ahead whether the user saves or not.
        If FLAGSALVAR = True Then
            If MsgBox("Deseja SALVAR ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then
                CMDSALVARDADOS_Click(CMDSALVARDADOS, New System.EventArgs())
            End If
        End If
        XTIPO = 9
        GRAVARARQDAT()
        Close()
    End Sub

    ''' <summary>
    ''' The data file has two lines: a name, then a single type digit followed at once by the report
    ''' path. Only one character is read as the type, so XTIPO must stay between 0 and 9.
    ''' </summary>
    Public Sub LERARQDAT()
        Dim XTXT As String
        FileOpen(1, XARQDAT, OpenMode.Input)
        XNOME = LineInput(1)
        XTXT = LineInput(1)
        XTIPO = Val(Mid(XTXT, 1, 1))
        XARQTXT = Mid(XTXT, 2)
        FileClose(1)
    End Sub

    Public Sub GRAVARARQDAT()
        ' Writes the same two lines LERARQDAT reads. Example: XTIPO=1 with report "SP.txt" gives
        ' the line "1SP.txt".
        FileOpen(1, XARQDAT, OpenMode.Output)
        PrintLine(1, XNOME)
        PrintLine(1, XTIPO & XARQTXT)
        FileClose(1)
    End Sub

End Class
