' Builds the memorial form's lookup tables when it loads and wires three combo boxes to the text
' boxes they fill. The load handler fills fixed arrays: point-type codes, situation and
' bordering-neighbour phrases, datums, central meridians, scales, sheet formats, two digit lists
' and memorial models. It loads several of these into combo boxes with defaults, then reads and
' writes the stored settings inside a Try that deletes the saved registry key if either step
' throws. The TextChanged handlers turn a combo's selected index into an index into the matching
' array. ComboBox1's handler also edits the shared XPONTO array at _listIndex, keeps the first and
' last points equal and refreshes the point list.
Partial Public Class FormMEMORIAL
    Inherits System.Windows.Forms.Form

    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Public WithEvents TXT74 As System.Windows.Forms.TextBox
    Public WithEvents AreaNoteLabel As System.Windows.Forms.Label
    Public WithEvents TXTCREA As System.Windows.Forms.TextBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents TXTTITULO As System.Windows.Forms.TextBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents TXTRESPONSAVEL As System.Windows.Forms.TextBox
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents CMDNOVODADOS As System.Windows.Forms.Button
    Public WithEvents TXT08 As System.Windows.Forms.TextBox
    Public WithEvents EntryEightLabel As System.Windows.Forms.Label
    Public WithEvents EntryEighteenLabel As System.Windows.Forms.Label
    Public WithEvents TXT18 As System.Windows.Forms.TextBox
    Public WithEvents EntrySeventeenLabel As System.Windows.Forms.Label
    Public WithEvents TXT17 As System.Windows.Forms.TextBox
    Public WithEvents EntrySixteenLabel As System.Windows.Forms.Label
    Public WithEvents TXT16 As System.Windows.Forms.TextBox
    Public WithEvents BlockLabel As System.Windows.Forms.Label
    Public WithEvents TXT15 As System.Windows.Forms.TextBox
    Public WithEvents TXT06 As System.Windows.Forms.TextBox
    Public WithEvents CountyLabel As System.Windows.Forms.Label
    Public WithEvents TXT44 As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents TXT43 As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents TXT09 As System.Windows.Forms.TextBox
    Public WithEvents EntryNineLabel As System.Windows.Forms.Label
    Public WithEvents EntryTenLabel As System.Windows.Forms.Label
    Public WithEvents TXT10 As System.Windows.Forms.TextBox
    Public WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Public WithEvents GRBOX1 As System.Windows.Forms.GroupBox
    Public WithEvents BackSideLabel As System.Windows.Forms.Label
    Public WithEvents BottomSideLabel As System.Windows.Forms.Label
    Public WithEvents TXT84 As System.Windows.Forms.TextBox
    Public WithEvents TXT83 As System.Windows.Forms.TextBox
    Public WithEvents EntryEightyTwoLabel As System.Windows.Forms.Label
    Public WithEvents TXT82 As System.Windows.Forms.TextBox
    Public WithEvents EntryEightyOneLabel As System.Windows.Forms.Label
    Public WithEvents TXT81 As System.Windows.Forms.TextBox
    Public WithEvents CMDSELECIONARLIMITES As System.Windows.Forms.Button
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents ViewAButton As System.Windows.Forms.Button

    Private Sub MEMORIALCAD_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        XFLAGVERIFICA = True

        ' ComboBox1_TextChanged uses ComboBox1.SelectedIndex to index this array and copies only
        ' the first character of the entry, so that combo's items must follow this order and each
        ' entry must start with its code letter.
        XLPONTO(0) = "M-Marco"
        XLPONTO(1) = "P-Ponto"
        XLPONTO(2) = "V-Vertice"
        XLPONTO(3) = "O-Paralelo"
        XLPONTO(4) = "R-Registro"

        _situationLabels(0) = "Estrada"
        _situationLabels(1) = "Corrego"
        _situationLabels(2) = "Fazenda"
        _situationLabels(3) = "Propriedade"
        _situationLabels(4) = "Propriedade e Propriedade"
        _situationLabels(5) = "Outros"

        ' Entry i is the phrase for _situationLabels(i). Both arrays have six entries and must
        ' keep the same order.
        _situationTexts(0) = " no limite da faixa de domínio da Estrada XXXX, que liga XXXX e YYYYY "
        _situationTexts(1) = " na margem esquerda do Córrego XXXX "
        _situationTexts(2) = " na divisa da Fazenda XXXX, código do imovel ZZZ "
        _situationTexts(3) = " nos limites da propriedade de FULANOXXXX  "
        _situationTexts(4) = " nos limites da propriedade de FULANOXXXX e nos limites da propriedade de CICRANOYYYY "
        _situationTexts(5) = " na XXXXXXX "


        ' Labels and phrases pair by index: XLCONFRO(i) names the neighbour type for XLCONFROX(i).
        ' ComboBox33's selected index goes straight into XLCONFROX, so its items must keep this
        ' five-entry order.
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

        ' Index 3 picks SIRGAS2000. The combo text and XDATUM are both taken from the same entry,
        ' so they agree when the form opens.
        IDATUM = 3

        ComboBox7.Items.AddRange(XLDATUM)
        ComboBox7.Text = XLDATUM(IDATUM)
        XDATUM = XLDATUM(IDATUM)

        ' The values step by 6 degrees, the width of a UTM zone; ComboBox3 holds the hemisphere
        ' letter, set to S below.
        _centralMeridians(0) = "33"
        _centralMeridians(1) = "39"
        _centralMeridians(2) = "45"
        _centralMeridians(3) = "51"
        _centralMeridians(4) = "57"
        _centralMeridians(5) = "63"
        _centralMeridians(6) = "69"
        _centralMeridians(7) = "75"

        ComboBox4.Items.AddRange(_centralMeridians)
        ' The default is set through Text, so it should be spelled exactly as one of the entries
        ' in _centralMeridians.
        ComboBox4.Text = "51"
        ComboBox3.Text = "S"

        ' The scale denominators are kept as strings in ascending order, and the default "2000"
        ' below matches XLESC(8) exactly.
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

        _formatLabels(0) = "A0"
        _formatLabels(1) = "A1"
        _formatLabels(2) = "A2"
        _formatLabels(3) = "A3"
        _formatLabels(4) = "A4"

        ComboBox6.Items.AddRange(_formatLabels)
        ComboBox6.Text = "A0"

        _ddCodeList(0) = "0"
        _ddCodeList(1) = "1"
        _ddCodeList(2) = "2"
        _ddCodeList(3) = "3"
        _ddCodeList(4) = "4"

        ComboBox8.Items.AddRange(_ddCodeList)
        ComboBox8.Text = "3"

        _dcCodeList(0) = "0"
        _dcCodeList(1) = "1"
        _dcCodeList(2) = "2"
        _dcCodeList(3) = "3"
        _dcCodeList(4) = "4"

        ComboBox9.Items.AddRange(_dcCodeList)
        ComboBox9.Text = "3"

        _memorialModels(0) = "MODELO-1    -Azimute/Distancia/Confrontante/Ponto/UTM:N,E"
        _memorialModels(1) = "MODELO-2    -Rumo Sentido/Distancia/Confrontante/Vertice/Angulo Interno"
        _memorialModels(2) = "MODELO-3    -Confrontante/Azimute/Distancia/Ponto"
        _memorialModels(3) = "MODELO-4    -Angulo Interno/Distancia/Vertice/UTM:N,E/Confrontante"
        _memorialModels(4) = "MODELO-5    -Lado/Distancia/Confrontante,.../GEO:LAT,LON,ALT"
        _memorialModels(5) = "MODELO-6    -Confrontante/Distancia/Ponto/UTM:N,E"
        _memorialModels(6) = "MODELO-7    -Azimute/Distancia/Confrontante/Ponto/UTM:N,E"
        _memorialModels(7) = "*OUTROS*"

        ComboBox10.Items.AddRange(_memorialModels)
        ComboBox10.Text = _memorialModels(0)

        ' These guards run after the defaults above and change only a combo whose Text is still
        ' empty. ComboBox6 then falls back to A4, not the A0 set earlier.
        If ComboBox5.Text = "" Then
            ComboBox5.Text = "2000"
        End If

        If ComboBox6.Text = "" Then
            ComboBox6.Text = "A4"
        End If
        If (ComboBox10.Text = "") Then
            ComboBox10.Text = _memorialModels(0)
        End If

        VIXTIPO = 0


        ' FLAGOK is True only when both the read and the write finish; an exception from either
        ' one lands in the Catch.
        Try
            'LE VARIAVEIS REGISTRO
            SUB_MEMORIAL_LE_VAR()

            SUB_MEMORIAL_GR_VAR()

            FLAGOK = True
        Catch
            'APAGA O REGISTRO PARA QUE POSSA SER CRIADO UM NOVO
            Dim xkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Valnero", True)
            ' Removes the whole MEMORIALLOTEURB key under Software\Valnero, so the next run finds
            ' no saved settings and starts from the defaults set above.
            xkey.DeleteSubKeyTree("MEMORIALLOTEURB")
            xkey.Close()
            ' FLAGOK stays False for the rest of the session, and the message asks the user to
            ' exit and run the memorial again so it starts with no saved key.
            FLAGOK = False
            MsgBox("*** ERRO NA LEITURA/GRAVAÇÃO DE DADOS DO REGISTRO! *** CLIQUE EM SAIR E EXECUTE O MEMORIAL NOVAMENTE.", MsgBoxStyle.Exclamation)
        End Try

        ' TopMost is cleared only at the end of loading, after any error message has been shown.
        TopMost = False
    End Sub

    Private Sub ComboBox1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox1.TextChanged
        ' SelectedIndex is -1 when nothing is selected or the typed text matches no item, so the
        ' guard keeps -1 from being used as an array index.
        Dim xindex As Short = ComboBox1.SelectedIndex
        If xindex < 0 Then Exit Sub
        ' Worked example: choosing "V-Vertice" gives "V". If TXTPONTO holds "P12",
        ' Mid(TXTPONTO.Text, 2) is "12" and the result is "V12". An empty TXTPONTO becomes just
        ' "V".
        Dim xst$ = Mid(XLPONTO(xindex), 1, 1)
        TXTPONTO.Text = xst$ & Mid(TXTPONTO.Text, 2)
        XPONTO(_listIndex) = TXTPONTO.Text
        ' The first and last XPONTO entries stand for the same closing point of the perimeter, so
        ' an edit to either is copied to the other. With _pointCount = 5, editing index 0 also
        ' sets index 4, and editing index 4 also sets index 0.
        If (_listIndex = 0) Then XPONTO(_pointCount - 1) = XPONTO(_listIndex)
        If (_listIndex = _pointCount - 1) Then XPONTO(0) = XPONTO(_listIndex)
        ' The list is rebuilt only after XPONTO, including the mirrored end point, has been
        ' updated, so it shows both changes together.
        LBPONTOS_ATUALIZA()
    End Sub

    Private Sub ComboBox2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox2.TextChanged
        Dim xindex As Short = ComboBox2.SelectedIndex
        ' The phrase replaces the whole of TXTSITUACAO, so any text typed there earlier is lost
        ' when the selection changes.
        If xindex < 0 Then Exit Sub
        ' The selected index goes straight into _situationTexts, so this combo's items must
        ' stay in the same order as that array.
        TXTSITUACAO.Text = _situationTexts(xindex)
    End Sub

    Private Sub ComboBox33_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox33.TextChanged


        ' The same -1 guard applies here. The chosen XLCONFROX phrase overwrites TXTCONFRONTANTE
        ' instead of being appended to it.
        Dim xindex As Short = ComboBox33.SelectedIndex
        If xindex < 0 Then Exit Sub
        TXTCONFRONTANTE.Text = XLCONFROX(xindex)

    End Sub

End Class
