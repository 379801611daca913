' Drives the memorial form's controls. Combo boxes pick the datum, the number precision and a
' template that relabels, resizes, shows and hides entry fields. The point list is rebuilt by
' LBPONTOS_ATUALIZA from parallel arrays (XVERTICE, XPONTO, XDISTANCIA, XAZIMUTE, XCOORDX,
' XCOORDY, XSITUACAO, XCONFRONTA), using the shared cursor _listIndex. Selecting a row copies that
' row into three text boxes, and editing those boxes writes back into the arrays at _listIndex and
' rebuilds the list. The action buttons set a VIXTIPO code, call SUB_MEMORIAL_GR_VAR and close the
' form, while the new, open and save buttons work through the registry key MLUREG or file dialogs.
Partial Public Class FormMEMORIAL
	Inherits System.Windows.Forms.Form

	Private Sub ComboBox7_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox7.SelectedIndexChanged
		Dim IDX As Short

		IDX = ComboBox7.SelectedIndex
		' The selected position doubles as the datum index, so the item order in ComboBox7 must
		' match the order of XLDATUM.
		IDATUM = IDX
		XDATUM = XLDATUM(IDATUM)

	End Sub

	Private Sub ComboBox8_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox8.SelectedIndexChanged
		' The selected position is used directly as the number of decimals, so the first item
		' means zero decimals. The list is rebuilt and SUB_PERIMETRO rerun so the new value takes
		' effect.
		_distanceDecimals = ComboBox8.SelectedIndex

		LBPONTOS_ATUALIZA()
		SUB_PERIMETRO()

	End Sub

	Private Sub ComboBox9_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox9.SelectedIndexChanged
		' Coordinate precision only feeds the X and Y columns of the point list, so only the list
		' is rebuilt.
		_coordinateDecimals = ComboBox9.SelectedIndex

		LBPONTOS_ATUALIZA()

	End Sub

	Private Sub ComboBox10_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox10.SelectedIndexChanged
		Dim VLXX02 As String

		'SELECAO DE MODELO
		VLXX02 = Trim(Mid(ComboBox10.Text, 1, 12))
		' Only the first 12 characters, trimmed, select the template, so any description must
		' start after column 12: "MODELO-5    Lote" gives "MODELO-5". Each case sets only the
		' controls it names, so settings left by an earlier choice persist; for instance, no case
		' makes TXT04 visible again after MODELO-5 hides it.
		Select Case VLXX02
			Case "*OUTROS*"
				MsgBox("Envie o seu MODELO para ser incluido!")
			Case "MODELO-1" 'OUTORGA
				NameLabel.Text = "Imovel"
				TXT02.Width = 400

				NeighborhoodLabel.Text = "Progr.Inicial."
				CountyLabel.Text = "Progr.Final"
				TXT06.Width = 120

				EntryTenLabel.Text = "Gleba"

				EntryNineLabel.Visible = False
				TXT09.Visible = False

				BlockLabel.Visible = False
				TXT15.Visible = False

				EntrySixteenLabel.Visible = False
				TXT16.Visible = False

				EntrySeventeenLabel.Visible = False
				TXT17.Visible = False
				EntryEighteenLabel.Visible = False
				TXT18.Visible = False

				CMDSELECIONARLIMITES.Enabled = False

				TXT81.Enabled = False
				TXT82.Enabled = False
				TXT83.Enabled = False
				TXT84.Enabled = False

			Case "MODELO-3" 'GPS-01 (A-ESPECIAL)
				NameLabel.Text = "Endereço Imovel"
				TXT02.Width = 400

				EntryEightLabel.Visible = True
				EntryEightLabel.Text = "CPF:"

				CountyLabel.Visible = True
				CountyLabel.Text = "RG:"
				TXT06.Width = 183


				NeighborhoodLabel.Visible = False
				TXT07.Visible = False

				EntryNineLabel.Visible = False
				TXT09.Visible = False

				EntryTenLabel.Visible = False
				TXT10.Visible = False

				BlockLabel.Visible = False
				TXT15.Visible = False

				EntrySixteenLabel.Visible = False
				TXT16.Visible = False

				EntrySeventeenLabel.Visible = False
				TXT17.Visible = False
				EntryEighteenLabel.Visible = False
				TXT18.Visible = False

				CMDSELECIONARLIMITES.Enabled = False

				TXT81.Enabled = False
				TXT82.Enabled = False
				TXT83.Enabled = False
				TXT84.Enabled = False

			Case "MODELO-4" 'GPS-02 (A-Especial)
				NameLabel.Text = "Imovel"
				TXT02.Width = 500

				BlockLabel.Visible = False
				TXT15.Visible = False
				EntrySixteenLabel.Visible = False
				TXT16.Visible = False
				EntrySeventeenLabel.Visible = False
				TXT17.Visible = False
				EntryEighteenLabel.Visible = False
				TXT18.Visible = False

				LocationLabel.Text = "Distrito"

				EntryEightLabel.Text = "Selagem"
				CountyLabel.Text = "ART"
				NeighborhoodLabel.Text = "Bairro"

				EntryNineLabel.Visible = False
				TXT09.Visible = False
				EntryTenLabel.Visible = False
				TXT10.Visible = False

				CMDSELECIONARLIMITES.Enabled = False
				TXT81.Enabled = False
				TXT82.Enabled = False
				TXT83.Enabled = False
				TXT84.Enabled = False

			' MODELO-5 is the only case that shows TXT15 and enables the four side fields TXT81 to
			' TXT84. The save handler also builds its file name from TXT15 and TXT02 for this
			' template.
			Case "MODELO-5"
				NameLabel.Text = "LOTE"
				TXT02.Width = 50

				BlockLabel.Text = "QUADRA"
				TXT15.Width = 50
				BlockLabel.Visible = True
				TXT15.Visible = True

				LocationLabel.Text = "LOCALIZAÇÃO"
				TXT03.Width = 470

				OwnerLabel.Visible = False
				TXT04.Visible = False
				AreaLabel.Visible = False
				TXT05.Visible = False
				CountyLabel.Visible = False
				TXT06.Visible = False
				NeighborhoodLabel.Visible = False
				TXT07.Visible = False
				EntryEightLabel.Visible = False
				TXT08.Visible = False
				EntryNineLabel.Visible = False
				TXT09.Visible = False
				EntryTenLabel.Visible = False
				TXT10.Visible = False

				EntrySixteenLabel.Visible = False
				TXT16.Visible = False
				EntrySeventeenLabel.Visible = False
				TXT17.Visible = False
				EntryEighteenLabel.Visible = False
				TXT18.Visible = False

				' This case hides the button, while the other cases disable it and leave its
				' visibility as it was.
				CMDSELECIONARLIMITES.Visible = False

				TXT81.Enabled = True
				TXT82.Enabled = True
				TXT83.Enabled = True
				TXT84.Enabled = True

				EntryEightyOneLabel.Text = "FRENTE"
				EntryEightyTwoLabel.Text = "DIREITO"
				BottomSideLabel.Text = "FUNDO"
				BackSideLabel.Text = "ESQUERDO"

				TXT81.Width = 50
				TXT82.Width = 50
				TXT83.Width = 50
				TXT84.Width = 50

			' Any other text lands here, including an empty selection.
			Case Else
				NameLabel.Text = "Imovel"
				TXT02.Width = 400

				CountyLabel.Text = "Comarca"
				TXT06.Width = 120

				EntryNineLabel.Visible = False
				TXT09.Visible = False

				BlockLabel.Visible = False
				TXT15.Visible = False

				EntrySixteenLabel.Visible = False
				TXT16.Visible = False

				EntrySeventeenLabel.Visible = False
				TXT17.Visible = False
				EntryEighteenLabel.Visible = False
				TXT18.Visible = False

				CMDSELECIONARLIMITES.Enabled = False

				TXT81.Enabled = False
				TXT82.Enabled = False
				TXT83.Enabled = False
				TXT84.Enabled = False
		End Select

	End Sub

	Private Sub TXT06_TextChanged(sender As Object, e As EventArgs) Handles TXT06.TextChanged
		' The text is not changed, so the warning shows again on every further edit while a comma
		' remains.
		If TXT06.Text.Contains(",") Then
			TXT06.Focus()
			MsgBox("*** Use ""."" e não "",""! ***")
		End If


	End Sub

	Private Sub LBPONTOS_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LBPONTOS.SelectedIndexChanged
		' The three lookup combo boxes are refilled on every selection change, which discards any
		' earlier choice in them.
		ComboBox1.Items.Clear()
		ComboBox1.Items.AddRange(XLPONTO)
		ComboBox2.Items.Clear()
		ComboBox2.Items.AddRange(_situationLabels)
		ComboBox33.Items.Clear()
		ComboBox33.Items.AddRange(XLCONFRO)

		' _listIndex is the cursor the three TextChanged handlers write through, so it must be set
		' before the text boxes are filled.
		_listIndex = LBPONTOS.SelectedIndex
		TXTPONTO.Text = XPONTO(_listIndex)
		TXTSITUACAO.Text = XSITUACAO(_listIndex)
		TXTCONFRONTANTE.Text = XCONFRONTA(_listIndex)

		' Filling the text boxes can fire their handlers, which rebuild and clear the list, so the
		' row is selected again here.
		LBPONTOS.SelectedIndex = _listIndex  'retoma selecao

	End Sub

	Private Sub LBPONTOS_ATUALIZA()
		Dim IR As Short
		Dim NPT As Short
		Dim XXV, XXP, XXD, XXZ, XXE, XXN, XXS, XXC, XXR As String

		LBPONTOS.Items.Clear()
		' Rows run from 0 to _pointCount - 1. With a count of zero, NPT is -1 and the list stays
		' empty.
		NPT = _pointCount - 1
		For IR = 0 To NPT 'Formata
			XXV = XVERTICE(IR).PadLeft(4, "."c) & " |" ' 4 = Max Composicao de "Num Site + Num Ponto"
			XXP = XPONTO(IR).PadLeft(12, " "c) & " |" ' 12 = Max Composicao de "Prefixo + Num Ponto"
			' Blank distances and coordinates are replaced with "0" in the arrays themselves, so a
			' rebuild also changes the stored data.
			If (XDISTANCIA(IR) = "") Then XDISTANCIA(IR) = "0"
			' CONVSTRMIL renders the value at the chosen precision, and the result is
			' right-aligned in 8 columns so the rows line up in the list box.
			XXD = CONVSTRMIL(XDISTANCIA(IR), _distanceDecimals).PadLeft(8, " "c) & " |"
			XXZ = XAZIMUTE(IR).PadLeft(11, " "c) & "| "
			If (XCOORDX(IR) = "") Then XCOORDX(IR) = "0"
			XXE = CONVSTRMIL(XCOORDX(IR), _coordinateDecimals).PadLeft(10, " "c) & " |"
			If (XCOORDY(IR) = "") Then XCOORDY(IR) = "0"
			XXN = CONVSTRMIL(XCOORDY(IR), _coordinateDecimals).PadLeft(10, " "c) & " |"
			' Text is cut to 31 characters and padded with dots, so "Divisa" becomes "Divisa"
			' followed by 25 dots.
			XXS = Mid(XSITUACAO(IR), 1, 31).PadRight(31, "."c) & " |" ' 31 = Max Str Situando
			XXC = Mid(XCONFRONTA(IR), 1, 31).PadRight(31, "."c) ' 31 = Max Str Confronta

			XXR = XXV & XXP & XXD & XXZ & XXE & XXN & XXC
			LBPONTOS.Items.Add(XXR)
		Next

		' A cursor of 0 is not reselected after the rebuild, so the first row is left unselected.
		If Val((_listIndex)) = 0 Then
		Else
			LBPONTOS.SelectedIndex = _listIndex
		End If


	End Sub

	Private Sub TXTPONTO_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles TXTPONTO.TextChanged
		' Every keystroke stores the text into row _listIndex and rebuilds the whole list.
		XPONTO(_listIndex) = TXTPONTO.Text
		LBPONTOS_ATUALIZA()

	End Sub

	Private Sub TXTSITUACAO_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles TXTSITUACAO.TextChanged
		XSITUACAO(_listIndex) = TXTSITUACAO.Text
		LBPONTOS_ATUALIZA()

	End Sub

	Private Sub TXTCONFRONTANTE_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles TXTCONFRONTANTE.TextChanged
		XCONFRONTA(_listIndex) = TXTCONFRONTANTE.Text
		LBPONTOS_ATUALIZA()

	End Sub

	Private Sub CMDNOVODADOS_Click(sender As Object, e As EventArgs) Handles CMDNOVODADOS.Click
		' The current values are stored first. The file name is then cleared, and the MLUREG key
		' is deleted and recreated with only these five values before SUB_MEMORIAL_LE_VAR runs, so
		' any other values under that key are gone.
		SUB_MEMORIAL_GR_VAR()
		VSXMEARQ = ""
		NOMEARQ = VSXMEARQ
		' The key must already exist, because the one-argument DeleteSubKeyTree raises an
		' exception when the subkey is absent.
		My.Computer.Registry.CurrentUser.DeleteSubKeyTree(MLUREG)
		My.Computer.Registry.CurrentUser.CreateSubKey(MLUREG)
		K_MLUREG = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(MLUREG, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
		K_MLUREG.SetValue("VSXMEARQ", VSXMEARQ, Microsoft.Win32.RegistryValueKind.String)
		K_MLUREG.SetValue("VSXIDE", VSXIDE, Microsoft.Win32.RegistryValueKind.String)
		K_MLUREG.SetValue("VSXIDEV", VSXIDEV, Microsoft.Win32.RegistryValueKind.String)
		K_MLUREG.SetValue("VSXDRV", VSXDRV, Microsoft.Win32.RegistryValueKind.String)
		K_MLUREG.SetValue("VSXDRVT", VSXDRVT, Microsoft.Win32.RegistryValueKind.String)
		K_MLUREG.Close()
		_listIndex = 0
		SUB_MEMORIAL_LE_VAR()

		MsgBox("NOVOS DADOS COM SUCESSO!")

	End Sub

	Private Sub CMDABRIRDADOS_Click(eventSender As Object, eventArgs As EventArgs) Handles CMDABRIRDADOS.Click
		OpenFileDialog1.CheckFileExists = True
		OpenFileDialog1.ReadOnlyChecked = True
		OpenFileDialog1.Title = "Selecione Arquivo de Memorial.."
		' The dialog starts at the current file name. Cancelling exits before NOMEARQ, the title
		' or VSXMEARQ change, so nothing is loaded.
		OpenFileDialog1.FileName = NOMEARQ
		OpenFileDialog1.DefaultExt = "MEM"
		OpenFileDialog1.Filter = "Arquivo de Memorial (*.MEM) |*.MEM"
		If OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
		NOMEARQ = OpenFileDialog1.FileName
		Me.Text = NOMEARQ
		VSXMEARQ = NOMEARQ

		' NOMEARQ, the window title and VSXMEARQ all hold the chosen path by the time
		' SUB_LERDADOSX runs.
		SUB_LERDADOSX()
	End Sub


	Private Sub CMDSELECIONARPOLILINHA_Click(eventSender As Object, eventArgs As EventArgs) Handles CMDSELECIONARPOLILINHA.Click

		' VIXTIPO is set before SUB_MEMORIAL_GR_VAR runs and the form closes. The action buttons
		' differ only in this code: 2 here, then 6, 4, 5, 7, 8, 9 and 0 below.
		VIXTIPO = 2

		SUB_MEMORIAL_GR_VAR()
		Me.Close()

	End Sub

	Private Sub CMDSALVARDADOS_Click(eventSender As Object, eventArgs As EventArgs) Handles CMDSALVARDADOS.Click
		Dim VLXX02 As String

		SaveFileDialog1.Title = "Selecione Arquivo de Memorial..."
		SaveFileDialog1.Filter = "Arquivo de Memorial (*.MEM) |*.MEM"

		'SELECAO DE MODELO
		VLXX02 = Trim(Mid(ComboBox10.Text, 1, 12))
		' For MODELO-5 the suggested name is built from VSXARQD, the block and the lot. VSXARQD
		' "BASE", TXT15 "3" and TXT02 "12" give "BASE-Q3_L12.MEM".
		If VLXX02 = "MODELO-5" Then
			SaveFileDialog1.FileName = VSXARQD + "-Q" + TXT15.Text + "_L" + TXT02.Text + ".MEM"
		Else
			SaveFileDialog1.FileName = NOMEARQ
		End If

		' Cancelling leaves the file name, title and data unchanged.
		If SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

		NOMEARQ = SaveFileDialog1.FileName
		Me.Text = NOMEARQ
		VSXMEARQ = NOMEARQ

		SUB_GRAVARDADOSX()
	End Sub


	Private Sub CMDINSERIRFORMATO_Click(eventSender As Object, eventArgs As EventArgs) Handles CMDINSERIRFORMATO.Click
		VIXTIPO = 6

		SUB_MEMORIAL_GR_VAR()
		Me.Close()

	End Sub

	Private Sub CMDQUADROANALITICO_Click(eventSender As Object, eventArgs As EventArgs) Handles CMDQUADROANALITICO.Click
		VIXTIPO = 4


		SUB_MEMORIAL_GR_VAR()
		Me.Close()


	End Sub

	Private Sub CMDGERARMEMORIALDOCLSP_Click(eventSender As Object, eventArgs As EventArgs) Handles CMDGERARMEMORIALDOCLSP.Click
		VIXTIPO = 5

		SUB_MEMORIAL_GR_VAR()
		Me.Close()

	End Sub

	Private Sub CMDVIDEOA_Click(sender As Object, e As EventArgs) Handles ViewAButton.Click
		VIXTIPO = 7

		SUB_MEMORIAL_GR_VAR()

		Me.Close()

	End Sub

	Private Sub CMDSELECIONARLIMITES_Click(sender As Object, e As EventArgs) Handles CMDSELECIONARLIMITES.Click
		VIXTIPO = 8

		SUB_MEMORIAL_GR_VAR()

		Me.Close()

	End Sub

	Private Sub CMDEXPORTAXLS_Click(sender As Object, e As EventArgs)
		VIXTIPO = 9

		SUB_MEMORIAL_GR_VAR()

		Me.Close()

	End Sub

	Private Sub CMDSAIR_Click(eventSender As Object, eventArgs As EventArgs) Handles ExitButton.Click
		VIXTIPO = 0

		' When FLAGOK is true the full state is stored. Otherwise only VIXTIPO, here 0, is written
		' as a DWord into the existing MLUREG key, and the key's other values are left as they
		' were.
		If FLAGOK Then
			SUB_MEMORIAL_GR_VAR()
		Else
			K_MLUREG = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(MLUREG, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
			K_MLUREG.SetValue("VIXTIPO", VIXTIPO, Microsoft.Win32.RegistryValueKind.DWord)
			K_MLUREG.Close()
		End If

		Me.Close()
	End Sub

End Class
