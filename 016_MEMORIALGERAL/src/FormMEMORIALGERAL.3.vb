' Sets up the memorial form: on load it fills the option arrays and combo boxes with fixed lists
' and default choices, then calls SUB_MEMORIAL_LE_VAR and snapshots every top-level control's
' bounds. The resize handler scales controls against that snapshot. The combo box handlers turn
' the selected index into shared state (XDATUM/IDATUM, the NCD* decimal counts, point names in
' XPONTO) and refresh the point list, and in some cases the perimeter. CtrlPos is shared between
' RESIZEFORM and the Resize handler, so the snapshot must exist before scaling means anything.
Option Strict Off
Option Explicit On

Imports GrxCAD.EditorInput
Imports GrxCAD.DatabaseServices
Imports GrxCAD.ApplicationServices
Imports GrxCAD.Runtime
Imports GrxCAD.Geometry
Imports System.Threading.Thread

Partial Public Class FormMEMORIALGERAL
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

	''' <summary>
	''' Fills every option list and default, then restores saved settings, and only then records the
	''' layout.
	''' </summary>
	Private Sub FormMEMORIALGERAL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		XFLAGVERIFICA = True

		' Only the first character of each entry is used: ComboBox1_TextChanged takes it as the
		' prefix letter of the selected point's name, so the letters must stay distinct.
		XLPONTO(0) = "M-Marco"
		XLPONTO(1) = "P-Ponto"
		XLPONTO(2) = "V-Vertice"
		XLPONTO(3) = "O-Paralelo"
		XLPONTO(4) = "R-Registro"

		' These labels line up index by index with SituationTexts. ComboBox2_TextChanged copies
		' SituationTexts by the selected index, so reordering one array without the other inserts
		' the wrong phrase.
		_listSituations(0) = "Estrada"
		_listSituations(1) = "Corrego"
		_listSituations(2) = "Fazenda"
		_listSituations(3) = "Propriedade"
		_listSituations(4) = "Propriedade e Propriedade"
		_listSituations(5) = "Outros"

		' The XXXX, YYYYY, ZZZ and FULANOXXXX parts are template text copied into TXTSITUACAO for
		' the user to overwrite. The leading and trailing spaces let the phrase be spliced into a
		' sentence.
		SituationTexts(0) = " no limite da faixa de domínio da Estrada XXXX, que liga XXXX e YYYYY "
		SituationTexts(1) = " na margem esquerda do Córrego XXXX "
		SituationTexts(2) = " na divisa da Fazenda XXXX, código do imovel ZZZ "
		SituationTexts(3) = " nos limites da propriedade de FULANOXXXX  "
		SituationTexts(4) = " nos limites da propriedade de FULANOXXXX e nos limites da propriedade de CICRANOYYYY "
		SituationTexts(5) = " na XXXXXXX "

		' XLCONFRO and XLCONFROX are paired by index, like the situation arrays. Unlike them they
		' have five entries, with no combined two-property case.
		XLCONFRO(0) = "Estrada"
		XLCONFRO(1) = "Corrego"
		XLCONFRO(2) = "Fazenda"
		XLCONFRO(3) = "Propriedade"
		XLCONFRO(4) = "Outros"

		XLCONFROX(0) = " pelo limite da faixa de domínio da Estrada XXXX "
		XLCONFROX(1) = " pelo referido córrego a montante "
		XLCONFROX(2) = " confrontando com a Fazenda XXXX "
		XLCONFROX(3) = " confrontando com a propriedade de FULANOXXX "
		XLCONFROX(4) = " confrontando com XXXXXXX "

		XLDATUM(0) = "SAD-69"
		XLDATUM(1) = "Córrego Alegre"
		XLDATUM(2) = "WGS-84"
		XLDATUM(3) = "SIRGAS2000"

		' Index 3 makes SIRGAS2000 the default datum. IDATUM and XDATUM are set together here and
		' in ComboBox7_SelectedIndexChanged, so they always describe the same entry.
		IDATUM = 3
		ComboBox7.Items.AddRange(XLDATUM)
		ComboBox7.Text = XLDATUM(IDATUM)
		XDATUM = XLDATUM(IDATUM)

		MeridianCodes(0) = "33"
		MeridianCodes(1) = "39"
		MeridianCodes(2) = "45"
		MeridianCodes(3) = "51"
		MeridianCodes(4) = "57"
		MeridianCodes(5) = "63"
		MeridianCodes(6) = "69"
		MeridianCodes(7) = "75"
		ComboBox4.Items.AddRange(MeridianCodes)
		ComboBox4.Text = "51"


		ComboBox3.Text = "S"


		' Scale values are held as text. The default 2000 is set through Text and is also the
		' fallback applied further down.
		XLESC(0) = "100"
		XLESC(1) = "125"
		XLESC(2) = "200"
		XLESC(3) = "250"
		XLESC(4) = "500"
		XLESC(5) = "750"
		XLESC(6) = "1000"
		XLESC(7) = "1250"
		XLESC(8) = "2000"
		XLESC(9) = "2500"
		XLESC(10) = "5000"
		XLESC(11) = "7500"
		XLESC(12) = "10000"
		XLESC(13) = "12500"
		XLESC(14) = "15000"
		XLESC(15) = "20000"
		XLESC(16) = "25000"
		XLESC(17) = "50000"
		XLESC(18) = "75000"
		XLESC(19) = "100000"
		ComboBox5.Items.AddRange(XLESC)
		ComboBox5.Text = "2000"


		PaperFormats(0) = "A0"
		PaperFormats(1) = "A1"
		PaperFormats(2) = "A1-SC"
		PaperFormats(3) = "A2"
		PaperFormats(4) = "A3"
		PaperFormats(5) = "A4"
		ComboBox6.Items.AddRange(PaperFormats)
		ComboBox6.Text = "A0"

		' This list starts at "-1", so each item's value is its index minus one.
		' ComboBox11_SelectedIndexChanged relies on that offset: choosing "2" (index 3) gives NCDA
		' = 2. The other decimal lists start at "0", so their index equals their value.
		NumDecimalsAOptions(0) = "-1"
		NumDecimalsAOptions(1) = "0"
		NumDecimalsAOptions(2) = "1"
		NumDecimalsAOptions(3) = "2"
		NumDecimalsAOptions(4) = "3"
		NumDecimalsAOptions(5) = "4"
		ComboBox11.Items.AddRange(NumDecimalsAOptions)
		ComboBox11.Text = "0"

		NumDecimalsDOptions(0) = "0"
		NumDecimalsDOptions(1) = "1"
		NumDecimalsDOptions(2) = "2"
		NumDecimalsDOptions(3) = "3"
		NumDecimalsDOptions(4) = "4"
		ComboBox8.Items.AddRange(NumDecimalsDOptions)
		ComboBox8.Text = "3"

		NumDecimalsCOptions(0) = "0"
		NumDecimalsCOptions(1) = "1"
		NumDecimalsCOptions(2) = "2"
		NumDecimalsCOptions(3) = "3"
		NumDecimalsCOptions(4) = "4"
		NumDecimalsCOptions(5) = "5"
		NumDecimalsCOptions(6) = "6"
		ComboBox9.Items.AddRange(NumDecimalsCOptions)
		ComboBox9.Text = "3"

		NumDecimalsGOptions(0) = "0"
		NumDecimalsGOptions(1) = "1"
		NumDecimalsGOptions(2) = "2"
		NumDecimalsGOptions(3) = "3"
		NumDecimalsGOptions(4) = "4"
		NumDecimalsGOptions(5) = "5"
		NumDecimalsGOptions(6) = "6"
		ComboBox14.Items.AddRange(NumDecimalsGOptions)
		ComboBox14.Text = "0"


		' Each code is padded to 12 characters before the "-" description, so the descriptions
		' line up in the drop-down; keep the same width when adding models.
		MemorialModels(0) = "USUARIO-MOD -<Modelo Definido e Selecionado pelo Usuario>"
		MemorialModels(1) = "NBR-17047   " + "-Vertice/Latitude/Longitude/Confrontante/Distancia/Complemento"
		MemorialModels(2) = "GERAL-1     " + "-Confrontante/Azimute/Distancia/Ponto/UTM N,E"
		MemorialModels(3) = "GERAL-2     " + "-Confrontante/Azimute/Distancia/Marco"
		MemorialModels(4) = "GERAL-3     " + "-Confrontante/Azimute/Distancia/Ponto/UTM N,E"
		MemorialModels(5) = "GERAL-4     " + "-Azimute/Distancia/Quadrante/Confrontante/Vertice/UTM N,E"
		MemorialModels(6) = "GERAL-5     " + "-Confrontante/Distancia/Ponto/UTM N,E"
		MemorialModels(7) = "GERAL-6     " + "-Confrontante/Azimute/Distancia/Vertice/TPL Y,X"
		MemorialModels(8) = "GERAL-7     " + "-Vertice/UTM:N,E/GEO:LON,LAT/Azimute/Rumo/Distancia/Confrontante"
		MemorialModels(9) = "GERAL-8     " + "-Limites,Confrontante/Azimute/Distancia/Vertice/UTM:N,E"
		MemorialModels(10) = "GERAL-GO    " + "-Confrontante/Azimute/Distancia/Vertice/UTM N,E"
		MemorialModels(11) = "GERAL-RS    " + "-Deflexão/Azimute/Distancia/Ponto/Confrontante/UTM N,E"
		MemorialModels(12) = "GERAL-SC    " + "-NBR-17047 + DESCRITIVO"
		MemorialModels(13) = "GERAL-TM-POA" + "-Confrontante/Distancia/Azimute/Vertice/UTM N,E"

		MemorialModels(14) = "ANEEL-DUP  " + " -Vertice/UTM N,E/Confrontante/Azimute/Distancia"
		MemorialModels(15) = "CARTORIO-BA1" + "-Limites,Confrontante/Quadrante/Azimute/Distancia/Vertice/UTM:N,E"
		MemorialModels(16) = "CARTORIO-BA2" + "-Confrontante/Azimute/Distancia/Vertice/UTM:E,N"
		MemorialModels(17) = "CARTORIO-CE " + "-Limites,Confrontante/Azimute/Distancia/Marco/UTM:E,N"
		MemorialModels(18) = "CARTORIO-MA " + "-Limites,Confrontante/Azimute/Distancia/Marco/UTM:E,N"
		MemorialModels(19) = "CARTORIO-MG " + "-Confrontante/Quadrante/Azimute/Distancia/Vertice/UTM:N,E"
		MemorialModels(20) = "CARTORIO-PA " + "-Limites,Confrontante/Azimute/Distancia/Marco/UTM:E,N"
		MemorialModels(21) = "CARTORIO-PI " + "-Limites,Confrontante/Azimute/Distancia/Vertice/UTM:N,E"
		MemorialModels(22) = "CARTORIO-SC1" + "-Limites,Confrontante/Distancia/Vertice/UTM:N,E"
		MemorialModels(23) = "CARTORIO-SC2" + "-Azimute/Distancia/Vertice/UTM:N,E/GEO:LAT,LON/Confrontante"
		MemorialModels(24) = "CARTORIO-SP1" + "-Confrontante/Azimute/Distancia/Vertice/GEO:LON,LAT"
		MemorialModels(25) = "CARTORIO-SP2" + "-Confrontante/Distancia/Azimute/Vertice/UTM:N,E/GEO:LAT,LON"
		MemorialModels(26) = "CARTORIO-SP3" + "-Deflexão/Confrontante/Distancia/Azimute/Marco/UTM:N,E/GEO:LAT,LON"
		MemorialModels(27) = "CARTORIO-SP4" + "-Azimute/Distancia/Confrontante/Ponto/UTM N,E"
		MemorialModels(28) = "CARTORIO-RN " + "-Limites,Confrontante/Azimute/Distancia/Vertice/UTM:N,E"
		MemorialModels(29) = "CARTORIO-RO " + "-Limites,Confrontante/Azimute/Distancia/Vertice/UTM:N,E"

		MemorialModels(30) = "DER-PR      " + "-Rumo/Distancia/Marco/Confrontante"
		MemorialModels(31) = "DNIT        " + "-Confrontante/Azimute/Distancia/Vertice/UTM;N,E"
		MemorialModels(32) = "DNIT-BA     " + "-Limites,Confrontante/Quadrante/Azimute/Distancia/Ponto/UTM:N,E"
		MemorialModels(33) = "LT-COELBA   " + "-Limites,Confrontante/Azimute/Distancia/Ponto/UTM:E,N"

		MemorialModels(34) = "SIMPLES-1   " + "-Azimute/Distancia/Vertice/...Confrontantes"
		MemorialModels(35) = "SIMPLES-2   " + "-Azimute/Distancia/Vertice/...Confrontantes/...Declaração Limites"
		MemorialModels(36) = "SIMPLES-3   " + "-Azimute/Distancia/Confrontante/Ponto"
		MemorialModels(37) = "SIMPLES-DF  " + "-Azimute/Distancia(Kr)/Vertice/UTM:N,E"
		MemorialModels(38) = "SIMPLES-MG  " + "-+Confrontante/Azimute/Distancia/Vertice/UTM:N,E"
		MemorialModels(39) = "SIMPLES-PB  " + "-Vertice/UTM N,E/Confrontante/Azimute/Distancia"
		MemorialModels(40) = "SIMPLES-SC1 " + "-Vertice/Azimute/Angulo Interno/Distancia/Confrontante"
		MemorialModels(41) = "SIMPLES-SC2 " + "-Angulo Interno/Azimute/Distancia/Confrontante/Ponto/UTM:E,N"
		MemorialModels(42) = "SIMPLES-SC3 " + "-Angulo Interno/Azimute/Distancia/Confrontante/Ponto/UTM:E,N/...Anuências"
		MemorialModels(43) = "SIMPLES-SC4 " + "-Angulo Interno/Confrontante/Distancia/Ponto/UTM:E,N"
		MemorialModels(44) = "SIMPLES-SC5 " + "-Vertice/GEO:LON,LAT/Azimute/Angulo Interno/Distancia/Confrontante"
		MemorialModels(45) = "SIMPLES-SE  " + "-Deflexão/Ponto/Azimute/Distancia/Confrontante"
		MemorialModels(46) = "SIMPLES-SP1 " + "-Rumo/Distancia/Marco/Confrontante"
		MemorialModels(47) = "SIMPLES-SP2 " + "-Azimute/Distancia/Vertice/Confrontante"
		MemorialModels(48) = "SIMPLES-SP3A" + "-Deflexão/Azimute/Distancia/Ponto/UTM:N,E/Confrontante"
		MemorialModels(49) = "SIMPLES-SP3B" + "-Deflexão/Azimute/Distancia/Ponto/Confrontante"
		MemorialModels(50) = "SIMPLES-SP4A" + "-Deflexão/Angulo interno/Distancia/Ponto/UTM:N,E/Confrontante"
		MemorialModels(51) = "SIMPLES-SP4B" + "-Deflexão/Angulo interno/Distancia/Ponto/Confrontante"
		MemorialModels(52) = "SIMPLES-SP5 " + "-Deflexão/Confrontante/Azimute/Distancia/Vertice/UTM N,E"
		MemorialModels(53) = "SIMPLES-RO  " + "-Limites,Azimute/Distancia/Confrontante/Marco"
		MemorialModels(54) = "SIMPLES-RS1 " + "-Limites,Vertice/Confrontante/Extensão/Angulo interno"
		MemorialModels(55) = "SIMPLES-RS2 " + "-Deflexão/Angulo interno/Distancia/Confrontante/Ponto"
		MemorialModels(56) = "SIMPLES-RS3 " + "-Vertice/UTM:N,E/Azimute/Angulo Interno/Distancia/Confrontante"
		MemorialModels(57) = "SIMPLES-AM1 " + "-Limites,Azimute/Distancia/Confrontante/Vertice/UTM:N,E"
		MemorialModels(58) = "SIMPLES-AM2 " + "-Limite/Confrontante/PontoP/RTM:N,E/Azimute/Distancia//PontoC"

		MemorialModels(59) = "TABULAR-GEO " + "-Vertice/Geografica:LON,LAT/Azimute/Distancia/Confrontante"
		MemorialModels(60) = "TABULAR-UTM " + "-Vertice/UTM:N,E/Azimute/Distancia/Confrontante"
		MemorialModels(61) = "TABULAR-AM  " + "-Vertices/Distancia/Azimute/MC/UTM:E,N/Confrontante"


		MemorialModels(62) = "MEMO-2E     " + "-Vertice/UTM N,E/Azimute/Distancia/Confrontante"

		MemorialModels(63) = "*OUTROS*"
		ComboBox10.Items.AddRange(MemorialModels)
		ComboBox10.Text = "GERAL"

		If ComboBox5.Text = "" Then ComboBox5.Text = "2000"
		If ComboBox6.Text = "" Then ComboBox6.Text = "A0"
		If ComboBox10.Text = "" Then ComboBox10.Text = "GERAL"
		'------liga fonte-----
		Me.ComboBox12.Items.Clear()
		Me.ComboBox12.Items.Add("Arial")
		Me.ComboBox12.Items.Add("Arial Narrow")
		Me.ComboBox12.Items.Add("Calibri")
		Me.ComboBox12.Items.Add("Cambria")
		Me.ComboBox12.Items.Add("Courier New")
		Me.ComboBox12.Items.Add("Times New Roman")
		Me.ComboBox12.Items.Add("Lucida Sans")
		Me.ComboBox12.Items.Add("Romans")

		' The font list is fixed, but the displayed text comes from the shared FontName, so a name
		' outside the list can still appear.
		ComboBox12.Text = FontName

		VIXTIPO = 0
		' This runs after all the defaults above are assigned, so any values it restores replace
		' them rather than being overwritten by them.
		SUB_MEMORIAL_LE_VAR()

		ModMEMORIALGERAL.FLAGOK = True
		SetForegroundWindow(Me.Handle)

		' The snapshot is taken last, so it records the final layout. Until it runs, CtrlPos holds
		' no valid sizes for the Resize handler to scale from.
		RESIZEFORM()

	End Sub
	''' <summary>
	''' Scales every recorded control by the ratio of the current form size to the size saved in the
	''' last CtrlPos slot. Example: recorded width 800, current width 1000 gives 1.25, so a control
	''' recorded at Left 80, Width 200 becomes Left 100, Width 250.
	''' </summary>
	Private Sub FormMEMORIAL_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize

		' Errors are swallowed, for example when Resize fires before RESIZEFORM has filled
		' CtrlPos, or when a size assignment fails.
		On Error Resume Next

		Dim i As Integer
		Dim XCoef_Redim As Single
		Dim YCoef_Redim As Single

		XCoef_Redim = Me.Width / CtrlPos(UBound(CtrlPos)).Width
		YCoef_Redim = Me.Height / CtrlPos(UBound(CtrlPos)).Height

		' The loop stops at UBound - 1 because the last slot holds the form's own bounds, not a
		' control.
		For i = 0 To UBound(CtrlPos) - 1
			CtrlPos(i).Contrl.Left = CtrlPos(i).Left * XCoef_Redim
			CtrlPos(i).Contrl.Top = CtrlPos(i).Top * YCoef_Redim
			CtrlPos(i).Contrl.Width = CtrlPos(i).Width * XCoef_Redim
			CtrlPos(i).Contrl.Height = CtrlPos(i).Height * YCoef_Redim
		Next

	End Sub
	''' <summary>
	''' Records the original bounds of each control directly in Me.Controls. Controls nested inside
	''' containers are not listed, so they are not rescaled individually.
	''' </summary>
	Sub RESIZEFORM()

		' ReDim to Controls.Count gives Count + 1 slots (0 to Count): one per control plus a final
		' slot for the form.
		ReDim CtrlPos(Me.Controls.Count)

		Dim Ctrl As Control
		Dim i As Integer

		' i starts at 0 by default and advances once per control, filling slots 0 to Count - 1.
		For Each Ctrl In Me.Controls
			CtrlPos(i).Contrl = Ctrl
			CtrlPos(i).Left = Ctrl.Left
			CtrlPos(i).Top = Ctrl.Top
			CtrlPos(i).Width = Ctrl.Width
			CtrlPos(i).Height = Ctrl.Height

			i = i + 1
		Next

		' The form's size is stored last and serves as the reference dimensions for the scale
		' coefficients in the Resize handler.
		CtrlPos(UBound(CtrlPos)).Left = Me.Left
		CtrlPos(UBound(CtrlPos)).Top = Me.Top
		CtrlPos(UBound(CtrlPos)).Width = Me.Width
		CtrlPos(UBound(CtrlPos)).Height = Me.Height

	End Sub
	''' <summary>
	''' Replaces the first character of the selected point's name with the chosen type letter.
	''' Example: "P12" with "M-Marco" selected becomes "M12". The result is written back to XPONTO
	''' and the list is refreshed.
	''' </summary>
	Private Sub ComboBox1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox1.TextChanged
		Dim A As Integer
		Dim XIP As String
		A = Me.ComboBox1.SelectedIndex
		' SelectedIndex is -1 when nothing in the list is selected (for example typed text), so no
		' prefix is applied.
		If A < 0 Then Exit Sub
		XIP = Mid(XLPONTO(A), 1, 1)
		TXTPONTO.Text = XIP & Mid(TXTPONTO.Text, 2)
		XPONTO(SelectedPointIndex) = TXTPONTO.Text
		' XPONTO's first and last entries are kept identical: editing either one copies the new
		' name to the other.
		If SelectedPointIndex = 0 Then XPONTO(_pointCount - 1) = XPONTO(SelectedPointIndex)
		If SelectedPointIndex = (_pointCount - 1) Then XPONTO(0) = XPONTO(SelectedPointIndex)
		LBPONTOS_ATUALIZA()
	End Sub

	''' <summary>
	''' Selecting a situation replaces TXTSITUACAO's whole text with the template, discarding any
	''' edits already made there.
	''' </summary>
	Private Sub ComboBox2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox2.TextChanged
		Dim A As Integer
		A = Me.ComboBox2.SelectedIndex
		If A < 0 Then Exit Sub
		TXTSITUACAO.Text = SituationTexts(A)
	End Sub

	Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox3.SelectedIndexChanged
		Dim A As Integer
		A = ComboBox3.SelectedIndex
	End Sub

	''' <summary>
	''' Keeps the datum name and its index in step, so code reading either sees the same choice.
	''' </summary>
	Private Sub ComboBox7_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox7.SelectedIndexChanged
		Dim A As Integer
		A = ComboBox7.SelectedIndex
		XDATUM = XLDATUM(A)
		IDATUM = A
	End Sub

	''' <summary>
	''' Subtracts 1 to undo the "-1" first entry, so NCDA holds the chosen decimal count. Both the
	''' point list and the perimeter are recomputed, since both show values at this precision.
	''' </summary>
	Private Sub ComboBox11_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox11.SelectedIndexChanged
		NCDA = ComboBox11.SelectedIndex - 1
		LBPONTOS_ATUALIZA()
		SUB_PERIMETRO()
	End Sub

	''' <summary>
	''' The list starts at "0", so the index is the decimal count itself; the point list and the
	''' perimeter are both redrawn.
	''' </summary>
	Private Sub ComboBox8_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox8.SelectedIndexChanged
		NCDD = ComboBox8.SelectedIndex
		LBPONTOS_ATUALIZA()
		SUB_PERIMETRO()
	End Sub

	''' <summary>
	''' Only the point list is refreshed here; SUB_PERIMETRO is not called for this setting.
	''' </summary>
	Private Sub ComboBox9_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox9.SelectedIndexChanged
		NCDC = ComboBox9.SelectedIndex
		LBPONTOS_ATUALIZA()
	End Sub

	''' <summary>
	''' The value is only stored; nothing on the form is redrawn when it changes.
	''' </summary>
	Private Sub ComboBox14_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox14.SelectedIndexChanged
		NCDG = ComboBox14.SelectedIndex
	End Sub


End Class
