' Event handlers for the memorial form, which edits survey points held in parallel arrays indexed
' by SelectedPointIndex. Selecting a list row copies that point into the edit boxes; each box's
' TextChanged writes back into the same index and rebuilds every fixed-width list row through
' LBPONTOS_ATUALIZA. Most command buttons set an action code in VIXTIPO, call SUB_MEMORIAL_GR_VAR
' and close the form. The new, open and save buttons reset registry state or read and write .MEM
' files, and loading picks a reader by the file's header line.
Imports Microsoft.Win32


Partial Public Class FormMEMORIALGERAL
	Inherits Form
#Region "Form Dependent Code"

	Private Sub TXT06_TextChanged(sender As Object, e As EventArgs) Handles TXT06.TextChanged
		' Only warns and refocuses; the comma stays in the text, and values are expected to use a
		' period as the decimal separator.
		If TXT06.Text.Contains(",") Then
			TXT06.Focus()
			MsgBox("*** Use "".""" & " e não ""," & """!" & " ***")
		End If
	End Sub

	Private Sub LBPONTOS_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBPONTOS.SelectedIndexChanged
		' The three combo lists are refilled from their source arrays on every selection change.
		ComboBox1.Items.Clear()
		ComboBox1.Items.AddRange(XLPONTO)
		ComboBox2.Items.Clear()
		ComboBox2.Items.AddRange(_listSituations)
		ComboBox33.Items.Clear()
		ComboBox33.Items.AddRange(XLCONFRO)

		' The index must be stored before the text boxes are filled, because their TextChanged
		' handlers write into the arrays at SelectedPointIndex and rebuild the list.
		SelectedPointIndex = Me.LBPONTOS.SelectedIndex

		TXTPONTO.Text = XPONTO(SelectedPointIndex)
		TXTSITUACAO.Text = XSITUACAO(SelectedPointIndex)
		CoordZTextBox.Text = _coordZ(SelectedPointIndex)
		TXTCONFRONTANTE.Text = XCONFRONTA(SelectedPointIndex)

		' Reselects the row, since each rebuild clears the items and LBPONTOS_ATUALIZA does not
		' restore index 0.
		LBPONTOS.SelectedIndex = SelectedPointIndex
	End Sub

	''' <summary>
	''' Rows are rebuilt from scratch for indices 0 to _pointCount - 1, with columns for vertex,
	''' point, distance, azimuth, X, Y, Z and confrontante; vertex "3" becomes "...3 |".
	''' </summary>
	Private Sub LBPONTOS_ATUALIZA()
		LBPONTOS.Items.Clear()

		Dim I As Integer, LLMEM As String
		Dim XXXV As String, XXXP As String, XXXD As String, XXXA As String, XXXX As String, XXXY As String, XXXS As String, XXXC As String, XXXZ As String
		For I = 0 To _pointCount - 1
			XXXV = XVERTICE(I).PadLeft(4, "."c) & " |"
			XXXP = XPONTO(I).PadLeft(12, " "c) & " |"

			' A blank distance is written back into the array as "0", so after any rebuild it is
			' stored as zero rather than empty. X and Y below follow the same rule.
			If XDISTANCIA(I) = "" Then
				XDISTANCIA(I) = "0"
			End If
			XXXD = CONVSTRMIL(XDISTANCIA(I), NCDD).PadLeft(8, " "c) & " |"

			If XCOORDX(I) = "" Then XCOORDX(I) = "0"
			XXXX = CONVSTRMIL(XCOORDX(I), NCDC).PadLeft(10, " "c) & " |"
			If XCOORDY(I) = "" Then XCOORDY(I) = "0"
			XXXY = CONVSTRMIL(XCOORDY(I), NCDC).PadLeft(10, " "c) & " |"

			' The azimuth is recomputed and stored for every point on each rebuild. Its column
			' widens by NCDA.
			XAZIMUTE(I) = ComputeAzimuth(I)
			XXXA = XAZIMUTE(I).PadLeft(11 + NCDA, " "c) & "| "

			' Mid keeps at most 31 characters and the rest is padded with dots, so "Marco" becomes
			' "Marco" followed by 26 dots.
			XXXS = Mid(XSITUACAO(I), 1, 31).PadRight(31, "."c) & " |"
			XXXC = XCONFRONTA(I)

			' A blank Z shows a dotted placeholder and, unlike X and Y, stays empty in the array.
			If _coordZ(I) = "" Then
				XXXZ = "........|"
			Else
				XXXZ = CONVSTRMIL(_coordZ(I), NCDC).PadLeft(8, " "c) & " |"
			End If

			LLMEM = XXXV & XXXP & XXXD & XXXA & XXXX & XXXY & XXXZ & XXXC
			LBPONTOS.Items.Add(LLMEM)
		Next I

		' Index 0 is skipped here; LBPONTOS_SelectedIndexChanged reselects that case itself.
		If Val(SelectedPointIndex) <> 0 Then LBPONTOS.SelectedIndex = SelectedPointIndex
	End Sub

	Private Sub TXTPONTO_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTPONTO.TextChanged
		' Each keystroke updates the selected point and rebuilds the whole list.
		XPONTO(SelectedPointIndex) = TXTPONTO.Text
		LBPONTOS_ATUALIZA()
	End Sub

	Private Sub TXTSITUACAO_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTSITUACAO.TextChanged
		XSITUACAO(SelectedPointIndex) = TXTSITUACAO.Text
		LBPONTOS_ATUALIZA()
	End Sub

	Private Sub TXTCOORDZ_TextChanged(sender As Object, e As EventArgs) Handles CoordZTextBox.TextChanged
		_coordZ(SelectedPointIndex) = CoordZTextBox.Text
		LBPONTOS_ATUALIZA()
	End Sub

	Private Sub TXTCONFRONTANTE_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTCONFRONTANTE.TextChanged
		XCONFRONTA(SelectedPointIndex) = TXTCONFRONTANTE.Text
		LBPONTOS_ATUALIZA()
	End Sub

	Private Sub CMDNOVODADOS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDNOVODADOS.Click

		' SUB_MEMORIAL_GR_VAR runs before the registry key is deleted.
		SUB_MEMORIAL_GR_VAR()

		MemorialFileName = ""
		' DeleteSubKeyTree throws if the key is absent. The key is recreated holding only an empty
		' file name and the IDE and driver values, then SUB_MEMORIAL_LE_VAR reads back from it
		' with index 0.
		My.Computer.Registry.CurrentUser.DeleteSubKeyTree(MGEREG)
		My.Computer.Registry.CurrentUser.CreateSubKey(MGEREG)
		K_MGEREG = Registry.CurrentUser.OpenSubKey(MGEREG, RegistryKeyPermissionCheck.ReadWriteSubTree)
		K_MGEREG.SetValue("VSXMEARQ", MemorialFileName, RegistryValueKind.String)
		K_MGEREG.SetValue("VSXIDE", IdeName, RegistryValueKind.String)
		K_MGEREG.SetValue("VSXIDEV", IdeVersion, RegistryValueKind.String)
		K_MGEREG.SetValue("VSXDRV", DriverName, RegistryValueKind.String)
		K_MGEREG.Close()
		SelectedPointIndex = 0
		SUB_MEMORIAL_LE_VAR()

		MsgBox("NOVOS DADOS COM SUCESSO!")
	End Sub

	Private Sub CMDABRIRDADOS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CMDABRIRDADOS.Click
		SUB_MEMORIAL_GR_VAR()

		OpenFileDialog1.CheckFileExists = True
		OpenFileDialog1.ReadOnlyChecked = True
		OpenFileDialog1.Title = "Selecione Arquivo de Memorial.."
		OpenFileDialog1.FileName = NOMEARQ
		OpenFileDialog1.DefaultExt = "MEM"
		OpenFileDialog1.Filter = "Arquivo de Memorial (*.MEM) |*.MEM"
		' On cancel, SUB_MEMORIAL_GR_VAR has already run but the file name and title are left
		' unchanged.
		If OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
		NOMEARQ = OpenFileDialog1.FileName
		Me.Text = NOMEARQ
		MemorialFileName = NOMEARQ

		LoadMemorialData()
	End Sub

	Private Sub CMDSELECIONARPOLILINHA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CMDSELECIONARPOLILINHA.Click
		' Action codes set by the buttons are 2, 3, 4, 51, 52, 6, 8 and 9, and each follows the
		' same pattern.
		VIXTIPO = 2
		SUB_MEMORIAL_GR_VAR()
		Me.Close()
	End Sub

	Private Sub CMDSALVARDADOS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CMDSALVARDADOS.Click
		SaveFileDialog1.Title = "Selecione Arquivo de Memorial..."
		SaveFileDialog1.Filter = "Arquivo de Memorial (*.MEM) |*.MEM"
		SaveFileDialog1.FileName = NOMEARQ
		' The chosen name is stored before SUB_MEMORIAL_GR_VAR and SUB_GRAVARDADOSX run.
		If SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
		NOMEARQ = SaveFileDialog1.FileName
		Me.Text = NOMEARQ
		MemorialFileName = NOMEARQ

		SUB_MEMORIAL_GR_VAR()

		SUB_GRAVARDADOSX()
	End Sub

	Private Sub CMDVIDEOAULAS_Click(sender As Object, e As EventArgs) Handles CMDVIDEOAULAS.Click
		VIXTIPO = 3

		SUB_MEMORIAL_GR_VAR()
		Me.Close()
	End Sub

	Private Sub CMDQUADROANALITICO_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CMDQUADROANALITICO.Click
		VIXTIPO = 4
		SUB_MEMORIAL_GR_VAR()
		Me.Close()
	End Sub

	Private Sub CMDGERARMEMORIALDOC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CMDGERARMEMORIALDOC.Click
		VIXTIPO = 51
		SUB_MEMORIAL_GR_VAR()
		Me.Close()
	End Sub

	Private Sub CMDGERARMEMORIALRTF_Click(sender As Object, e As EventArgs) Handles CMDGERARMEMORIALRTF.Click
		VIXTIPO = 52
		SUB_MEMORIAL_GR_VAR()
		Me.Close()
	End Sub

	Private Sub CMDINSERIRFORMATO_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CMDINSERIRFORMATO.Click
		VIXTIPO = 6
		SUB_MEMORIAL_GR_VAR()
		Me.Close()
	End Sub

	Private Sub CMDSELECIONARLIMITES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMDSELECIONARLIMITES.Click
		VIXTIPO = 8
		SUB_MEMORIAL_GR_VAR()
		Me.Close()
	End Sub

	Private Sub CMDEXPORTAXLS_Click(sender As Object, e As EventArgs)
		VIXTIPO = 9

		SUB_MEMORIAL_GR_VAR()
		Me.Close()
	End Sub

	Private Sub CMDSAIR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CMDSAIR.Click
		VIXTIPO = 0

		' When FLAGOK is False, only VIXTIPO = 0 is written, as a DWord, directly into the key.
		If FLAGOK = True Then
			SUB_MEMORIAL_GR_VAR()
		Else
			K_MGEREG = Registry.CurrentUser.OpenSubKey(MGEREG, RegistryKeyPermissionCheck.ReadWriteSubTree)
			K_MGEREG.SetValue("VIXTIPO", VIXTIPO, RegistryValueKind.DWord)
			K_MGEREG.Close()
		End If

		Me.Close()
	End Sub

	Private Sub LoadMemorialData()
		If System.IO.File.Exists(NOMEARQ) = False Then
			Exit Sub
		End If

		' File number 2 is shared with the reader routines, which continue after the header line
		' read here.
		FileOpen(2, NOMEARQ, OpenMode.Input)

		Try
			'LER DADOS DO CABEÇALHO
			Text01 = LineInput(2)

			' Headers "00**", "00**I", "00**G", "00**U" and "00**GERAL" use LER_DADOSX_NOVO, and
			' "00**INCRA" uses LER_DADOSX_INCRA.
			If Text01 = "00**" Or Text01 = "00**I" Or Text01 = "00**G" Or Text01 = "00**U" Or Text01 = "00**GERAL" Then

				If Text01 = "00**" Or Text01 = "00**I" Then MsgBox("ARQUIVO MEMORIAL INCRA")
				If Text01 = "00**U" Then MsgBox("ARQUIVO MEMORIAL URBANO")

				LER_DADOSX_NOVO()

			ElseIf Text01 = "00**INCRA" Then

				MsgBox("ARQUIVO MEMORIAL INCRA. SOMENTE PONTOS SERÃO LIDOS!")

				LER_DADOSX_INCRA()

			Else
				' Any other header loses its first three characters before LER_DADOSX_VELHO, so
				' "01*ABC" leaves "ABC" in Text01.
				Text01 = Mid(Text01, 4)
				LER_DADOSX_VELHO()
			End If

		Catch

			' Any exception from the readers ends up here. FileClose sits after the Try block, so
			' it runs on success or failure.
			Dim MSG As String = "*** NÃO FOI POSSIVEL LER O ARQUIVO. ***"
			MessageBox.Show(MSG, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

		End Try

		FileClose(2)
	End Sub
#End Region

End Class
