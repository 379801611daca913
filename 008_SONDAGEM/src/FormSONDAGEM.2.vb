' Handles the survey form's field events: text boxes set FLAGSALVAR when filled and reformat
' numeric entries when the user leaves them, while two buttons add, replace or delete rows in the
' shared MATERIAL and GOLPES tables. Depth entries are normalized to a fixed dotted text, so a
' typed depth can be matched as a string against stored rows. Insertion keeps each table ordered
' by the numeric value of its first column. After each change the matching list box is refreshed,
' directly for GOLPES and through SUBLBMATERIAL for MATERIAL, and its selection is set from ILBM
' or ILB, which hold zero-based list positions for the one-based table rows. Leaving the
' bottom-depth box, and then each material combo in turn, fills the next empty combo with its
' first item.
Option Strict Off
Option Explicit On
Partial Friend Class FormSONDAGEM
    Inherits System.Windows.Forms.Form
    Public WithEvents TXTDTMA As TextBox
    Public WithEvents Label6 As Label
    Public WithEvents ComboBox0 As ComboBox
    Public WithEvents Label8 As Label
    Public WithEvents CMDVIDEO As Button
    ''' <summary>
    ''' Each TextChanged handler below sets FLAGSALVAR only when its box is non-empty, so clearing a
    ''' field does not by itself set the flag; a Leave handler that rewrites a box's text raises
    ''' TextChanged as well.
    ''' </summary>
    Private Sub TXTCLIE_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTCLIE.TextChanged
        If (TXTCLIE.Text <> "") Then FLAGSALVAR = True
    End Sub

    Private Sub TXTREFE_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTREFE.TextChanged
        If (TXTREFE.Text <> "") Then FLAGSALVAR = True
    End Sub
    Private Sub TXTNFUR_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTNFUR.TextChanged
        If (TXTNFUR.Text <> "") Then FLAGSALVAR = True
    End Sub
    ''' <summary>
    ''' SUBLERREF is called only when the number is filled, TXTENDR is still empty and the number is
    ''' not SP-01, so it does not run once TXTENDR has text.
    ''' </summary>
    Private Sub TXTNFUR_Exit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTNFUR.Leave
        If (TXTNFUR.Text <> "") Then
            If (TXTENDR.Text = "" And TXTNFUR.Text <> "SP-01") Then Call SUBLERREF()
        End If
    End Sub
    Private Sub TXTENDR_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTENDR.TextChanged
        If (TXTENDR.Text <> "") Then FLAGSALVAR = True
    End Sub
    Private Sub TXTBCES_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTBCES.TextChanged
        If (TXTBCES.Text <> "") Then FLAGSALVAR = True
    End Sub
    Private Sub TXTCOT1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTCOT1.TextChanged
        If (TXTCOT1.Text <> "") Then FLAGSALVAR = True
    End Sub
    ''' <summary>
    ''' Val reads only a dot as a decimal point and stops at any other character, so 7,5 is read as
    ''' 7. Format then writes the current culture's separator, and the loop copies the first five
    ''' characters, turning a comma into a dot. Under a comma culture, 12.5 becomes 12,50 and ends
    ''' as 12.50. A value with three integer digits keeps only five characters, so 123.45 ends as
    ''' 123.4.
    ''' </summary>
    Private Sub TXTCOT1_Exit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTCOT1.Leave
        If (TXTCOT1.Text <> "") Then
            TXTCOT1.Text = Format(Val(TXTCOT1.Text), "0.00")
            TXT = ""
            For I = 1 To 5
                If (Mid(TXTCOT1.Text, I, 1) = ",") Then
                    TXT = TXT & "."
                Else
                    TXT = TXT & Mid(TXTCOT1.Text, I, 1)
                End If
            Next I
            TXTCOT1.Text = TXT
        End If
    End Sub
    Private Sub TXTENGE_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTENGE.TextChanged
        If (TXTENGE.Text <> "") Then FLAGSALVAR = True
    End Sub
    ''' <summary>
    ''' Same normalization as TXTCOT1: a dotted two-decimal value that is cut to five characters.
    ''' </summary>
    Private Sub TXTENGE_Exit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTENGE.Leave
        If (TXTENGE.Text <> "") Then
            TXTENGE.Text = Format(Val(TXTENGE.Text), "0.00")
            TXT = ""
            For I = 1 To 5
                If (Mid(TXTENGE.Text, I, 1) = ",") Then
                    TXT = TXT & "."
                Else
                    TXT = TXT & Mid(TXTENGE.Text, I, 1)
                End If
            Next I
            TXTENGE.Text = TXT
        End If
    End Sub
    Private Sub TXTDIMA_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTDIMA.TextChanged
        If (TXTDIMA.Text <> "") Then FLAGSALVAR = True
    End Sub
    Private Sub TXTNAIN_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTNAIN.TextChanged
        If (TXTNAIN.Text <> "") Then FLAGSALVAR = True
    End Sub
    ''' <summary>
    ''' The entry is upper-cased first, so seco or nfe typed in lower case are kept as SECO and NFE.
    ''' Any other text goes through the numeric normalization, and non-numeric text becomes 0.00
    ''' because Val returns 0 for it.
    ''' </summary>
    Private Sub TXTNAIN_Exit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTNAIN.Leave
        If (TXTNAIN.Text <> "") Then
            TXTNAIN.Text = StrConv(TXTNAIN.Text, vbUpperCase)
            If (TXTNAIN.Text <> "SECO" And TXTNAIN.Text <> "NFE") Then
                TXTNAIN.Text = Format(Val(TXTNAIN.Text), "0.00")
                TXT = ""
                For I = 1 To 5
                    If (Mid(TXTNAIN.Text, I, 1) = ",") Then
                        TXT = TXT & "."
                    Else
                        TXT = TXT & Mid(TXTNAIN.Text, I, 1)
                    End If
                Next I
                TXTNAIN.Text = TXT
            End If
        End If
    End Sub
    Private Sub TXTNAINDH_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTNAINDH.TextChanged
        If (TXTNAINDH.Text <> "") Then FLAGSALVAR = True
    End Sub
    Private Sub TXTNAFI_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTNAFI.TextChanged
        If (TXTNAFI.Text <> "") Then FLAGSALVAR = True
    End Sub
    ''' <summary>
    ''' Same rule as TXTNAIN: SECO and NFE pass through, and anything else becomes a five-character
    ''' dotted number.
    ''' </summary>
    Private Sub TXTNAFI_Exit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTNAFI.Leave
        If (TXTNAFI.Text <> "") Then
            TXTNAFI.Text = StrConv(TXTNAFI.Text, vbUpperCase)
            If (TXTNAFI.Text <> "SECO" And TXTNAFI.Text <> "NFE") Then
                TXTNAFI.Text = Format(Val(TXTNAFI.Text), "0.00")
                TXT = ""
                For I = 1 To 5
                    If (Mid(TXTNAFI.Text, I, 1) = ",") Then
                        TXT = TXT & "."
                    Else
                        TXT = TXT & Mid(TXTNAFI.Text, I, 1)
                    End If
                Next I
                TXTNAFI.Text = TXT
            End If
        End If
    End Sub
    Private Sub TXTNAFIDH_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTNAFIDH.TextChanged
        If (TXTNAFIDH.Text <> "") Then FLAGSALVAR = True
    End Sub
    Private Sub TXTDENU_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTDENU.TextChanged
        If (TXTDENU.Text <> "") Then FLAGSALVAR = True
    End Sub
    ''' <summary>
    ''' Pads the value to two digits, so 7 becomes 07. A decimal entry such as 7.6 is rounded by the
    ''' format, giving 08.
    ''' </summary>
    Private Sub TXTDENU_Exit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTDENU.Leave

        If (TXTDENU.Text <> "") Then
            TXTDENU.Text = Format$(Val(TXTDENU.Text), "00")
        End If
    End Sub
    Private Sub TXTDEST_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTDEST.TextChanged
        If (TXTDEST.Text <> "") Then FLAGSALVAR = True
    End Sub
    Private Sub TXTELC1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTELC1.TextChanged
        If (TXTELC1.Text <> "") Then FLAGSALVAR = True
    End Sub
    Private Sub TXTELC2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTELC2.TextChanged
        If (TXTELC2.Text <> "") Then FLAGSALVAR = True
    End Sub
    Private Sub TXTELC3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTELC3.TextChanged
        If (TXTELC3.Text <> "") Then FLAGSALVAR = True
    End Sub
    ''' <summary>
    ''' This handler has no empty check, unlike the others. Leaving an empty box writes 0000,
    ''' because Val of an empty string is 0, and that text then sets FLAGSALVAR through
    ''' TXTREFE_TextChanged.
    ''' </summary>
    Private Sub TXTREFE_Exit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTREFE.Leave
        TXTREFE.Text = Format(Val(TXTREFE.Text), "0000")
    End Sub
    Private Sub TXTCOMEN_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTCOMEN.TextChanged
        If (TXTCOMEN.Text <> "") Then FLAGSALVAR = True
    End Sub
    ''' <summary>
    ''' Adds or replaces a material layer keyed by its top depth in column 1. Row layout: columns 1
    ''' and 2 hold top and bottom depth; 3 to 6 the LMN names and 13 to 16 the LMC values of the
    ''' four combo selections; 7 to 9 the three texts in FLAGGEO mode, or 7 alone otherwise.
    ''' </summary>
    Private Sub CMDOKM_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CMDOKM.Click
        FLAGINS = True
        ' The indexes are read from the boxes themselves. A box left empty, as the add and delete
        ' below leave them (index -1), counts as its first item, NENHUM.
        ILM1 = Math.Max(ComboBox1.SelectedIndex, 0)
        ILM2 = Math.Max(ComboBox2.SelectedIndex, 0)
        ILM3 = Math.Max(ComboBox3.SelectedIndex, 0)
        ILM4 = Math.Max(ComboBox4.SelectedIndex, 0)
        ' The match is by exact text. It works because TXTPROF1S_LostFocus has already normalized
        ' the depth to the stored form, such as 03.50. ILBM receives the zero-based list position
        ' of the matched row.
        If (NM > 0) Then
            For I = 1 To NM
                If (TXTPROF1S.Text = MATERIAL(I, 1)) Then
                    FLAGINS = False
                    MATERIAL(I, 1) = TXTPROF1S.Text
                    MATERIAL(I, 2) = TXTPROF2S.Text
                    MATERIAL(I, 3) = LMN(ILM1)
                    MATERIAL(I, 4) = LMN(ILM2)
                    MATERIAL(I, 5) = LMN(ILM3)
                    MATERIAL(I, 6) = LMN(ILM4)
                    MATERIAL(I, 13) = LMC(ILM1)
                    MATERIAL(I, 14) = LMC(ILM2)
                    MATERIAL(I, 15) = LMC(ILM3)
                    MATERIAL(I, 16) = LMC(ILM4)
                    If (FLAGGEO = True) Then
                        MATERIAL(I, 7) = TXTTEXTO1.Text
                        MATERIAL(I, 8) = TXTTEXTO2.Text
                        MATERIAL(I, 9) = TXTTEXTO3.Text
                    Else
                        MATERIAL(I, 7) = TXTTEXTO.Text
                    End If
                    ILBM = I - 1
                End If
            Next
        End If
        ' An empty top depth neither updates nor inserts a row, but the list is still refreshed
        ' and the inputs are cleared below.
        If (TXTPROF1S.Text = "") Then FLAGINS = False
        If (FLAGINS = True) Then
            I = 1
            K = 1
            Do While (Val(TXTPROF1S.Text) > Val(MATERIAL(I, 1)) And I <= NM)
                For J = 1 To 16
                    MATERIALV(K, J) = MATERIAL(I, J)
                Next J
                I = I + 1
                K = K + 1
            Loop
            ILBM = K - 1
            MATERIALV(I, 1) = TXTPROF1S.Text
            MATERIALV(I, 2) = TXTPROF2S.Text
            MATERIALV(I, 3) = LMN(ILM1)
            MATERIALV(I, 4) = LMN(ILM2)
            MATERIALV(I, 5) = LMN(ILM3)
            MATERIALV(I, 6) = LMN(ILM4)
            MATERIALV(I, 13) = LMC(ILM1)
            MATERIALV(I, 14) = LMC(ILM2)
            MATERIALV(I, 15) = LMC(ILM3)
            MATERIALV(I, 16) = LMC(ILM4)
            If (FLAGGEO = True) Then
                MATERIALV(I, 7) = TXTTEXTO1.Text
                MATERIALV(I, 8) = TXTTEXTO2.Text
                MATERIALV(I, 9) = TXTTEXTO3.Text
            Else
                MATERIALV(I, 7) = TXTTEXTO.Text
            End If
            K = K + 1
            Do While (I <= NM)
                For J = 1 To 16
                    MATERIALV(K, J) = MATERIAL(I, J)
                Next J
                I = I + 1
                K = K + 1
            Loop
            NM = NM + 1
            For I = 1 To NM
                For J = 1 To 16
                    MATERIAL(I, J) = MATERIALV(I, J)
                Next J
            Next I
        End If
        ' SUBLBMATERIAL runs before the selection is set, so ILBM is applied to the refreshed
        ' list.
        Call SUBLBMATERIAL()
        LBMATERIAL.SelectedIndex = ILBM
        ' Focus returns to the top-depth box before it is cleared. FLAGSALVAR is set even when an
        ' empty depth caused no change.
        TXTPROF1S.Focus()
        TXTPROF1S.Text = ""
        TXTPROF2S.Text = ""
        ComboBox1.SelectedIndex = -1
        ComboBox2.SelectedIndex = -1
        ComboBox3.SelectedIndex = -1
        ComboBox4.SelectedIndex = -1
        TXTTEXTO1.Text = ""
        TXTTEXTO2.Text = ""
        TXTTEXTO3.Text = ""
        TXTTEXTO.Text = ""
        FLAGSALVAR = True
    End Sub
    ''' <summary>
    ''' The row removed is chosen by ILBM; SelectedIndex is only checked to be above -1. Every row
    ''' except I = ILBM + 1 is packed into MATERIALV, and the result is copied back over the
    ''' shortened table.
    ''' </summary>
    Private Sub CMDDELM_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CMDDELM.Click
        If (LBMATERIAL.SelectedIndex > -1) Then
            K = 1
            For I = 1 To NM
                If (ILBM <> I - 1) Then
                    For J = 1 To 16
                        MATERIALV(K, J) = MATERIAL(I, J)
                    Next J
                    K = K + 1
                End If
            Next I
            NM = NM - 1
            ' When the last row is removed, the selection steps back one. With three rows and ILBM
            ' 2, NM becomes 2 and ILBM becomes 1. Removing the only row leaves NM 0 and ILBM -1,
            ' which clears the list selection.
            If (ILBM = NM) Then ILBM = ILBM - 1
            For I = 1 To NM
                For J = 1 To 16
                    MATERIAL(I, J) = MATERIALV(I, J)
                Next J
            Next I
        End If
        ' The refresh and reset run even when nothing was selected, so FLAGSALVAR is set then too.
        Call SUBLBMATERIAL()
        LBMATERIAL.SelectedIndex = ILBM
        TXTPROF1S.Focus()
        TXTPROF1S.Text = ""
        TXTPROF2S.Text = ""
        ComboBox1.SelectedIndex = -1
        ComboBox2.SelectedIndex = -1
        ComboBox3.SelectedIndex = -1
        ComboBox4.SelectedIndex = -1
        TXTTEXTO1.Text = ""
        TXTTEXTO2.Text = ""
        TXTTEXTO3.Text = ""
        TXTTEXTO.Text = ""
        FLAGSALVAR = True
    End Sub
    ''' <summary>
    ''' Commas are turned into dots before Val, so 3,5 is read as 3.5. The 00.00 format gives at
    ''' least two integer digits, making 03.50 exactly the five characters the loop keeps. Depths of
    ''' 100 or more lose their last characters, so 123 becomes 123.0.
    ''' </summary>
    Private Sub TXTPROF1S_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTPROF1S.LostFocus
        If (TXTPROF1S.Text <> "") Then
            TXTPROF1S.Text = Format(Val(Replace(TXTPROF1S.Text, ",", ".")), "00.00")
            TXT = ""
            For I = 1 To 5
                If (Mid(TXTPROF1S.Text, I, 1) = ",") Then
                    TXT = TXT & "."
                Else
                    TXT = TXT & Mid(TXTPROF1S.Text, I, 1)
                End If
            Next I
            TXTPROF1S.Text = TXT
        End If
    End Sub
    ''' <summary>
    ''' Same normalization as TXTPROF1S_LostFocus, but without the comma-to-dot step, so a typed 3,5
    ''' is read by Val as 3 and becomes 03.00.
    ''' </summary>
    Private Sub TXTPROF1S_Exit(ByVal Cancel As Boolean)
        If (TXTPROF1S.Text <> "") Then
            TXTPROF1S.Text = Format(Val(TXTPROF1S.Text), "00.00")
            TXT = ""
            For I = 1 To 5
                If (Mid(TXTPROF1S.Text, I, 1) = ",") Then
                    TXT = TXT & "."
                Else
                    TXT = TXT & Mid(TXTPROF1S.Text, I, 1)
                End If
            Next I
            TXTPROF1S.Text = TXT
        End If

    End Sub
    ''' <summary>
    ''' After normalizing like the top depth, fills ComboBox1 with its first item if it is empty;
    ''' this starts the chain that the combo Leave handlers continue. When bottom equals top, LIMITE
    ''' DA SONDAGEM is put into the text box for the current FLAGGEO mode if that box is still
    ''' empty. Both depths are already normalized for this comparison, so 5 and 5,0 both read 05.00.
    ''' </summary>
    Private Sub TXTPROF2S_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTPROF2S.LostFocus
        If (TXTPROF2S.Text <> "") Then
            TXTPROF2S.Text = Format(Val(Replace(TXTPROF2S.Text, ",", ".")), "00.00")
            TXT = ""
            For I = 1 To 5
                If (Mid(TXTPROF2S.Text, I, 1) = ",") Then
                    TXT = TXT & "."
                Else
                    TXT = TXT & Mid(TXTPROF2S.Text, I, 1)
                End If
            Next I
            TXTPROF2S.Text = TXT
            If (ComboBox1.Text = "") Then ComboBox1.SelectedIndex = 0
            If (TXTPROF2S.Text = TXTPROF1S.Text) Then
                If (FLAGGEO = True) Then
                    If (TXTTEXTO1.Text = "") Then TXTTEXTO1.Text = "LIMITE DA SONDAGEM"
                Else
                    If (TXTTEXTO.Text = "") Then TXTTEXTO.Text = "LIMITE DA SONDAGEM"
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same steps as TXTPROF2S_LostFocus, except that commas are not converted before Val.
    ''' </summary>
    Private Sub TXTPROF2S_Exit(ByVal Cancel As Boolean)
        If (TXTPROF2S.Text <> "") Then
            TXTPROF2S.Text = Format(Val(TXTPROF2S.Text), "00.00")
            TXT = ""
            For I = 1 To 5
                If (Mid(TXTPROF2S.Text, I, 1) = ",") Then
                    TXT = TXT & "."
                Else
                    TXT = TXT & Mid(TXTPROF2S.Text, I, 1)
                End If
            Next I
            TXTPROF2S.Text = TXT
            If (ComboBox1.Text = "") Then ComboBox1.SelectedIndex = 0
            If (TXTPROF2S.Text = TXTPROF1S.Text) Then
                If (FLAGGEO = True) Then
                    If (TXTTEXTO1.Text = "") Then TXTTEXTO1.Text = "LIMITE DA SONDAGEM"
                Else
                    If (TXTTEXTO.Text = "") Then TXTTEXTO.Text = "LIMITE DA SONDAGEM"
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the TIPOREL entry at the selected position as the combo's text.
    ''' </summary>
    Private Sub ComboBox0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox0.SelectedIndexChanged
        ComboBox0.Text = TIPOREL(ComboBox0.SelectedIndex)
    End Sub

    ''' <summary>
    ''' ILM1 follows the selection and is -1 while nothing is selected, in which case TXTHT1 keeps
    ''' its previous value. CMDOKM_Click re-reads the indexes from the combos itself.
    ''' </summary>
    Private Sub ComboBox1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox1.TextChanged
        ILM1 = ComboBox1.SelectedIndex
        If (ILM1 > -1) Then TXTHT1 = LMN(ILM1)
    End Sub
    ''' <summary>
    ''' Leaving each combo fills the next one with its first item if it is empty, so tabbing through
    ''' gives the following combos a value; ComboBox4 has no such step.
    ''' </summary>
    Private Sub COMBOBOX1_Exit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles COMBOBOX1.Leave
        If (ComboBox2.Text = "") Then ComboBox2.SelectedIndex = 0
    End Sub
    Private Sub ComboBox2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox2.TextChanged
        ILM2 = ComboBox2.SelectedIndex
        If (ILM2 > -1) Then TXTHT2 = LMN(ILM2)
    End Sub
    Private Sub COMBOBOX2_Exit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles COMBOBOX2.Leave
        If (ComboBox3.Text = "") Then ComboBox3.SelectedIndex = 0
    End Sub
    Private Sub ComboBox3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox3.TextChanged
        ILM3 = ComboBox3.SelectedIndex
        If (ILM3 > -1) Then TXTHT3 = LMN(ILM3)
    End Sub
    Private Sub COMBOBOX3_Exit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles COMBOBOX3.Leave
        If (ComboBox4.Text = "") Then ComboBox4.SelectedIndex = 0
    End Sub
    Private Sub ComboBox4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox4.TextChanged
        ILM4 = ComboBox4.SelectedIndex
        If (ILM4 > -1) Then TXTHT4 = LMN(ILM4)
    End Sub
    ''' <summary>
    ''' Adds or replaces a GOLPES row keyed by the depth in column 1; columns 2 to 7 hold the three
    ''' TXTGO and TXTCA pairs. It follows the same scheme as CMDOKM_Click. An exact text match
    ''' replaces the row in place and sets ILB to its zero-based position. Otherwise the row is
    ''' merged through GOLPESV in numeric order, and NG grows by one. Texts are compared exactly, so
    ''' 3.5 and 03.50 count as different depths.
    ''' </summary>
    Private Sub CMDOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CMDOK.Click

        FLAGINS = True
        If (NG > 0) Then
            For I = 1 To NG
                If (TXTPROFS.Text = GOLPES(I, 1)) Then
                    FLAGINS = False
                    GOLPES(I, 1) = TXTPROFS.Text
                    GOLPES(I, 2) = TXTGO1S.Text
                    GOLPES(I, 3) = TXTCA1S.Text
                    GOLPES(I, 4) = TXTGO2S.Text
                    GOLPES(I, 5) = TXTCA2S.Text
                    GOLPES(I, 6) = TXTGO3S.Text
                    GOLPES(I, 7) = TXTCA3S.Text
                    ILB = I - 1
                End If
            Next I
        End If
        If (TXTPROFS.Text = "") Then FLAGINS = False
        If (FLAGINS = True) Then
            I = 1
            K = 1
            Do While (Val(TXTPROFS.Text) > Val(GOLPES(I, 1)) And I <= NG)
                For J = 1 To 7
                    GOLPESV(K, J) = GOLPES(I, J)
                Next J
                I = I + 1
                K = K + 1
            Loop
            ' K is the new row's one-based index, so K - 1 is its zero-based position in the list.
            ILB = K - 1
            GOLPESV(K, 1) = TXTPROFS.Text
            GOLPESV(K, 2) = TXTGO1S.Text
            GOLPESV(K, 3) = TXTCA1S.Text
            GOLPESV(K, 4) = TXTGO2S.Text
            GOLPESV(K, 5) = TXTCA2S.Text
            GOLPESV(K, 6) = TXTGO3S.Text
            GOLPESV(K, 7) = TXTCA3S.Text
            K = K + 1
            Do While (I <= NG)
                For J = 1 To 7
                    GOLPESV(K, J) = GOLPES(I, J)
                Next J
                I = I + 1
                K = K + 1
            Loop
            NG = NG + 1
            For I = 1 To NG
                For J = 1 To 7
                    GOLPES(I, J) = GOLPESV(I, J)
                Next J
            Next I
        End If
        ' The list is rebuilt directly from GOLPES before ILB is applied; each entry joins the
        ' seven columns with runs of spaces.
        Call LBGOLPES.Items.Clear()
        For I = 1 To NG
            LBGOLPES.Items.Add(GOLPES(I, 1) & "    " & GOLPES(I, 2) & "    " & GOLPES(I, 3) & "       " & GOLPES(I, 4) & "    " & GOLPES(I, 5) & "        " & GOLPES(I, 6) & "    " & GOLPES(I, 7))
        Next I
        LBGOLPES.SelectedIndex = ILB
        TXTPROFS.Focus()
        TXTPROFS.Text = ""
        TXTGO1S.Text = ""
        TXTCA1S.Text = ""
        TXTGO2S.Text = ""
        TXTCA2S.Text = ""
        TXTGO3S.Text = ""
        TXTCA3S.Text = ""
        FLAGSALVAR = True
    End Sub
End Class
