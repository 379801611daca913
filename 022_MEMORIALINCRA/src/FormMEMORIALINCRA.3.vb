' Sets up the memorial form: on load it fills the pick-lists and their defaults from module-level
' arrays, records where every control sits, and in one mode turns an RTF file into plain text and
' closes at once. The Resize handler scales each control by how far the form has grown from the
' size RESIZEFORM recorded, so RESIZEFORM must fill CtrlPos before scaling can work. Opening a
' .MEM file sets XTIPO, calls GR_VAR_REGX, deletes the YHH-prefixed registry values under MEMREG,
' and then hands off to LER_DADOSX. State is shared through module variables such as XTIPO, XARQM,
' XARQRTF, XARQTXT and CtrlPos.
Option Strict Off
Option Explicit On

Imports Teigha.TD
Imports Teigha.Runtime
Imports Teigha.Colors
Imports Teigha.DatabaseServices
Imports Teigha.BoundaryRepresentation
Imports Teigha.Geometry
Imports Teigha.GraphicsInterface
Imports Microsoft.Win32
Imports System.IO
Imports System.Text

Partial Public Class FormMEMORIALINCRA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Controls are declared WithEvents so that Handles clauses in the class can bind to their
    ''' events.
    ''' </summary>
    Public WithEvents TXTRESPONSAVEL As System.Windows.Forms.TextBox
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents TXTCINCRA As System.Windows.Forms.TextBox
    Public WithEvents TXTMATRICULA As System.Windows.Forms.TextBox
    Public WithEvents TXTCNS As System.Windows.Forms.TextBox
    Public WithEvents TXTPROPRIETARIO As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents TXTCODIGO As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents TXTIMOVEL As System.Windows.Forms.TextBox
    Public WithEvents TXTCPFCNPJ As System.Windows.Forms.TextBox
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents TXTESTADO As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents TXTCOMARCA As System.Windows.Forms.TextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents TXTART As System.Windows.Forms.TextBox
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Public WithEvents TXTCREA As System.Windows.Forms.TextBox
    Public WithEvents TXTTITULO As System.Windows.Forms.TextBox
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents CMDNOVOSPONTOS As System.Windows.Forms.Button
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents LBPTOPOS As System.Windows.Forms.ListBox
    Public WithEvents CMDCONSULTAI3GEO As System.Windows.Forms.Button
    Public WithEvents CMDCONSULTAUMAP As System.Windows.Forms.Button
    Public WithEvents CMDBDRT As System.Windows.Forms.Button
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents CMDBDPR As System.Windows.Forms.Button
    Public WithEvents CMDBDIM As System.Windows.Forms.Button
    Public WithEvents CMDBDVT As System.Windows.Forms.Button

    Private Sub FormMEMORIALINCRA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '       ------------------ CRIA LISTA ---------------------------
        XFLAGVERIFICA = True
        ' The five point-type labels fill ComboBox1, and the first one, "M-Marco", is selected by
        ' default.
        XLPONTO(0) = "M-Marco"
        XLPONTO(1) = "P-Ponto"
        XLPONTO(2) = "V-Vertice"
        XLPONTO(3) = "O-Paralelo"
        XLPONTO(4) = "R-Registro"
        ComboBox1.Items.AddRange(XLPONTO)
        ComboBox1.Text = XLPONTO(0)
        '------------------------------------------------
        XLSITUA(0) = "Estrada"
        XLSITUA(1) = "Corrego"
        XLSITUA(2) = "Fazenda"
        XLSITUA(3) = "Propriedade"
        XLSITUA(4) = "Propriedade e Propriedade"
        XLSITUA(5) = "Outros"
        XLSITUAX(0) = " no limite da faixa de domínio da Estrada XXXX, que liga XXXX e YYYYY "
        XLSITUAX(1) = " na margem esquerda do Córrego XXXX "
        XLSITUAX(2) = " na divisa da Fazenda XXXX, código do imovel ZZZ "
        XLSITUAX(3) = " nos limites da propriedade de FULANOXXXX  "
        XLSITUAX(4) = " nos limites da propriedade de FULANOXXXX e nos limites da propriedade de CICRANOYYYY "
        XLSITUAX(5) = " na XXXXXXX "
        '------------------------------------------------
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
        '------------------------------------------------
        XLMC(0) = "33"
        XLMC(1) = "39"
        XLMC(2) = "45"
        XLMC(3) = "51"
        XLMC(4) = "57"
        XLMC(5) = "63"
        XLMC(6) = "69"
        XLMC(7) = "75"
        ComboBox4.Items.AddRange(XLMC)
        ' The default "51" is one of the listed values (XLMC(3)).
        ComboBox4.Text = "51"
        '       -------------------------------------------
        XLCC(0) = "CREA"
        XLCC(1) = "CRT"
        XLCC(2) = "CFT"
        XLCC(3) = "CFTA"
        XLCC(4) = "CAU"
        XLCC(5) = "RRT"
        ComboBox2.Items.AddRange(XLCC)
        ComboBox2.Text = "CREA"
        '       -------------------------------------------
        XLHE(0) = "N"
        XLHE(1) = "S"
        ComboBox3.Items.AddRange(XLHE)
        ComboBox3.Text = "S"
        '       -------------------------------------------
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
        '       -------------------------------------------
        XLFOR(0) = "A0"
        XLFOR(1) = "A1"
        XLFOR(2) = "A1-AM"
        XLFOR(3) = "A1-SC"
        XLFOR(4) = "A2"
        XLFOR(5) = "A2-MT"
        XLFOR(6) = "A3"
        XLFOR(7) = "A4H"
        XLFOR(8) = "A4V"
        XLFOR(9) = "A4V-GO"
        ComboBox6.Items.AddRange(XLFOR)
        ComboBox6.Text = "A0"
        '       -------------------------------------------
        XLDATUM(0) = "SAD-69"
        XLDATUM(1) = "Córrego Alegre"
        XLDATUM(2) = "WGS-84"
        XLDATUM(3) = "SIRGAS2000"
        ' IDATUM = 3 selects "SIRGAS2000", and XDATUM holds the same string, so code that reads
        ' XDATUM sees the default datum without going through ComboBox7.
        IDATUM = 3
        ComboBox7.Items.AddRange(XLDATUM)
        ComboBox7.Text = XLDATUM(IDATUM)
        XDATUM = XLDATUM(IDATUM)
        '       -------------------------------------------
        XLNCDA(0) = "-1"
        XLNCDA(1) = "0"
        XLNCDA(2) = "1"
        XLNCDA(3) = "2"
        XLNCDA(4) = "3"
        XLNCDA(5) = "4"
        ComboBox11.Items.AddRange(XLNCDA)
        ComboBox11.Text = "0"
        '       -------------------------------------------
        XLNCDD(0) = "0"
        XLNCDD(1) = "1"
        XLNCDD(2) = "2"
        XLNCDD(3) = "3"
        XLNCDD(4) = "4"
        ComboBox12.Items.AddRange(XLNCDD)
        ComboBox12.Text = "2"
        '       -------------------------------------------
        XLNCDC(0) = "0"
        XLNCDC(1) = "1"
        XLNCDC(2) = "2"
        XLNCDC(3) = "3"
        XLNCDC(4) = "4"
        XLNCDC(5) = "5"
        XLNCDC(6) = "6"
        XLNCDC(7) = "7"
        XLNCDC(8) = "8"
        XLNCDC(9) = "9"
        XLNCDC(10) = "10"
        XLNCDC(11) = "11"
        XLNCDC(12) = "12"
        ComboBox13.Items.AddRange(XLNCDC)
        ComboBox13.Text = "2"
        '       -------------------------------------------
        XLNCDG(0) = "0"
        XLNCDG(1) = "1"
        XLNCDG(2) = "2"
        XLNCDG(3) = "3"
        XLNCDG(4) = "4"
        XLNCDG(5) = "5"
        XLNCDG(6) = "6"
        XLNCDG(7) = "7"
        XLNCDG(8) = "8"
        XLNCDG(9) = "9"
        XLNCDG(10) = "10"
        XLNCDG(11) = "11"
        XLNCDG(12) = "12"
        ComboBox14.Items.AddRange(XLNCDG)
        ComboBox14.Text = "3"
        '       -------------------------------------------
        XLNCDS(0) = "0"
        XLNCDS(1) = "1"
        XLNCDS(2) = "2"
        XLNCDS(3) = "3"
        XLNCDS(4) = "4"
        ComboBox15.Items.AddRange(XLNCDS)
        ComboBox15.Text = "2"
        '       -------------------------------------------
        ComboBox8.Items.Clear()
        ComboBox8.Items.Add("Arial")
        ComboBox8.Items.Add("Cambria")
        ComboBox8.Items.Add("Courier New")
        ComboBox8.Items.Add("Times New Roman")
        ComboBox8.Items.Add("Lucida Sans")
        ComboBox8.Items.Add("Romans")
        ComboBox8.Text = VSXNFONTE
        '      SE FLAGOK TRUE, EXISTE VARIÁVEIS DE MEMORIALODT
        '   --------------------------------------
        '   VERIFICA EXISTENCIA DE VAR_REGXI
        '   --------------------------------------
        Try
            ' FLAGOK ends up True only if LE_VAR_REGXI returns without throwing; any exception
            ' from it is swallowed and only clears the flag.
            Call LE_VAR_REGXI()
            FLAGOK = True
        Catch
            FLAGOK = False
        End Try

        ' When XTIPO is 101, the form works as a one-shot converter: it writes the plain-text
        ' file, sets XTIPO to 102 before GR_VAR_REGX runs, and closes without waiting for the
        ' user.
        If XTIPO = 101 Then
            CRTFTXT2()
            XTIPO = 102
            Call GR_VAR_REGX()
            Call Close()
        End If
        ' This runs after every list has been filled, so the geometry it records is the form's
        ' finished layout.
        Call RESIZEFORM()
    End Sub
    Private Sub FormMEMORIALINCRA_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Any error here is skipped and the loop goes on. An example is a Resize that fires before
        ' RESIZEFORM has filled CtrlPos.
        On Error Resume Next
        Dim ctrlNumber As Integer
        Dim cX As Single, cY As Single
        ' The last CtrlPos slot holds the form's size as RESIZEFORM recorded it. If that width was
        ' 800 and the form is now 1000, cX is 1.25, and a control recorded at Left 40 moves to 50.
        cX = Me.Width / CtrlPos(UBound(CtrlPos)).Width
        cY = Me.Height / CtrlPos(UBound(CtrlPos)).Height
        ' The loop stops one short of the upper bound because the last slot is the form's own
        ' entry and has no control in it.
        For ctrlNumber = 0 To UBound(CtrlPos) - 1
            With CtrlPos(ctrlNumber)
                ' With Option Strict Off, each Single product is converted to the Integer property
                ' by rounding to the nearest whole number.
                .Contrl.Left = .Left * cX
                .Contrl.Top = .Top * cY
                .Contrl.Width = .Width * cX
                .Contrl.Height = .Height * cY
            End With
        Next ctrlNumber
    End Sub
    Private Sub RESIZEFORM()
        Dim ctrl As Control
        Dim ctrlNumber As Integer
        ' ReDim with Controls.Count as the upper bound gives Count+1 slots: indexes 0 to Count-1
        ' hold the controls, and index Count holds the form.
        ReDim CtrlPos(Me.Controls.Count)
        ' Me.Controls lists only the form's direct children. A control inside a container is not
        ' recorded, but it moves with its container.
        For Each ctrl In Me.Controls
            With CtrlPos(ctrlNumber)
                .Contrl = ctrl
                .Left = ctrl.Left
                .Top = ctrl.Top
                .Width = ctrl.Width
                .Height = ctrl.Height
            End With
            ctrlNumber = ctrlNumber + 1
        Next
        ' Only Width and Height of this slot are read by the Resize handler; Left and Top are
        ' stored but not used for scaling.
        CtrlPos(UBound(CtrlPos)).Left = Me.Left
        CtrlPos(UBound(CtrlPos)).Top = Me.Top
        CtrlPos(UBound(CtrlPos)).Width = Me.Width
        CtrlPos(UBound(CtrlPos)).Height = Me.Height
    End Sub
    Private Sub CRTFTXT2()
        'Create a new instance of the RichTextBox control
        Dim rtbTemp As New RichTextBox
        Dim saveTextFileContent As New StringBuilder
        'Load Rtf content
        rtbTemp.LoadFile(XARQRTF, RichTextBoxStreamType.RichText)
        ' RichTextBox.Text separates lines with a bare LF. The Replace runs on the builder after
        ' the text is appended and turns each LF into CRLF in the saved file.
        saveTextFileContent.Append(rtbTemp.Text).Replace(vbLf, vbCrLf)
        Try
            'Save the text to Plain Text file
            Dim writeTextFile As New StreamWriter(XARQTXT)
            writeTextFile.Write(saveTextFileContent.ToString)
            writeTextFile.Close()
            saveTextFileContent = Nothing
        Catch ex As System.Exception
            ' A failure while writing is only reported in a message box; the caller goes on as if
            ' the file had been written.
            MsgBox("Erro ao gravar arquivo texto: " & ex.Message)
        End Try

    End Sub
    Private Sub CMDABRIRDADOS_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles CMDABRIRDADOS.Click
        ' The file must exist to be accepted. ReadOnlyChecked only ticks the dialog's read-only
        ' box; it does not limit what is done with the file afterwards.
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.ReadOnlyChecked = True
        OpenFileDialog1.Title = "Selecione Arquivo de Memorial INCRA.."
        ' The dialog starts at the current file.
        OpenFileDialog1.FileName = XARQM
        OpenFileDialog1.DefaultExt = "MEM"
        OpenFileDialog1.Filter = "Arquivo de Memorial INCRA (*.MEM) |*.MEM"
        ' On Cancel the method leaves before anything changes: XTIPO, the registry and XARQM all
        ' keep their values.
        If OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        ' XTIPO is set to 1 before GR_VAR_REGX runs, the same way the load path sets 102 before
        ' its own call.
        XTIPO = 1
        Call GR_VAR_REGX()
        ' The MEMREG key must already exist under HKEY_CURRENT_USER and be writable, because the
        ' handle is used straight away to list and delete values.
        K_MEMREG = Registry.CurrentUser.OpenSubKey(MEMREG, RegistryKeyPermissionCheck.ReadWriteSubTree)
        Dim aKeyValue() As String = K_MEMREG.GetValueNames()
        Dim sValue As String
        For Each sValue In aKeyValue
            ' Only value names whose first three characters are "YHH" are deleted. Mid returns the
            ' whole string for names shorter than three characters, so those never match.
            If Mid(sValue, 1, 3) = "YHH" Then
                K_MEMREG.DeleteValue(sValue)
            End If
        Next
        K_MEMREG.Close()
        ' XARQM and the title are set to the chosen file before LER_DADOSX runs, so the next time
        ' the dialog opens it starts at this file.
        XARQM = OpenFileDialog1.FileName
        Me.Text = "MEMORIAL INCRA * " & XARQM
        Call LER_DADOSX()

    End Sub

End Class
