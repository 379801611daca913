' Collects memorial settings, property and technical details for lots, and reads and writes them
' as values of one registry key under the current user. On load, SUB_MEMORIALLOTES_LE_VAR fills
' the fields and text boxes from that key, and the combo lists are then built and set to the
' stored choices. While the form is open, paired combo handlers keep the string fields in step
' with what the user picks or types. Each action button stores a code in VIXTIPO, saves everything
' through SUB_MEMORIALLOTES_GR_VAR and closes the form, so the chosen action reaches the rest of
' the program only through the saved VIXTIPO value.
Imports Microsoft.Win32
Imports System.IO

Partial Public Class FormMEMORIALLOTES
    ''' <summary>
    ''' Path of the file whose presence switches the form to its reduced layout on load.
    ''' </summary>
    Dim XARQD As String
    ''' <summary>
    ''' The main scale and the A4 scale as text. They are loaded from the registry, kept current by
    ''' the ComboBox1 and ComboBox3 handlers, and written back from these fields rather than from
    ''' the combos.
    ''' </summary>
    Dim VSXESCALA As String
    Dim VSXESCLA4 As String
    Dim VSXDESCRICAO As String
    Dim VSXPROPRIETARIO As String
    Dim VSXCPFCNPJ As String
    Dim VSXLOCAL As String
    Dim VSXUSO As String
    Dim VSXMUNICIPIO As String
    Dim VSXUF As String
    Dim VSXMATRICULA As String
    Dim VSXCOMARCA As String
    Dim VSXRESPTECNICO As String
    Dim VSXTITUTECNICO As String
    Dim VSXCREATECNICO As String
    Dim VSXDESENHISTA As String
    Dim VSXLTAREAM2 As String
    Dim VSXLTAREAHA As String
    Dim VSXLTDATA As String
    ''' <summary>
    ''' Name of the chosen model. It drives whether the A4 scale is enabled, but the save step
    ''' writes ComboBox2.Text instead of this field.
    ''' </summary>
    Dim VSXMODMEM As String
    Dim VSXNFONTE As String
    Dim VSXTFONTE As String
    ''' <summary>
    ''' Highest suffix of the stored list names. The list loop runs from 0 to this value inclusive.
    ''' </summary>
    Dim VSXNQ As Integer
    Dim VSXNOMEQ As String

    ''' <summary>
    ''' SUB_MEMORIALLOTES_LE_VAR must run first, because XARQD needs VSXDRV and every combo Text
    ''' assignment below needs the fields that it fills.
    ''' </summary>
    Private Sub FormMEMORIALLOTES_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Call SUB_MEMORIALLOTES_LE_VAR()

        ' No separator is inserted, so the path is only right if the stored VSXDRV already ends
        ' with one.
        XARQD = VSXDRV & "MEMORIALLOTESCAD.VLX"

        ' When this file exists, the scale, identify-by-sides, neighbours, video and A4-scale
        ' controls are hidden, and the remaining controls of the left group box are moved up. Each
        ' new position is relative to that control's own group box.
        If System.IO.File.Exists(XARQD) Then
            Label10.Visible = False
            ComboBox1.Visible = False
            CMDATUESCALA.Visible = False
            CMDIDLOTES1.Visible = False
            CMDCONFRONTANTES.Visible = False
            CMDVIDEO.Visible = False
            Label3.Visible = False
            ComboBox3.Visible = False
            CMDEDITALOTES.Location = New System.Drawing.Point(5, 80)
            Label1.Location = New System.Drawing.Point(7, 180)
            ComboBox2.Location = New System.Drawing.Point(7, 200)
            CMDMEMORIAL.Location = New System.Drawing.Point(7, 240)
        End If

        'PREENCHE ESCALAS
        ComboBox1.Items.Clear()
        ' Items are added before Text is set so that the stored scale can match a list entry.
        ' Setting Text raises TextChanged, which copies the same value back into VSXESCALA.
        ComboBox1.Items.Add("100")
        ComboBox1.Items.Add("125")
        ComboBox1.Items.Add("200")
        ComboBox1.Items.Add("250")
        ComboBox1.Items.Add("500")
        ComboBox1.Items.Add("750")
        ComboBox1.Items.Add("1000")
        ComboBox1.Items.Add("1250")
        ComboBox1.Items.Add("2000")
        ComboBox1.Items.Add("2500")
        ComboBox1.Items.Add("5000")
        ComboBox1.Text = VSXESCALA

        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("MEMO-1A(.TXT)")
        ComboBox2.Items.Add("MEMO-1B(.TXT)")
        ComboBox2.Items.Add("MEMO-2A(.DOC)")
        ComboBox2.Items.Add("MEMO-2B(.DOC)")
        ComboBox2.Items.Add("MEMO-2C(.DOC)")
        ComboBox2.Items.Add("MEMO-2D(.DOC)")
        ComboBox2.Items.Add("MEMO-2E(.DOC)")
        ComboBox2.Items.Add("MEMO-2F(.DOC)")
        ComboBox2.Items.Add("MEMO-2G(.DOC)")
        ComboBox2.Items.Add("MEMO-2H(.DOC)")
        ComboBox2.Items.Add("MEMO-2I(.DOC)")
        ComboBox2.Items.Add("MEMO-2J(.DOC)")
        ComboBox2.Items.Add("MEMO-2K(.DOC)")
        ComboBox2.Items.Add("MEMO-2L(.DOC)")
        ComboBox2.Items.Add("MEMO-2M(.DOC)")
        ComboBox2.Items.Add("MEMO-2N(.DOC)")
        ComboBox2.Items.Add("MEMO-3 (.XLS)")
        ComboBox2.Items.Add("MEMO-4A(.DWG-A4)")
        ComboBox2.Items.Add("MEMO-4B(.DWG-A4)")
        ComboBox2.Items.Add("MEMO-4C(.DWG-A4)")
        ComboBox2.Items.Add("MEMO-5 (.DWG-COORD)")
        ComboBox2.Items.Add("MEMO-6 (.XLS-CADASTRO)")
        ' Setting Text runs ComboBox2_TextChanged, which applies the A4 test on its own. The
        ' explicit test below also covers the case where the text does not change, so no event
        ' fires, for example when the stored model is empty.
        ComboBox2.Text = VSXMODMEM

        ' Only the three A4 models enable the A4 scale. The same test appears in both ComboBox2
        ' handlers, and all three must stay in step.
        If VSXMODMEM = "MEMO-4C(.DWG-A4)" Or VSXMODMEM = "MEMO-4A(.DWG-A4)" Or VSXMODMEM = "MEMO-4B(.DWG-A4)" Then
            ComboBox3.Enabled = True
            Label3.Enabled = True
        Else
            ComboBox3.Enabled = False
            Label3.Enabled = False
        End If
        ' The A4 scale list stops at 1000, while ComboBox1 goes up to 5000.
        ComboBox3.Items.Clear()
        ComboBox3.Items.Add("100")
        ComboBox3.Items.Add("125")
        ComboBox3.Items.Add("200")
        ComboBox3.Items.Add("250")
        ComboBox3.Items.Add("500")
        ComboBox3.Items.Add("750")
        ComboBox3.Items.Add("1000")
        ComboBox3.Text = VSXESCLA4

        ComboBox5.Items.Clear()
        ' Font names are kept and saved as plain text, with no check that the font is installed.
        ComboBox5.Items.Add("Arial")
        ComboBox5.Items.Add("Cambria")
        ComboBox5.Items.Add("Courier New")
        ComboBox5.Items.Add("Times New Roman")
        ComboBox5.Items.Add("Lucida Sans")
        ComboBox5.Text = VSXNFONTE

        ComboBox6.Items.Clear()
        ' Font sizes are stored as strings, for example "10", and are never converted to numbers
        ' here.
        ComboBox6.Items.Add("8")
        ComboBox6.Items.Add("9")
        ComboBox6.Items.Add("10")
        ComboBox6.Items.Add("11")
        ComboBox6.Items.Add("12")
        ComboBox6.Text = VSXTFONTE

        TopMost = False

    End Sub
    ''' <summary>
    ''' Action codes written to VIXTIPO: 1 scale, 21 and 22 the two lot buttons, 3 neighbours, 4
    ''' edit lots, 5 memorial, 6 register, 7 locate lot, 8 video and 0 exit. Every button saves all
    ''' settings before closing.
    ''' </summary>
    Private Sub CMDATUESCALA_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles CMDATUESCALA.Click
        VIXTIPO = 1
        SUB_MEMORIALLOTES_GR_VAR()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Code 21 is paired with 22 from CMDLOTES2, so the two buttons share a family of codes.
    ''' </summary>
    Private Sub CMDIDLOTES1_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles CMDIDLOTES1.Click
        VIXTIPO = 21
        SUB_MEMORIALLOTES_GR_VAR()
        Me.Close()
    End Sub
    Private Sub CMDLOTES2_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles CMDLOTES2.Click
        VIXTIPO = 22
        SUB_MEMORIALLOTES_GR_VAR()
        Me.Close()
    End Sub
    Private Sub CMDCONFRONTANTES_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles CMDCONFRONTANTES.Click
        VIXTIPO = 3
        SUB_MEMORIALLOTES_GR_VAR()
        Me.Close()
    End Sub
    Private Sub CMDEDITALOTES_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles CMDEDITALOTES.Click
        VIXTIPO = 4
        SUB_MEMORIALLOTES_GR_VAR()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Only this button asks for the memorial itself. The model, fonts and A4 scale chosen above
    ''' are saved in the same call.
    ''' </summary>
    Private Sub CMDMEMORIAL_Click_1(eventSender As Object, eventArgs As EventArgs) Handles CMDMEMORIAL.Click
        VIXTIPO = 5
        SUB_MEMORIALLOTES_GR_VAR()
        Me.Close()
    End Sub
    Private Sub CMDCADASTRO_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles CMDCADASTRO.Click
        VIXTIPO = 6
        SUB_MEMORIALLOTES_GR_VAR()
        Me.Close()
    End Sub
    Private Sub CMDLOCALIZALOTE_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles CMDLOCALIZALOTE.Click
        VIXTIPO = 7
        SUB_MEMORIALLOTES_GR_VAR()
        Me.Close()
    End Sub
    Private Sub CMDVIDEO_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles CMDVIDEO.Click
        VIXTIPO = 8
        SUB_MEMORIALLOTES_GR_VAR()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Exit still saves every field, so edits made before leaving are kept, and the zero code tells
    ''' the caller that no action was chosen.
    ''' </summary>
    Private Sub CMDSAIR_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles CMDSAIR.Click
        VIXTIPO = 0
        SUB_MEMORIALLOTES_GR_VAR()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the key read-only and copies its values into fields and controls. If the key is
    ''' missing, OpenSubKey returns Nothing and the next line throws.
    ''' </summary>
    Sub SUB_MEMORIALLOTES_LE_VAR()

        K_MLOREG = Registry.CurrentUser.OpenSubKey(MLOREG)

        ' These reads have no default, so a missing value gives Nothing, and ToString then throws.
        ' VSXIDE, VSXIDEV, VSXDRV, VSXDRVT and VSXOBSERVA must therefore exist.
        VSXIDE = K_MLOREG.GetValue("VSXIDE").ToString
        VSXIDEV = K_MLOREG.GetValue("VSXIDEV").ToString
        VSXDRV = K_MLOREG.GetValue("VSXDRV").ToString
        VSXDRVT = K_MLOREG.GetValue("VSXDRVT").ToString
        ' A missing VIXTIPO converts to 0. The value is written as a DWord but read back as a
        ' Short, so any code stored must fit in a Short.
        VIXTIPO = CShort(K_MLOREG.GetValue("VIXTIPO"))
        VSXESCALA = CStr(K_MLOREG.GetValue("VSXESCALA"))
        VSXESCLA4 = CStr(K_MLOREG.GetValue("VSXESCLA4"))
        ' Reads that pass "" as a default tolerate absent values and leave the matching combo
        ' empty.
        VSXMODMEM = K_MLOREG.GetValue("VSXMODMEM", "").ToString
        VSXNFONTE = K_MLOREG.GetValue("VSXNFONTE", "").ToString
        VSXTFONTE = K_MLOREG.GetValue("VSXTFONTE", "").ToString
        VSXOBSERVA = K_MLOREG.GetValue("VSXOBSERVA").ToString
        ' Any stored value other than "0" checks the box, not only "1".
        If VSXOBSERVA = "0" Then
            CHKOBSERVA.Checked = False
        Else
            CHKOBSERVA.Checked = True
        End If

        ' The text boxes are filled directly under the same value names that
        ' SUB_MEMORIALLOTES_GR_VAR writes, so the two lists of names must match one for one.
        TXTDESCRICAO.Text = K_MLOREG.GetValue("VSXDESCRICAO", "").ToString
        TXTPROPRIETARIO.Text = K_MLOREG.GetValue("VSXPROPRIETARIO", "").ToString
        TXTCPFCNPJ.Text = K_MLOREG.GetValue("VSXCPFCNPJ", "").ToString
        TXTLOCAL.Text = K_MLOREG.GetValue("VSXLOCAL", "").ToString
        TXTUSO.Text = K_MLOREG.GetValue("VSXUSO", "").ToString
        TXTMUNICIPIO.Text = K_MLOREG.GetValue("VSXMUNICIPIO", "").ToString
        TXTUF.Text = K_MLOREG.GetValue("VSXUF", "").ToString
        TXTMATRICULA.Text = K_MLOREG.GetValue("VSXMATRICULA", "").ToString
        TXTCOMARCA.Text = K_MLOREG.GetValue("VSXCOMARCA", "").ToString
        TXTRESPTECNICO.Text = K_MLOREG.GetValue("VSXRESPTECNICO", "").ToString
        TXTTITUTECNICO.Text = K_MLOREG.GetValue("VSXTITUTECNICO", "").ToString
        TXTCREATECNICO.Text = K_MLOREG.GetValue("VSXCREATECNICO", "").ToString
        TXTDESENHISTA.Text = K_MLOREG.GetValue("VSXDESENHISTA", "").ToString
        TXTLTAREAM2.Text = K_MLOREG.GetValue("VSXLTAREAM2", "").ToString
        TXTLTAREAHA.Text = K_MLOREG.GetValue("VSXLTAREAHA", "").ToString
        TXTLTDATA.Text = K_MLOREG.GetValue("VSXLTDATA", "").ToString

        ComboBox4.Items.Clear()
        ' With no stored selection the list name defaults to "TODAS". With no stored count, VSXNQ
        ' is 0 and the list stays empty.
        VSXNOMEQ = K_MLOREG.GetValue("VSXNOMEQ", "TODAS").ToString
        VSXNQ = CInt(K_MLOREG.GetValue("VSXNQ", 0))
        If VSXNQ > 0 Then
            ' Example: VSXNQ = 3 reads VSXNOMEQ0, VSXNOMEQ1, VSXNOMEQ2 and VSXNOMEQ3, which is
            ' four items. Any of them that is absent is added as an empty string.
            For XX As Integer = 0 To VSXNQ
                ComboBox4.Items.Add(K_MLOREG.GetValue("VSXNOMEQ" & CStr(XX), "").ToString)
            Next XX
        End If
        ' Text is set after the items are loaded, so the saved name shows even when it is "TODAS"
        ' and not in the list.
        ComboBox4.Text = VSXNOMEQ

        ' The read-only handle is closed here. Saving reopens the key with write access.
        K_MLOREG.Close()

    End Sub
    ''' <summary>
    ''' Opens the key for writing and stores the action code together with every setting. Callers
    ''' run it before Me.Close, while the controls still hold the user's values.
    ''' </summary>
    Sub SUB_MEMORIALLOTES_GR_VAR()

        K_MLOREG = Registry.CurrentUser.OpenSubKey(MLOREG, RegistryKeyPermissionCheck.ReadWriteSubTree)

        K_MLOREG.SetValue("VIXTIPO", VIXTIPO, RegistryValueKind.DWord)
        ' The scales come from the fields kept by the combo handlers. The model, fonts and list
        ' name further down are taken straight from the combo text.
        K_MLOREG.SetValue("VSXESCALA", VSXESCALA, RegistryValueKind.String)
        K_MLOREG.SetValue("VSXESCLA4", VSXESCLA4, RegistryValueKind.String)

        ' The check box is mapped to "0" or "1", the form that SUB_MEMORIALLOTES_LE_VAR tests when
        ' it reloads.
        If Not CHKOBSERVA.Checked Then
            VSXOBSERVA = "0"
        Else
            VSXOBSERVA = "1"
        End If
        K_MLOREG.SetValue("VSXOBSERVA", VSXOBSERVA, RegistryValueKind.String)

        K_MLOREG.SetValue("VSXDESCRICAO", TXTDESCRICAO.Text, RegistryValueKind.String)
        K_MLOREG.SetValue("VSXPROPRIETARIO", TXTPROPRIETARIO.Text, RegistryValueKind.String)
        K_MLOREG.SetValue("VSXCPFCNPJ", TXTCPFCNPJ.Text, RegistryValueKind.String)
        K_MLOREG.SetValue("VSXLOCAL", TXTLOCAL.Text, RegistryValueKind.String)
        K_MLOREG.SetValue("VSXUSO", TXTUSO.Text, RegistryValueKind.String)
        K_MLOREG.SetValue("VSXMUNICIPIO", TXTMUNICIPIO.Text, RegistryValueKind.String)
        K_MLOREG.SetValue("VSXUF", TXTUF.Text, RegistryValueKind.String)
        K_MLOREG.SetValue("VSXMATRICULA", TXTMATRICULA.Text, RegistryValueKind.String)
        K_MLOREG.SetValue("VSXCOMARCA", TXTCOMARCA.Text, RegistryValueKind.String)
        K_MLOREG.SetValue("VSXRESPTECNICO", TXTRESPTECNICO.Text, RegistryValueKind.String)
        K_MLOREG.SetValue("VSXTITUTECNICO", TXTTITUTECNICO.Text, RegistryValueKind.String)
        K_MLOREG.SetValue("VSXCREATECNICO", TXTCREATECNICO.Text, RegistryValueKind.String)
        K_MLOREG.SetValue("VSXDESENHISTA", TXTDESENHISTA.Text, RegistryValueKind.String)
        K_MLOREG.SetValue("VSXLTAREAM2", TXTLTAREAM2.Text, RegistryValueKind.String)
        K_MLOREG.SetValue("VSXLTAREAHA", TXTLTAREAHA.Text, RegistryValueKind.String)
        K_MLOREG.SetValue("VSXLTDATA", TXTLTDATA.Text, RegistryValueKind.String)
        K_MLOREG.SetValue("VSXMODMEM", ComboBox2.Text, RegistryValueKind.String)
        K_MLOREG.SetValue("VSXNFONTE", ComboBox5.Text, RegistryValueKind.String)
        K_MLOREG.SetValue("VSXTFONTE", ComboBox6.Text, RegistryValueKind.String)
        ' Only the selected list name is written. VSXNQ and the numbered VSXNOMEQ entries keep
        ' whatever they held before.
        K_MLOREG.SetValue("VSXNOMEQ", ComboBox4.Text, RegistryValueKind.String)

        K_MLOREG.Close()

    End Sub
    ''' <summary>
    ''' Each combo has a SelectedIndexChanged and a TextChanged handler that write the same field. A
    ''' pick from the list gives the same text either way, and typed text is caught by TextChanged.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        VSXESCALA = ComboBox1.SelectedItem.ToString
    End Sub
    Private Sub ComboBox1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox1.TextChanged
        VSXESCALA = ComboBox1.Text
    End Sub
    ''' <summary>
    ''' The model test is repeated here and in the TextChanged handler below, so the enabled state
    ''' follows both list picks and typed text.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        VSXMODMEM = ComboBox2.SelectedItem.ToString
        If VSXMODMEM = "MEMO-4C(.DWG-A4)" Or VSXMODMEM = "MEMO-4A(.DWG-A4)" Or VSXMODMEM = "MEMO-4B(.DWG-A4)" Then
            ComboBox3.Enabled = True
            Label3.Enabled = True
        Else
            ComboBox3.Enabled = False
            Label3.Enabled = False
        End If
    End Sub
    Private Sub ComboBox2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox2.TextChanged
        VSXMODMEM = ComboBox2.Text
        If VSXMODMEM = "MEMO-4C(.DWG-A4)" Or VSXMODMEM = "MEMO-4A(.DWG-A4)" Or VSXMODMEM = "MEMO-4B(.DWG-A4)" Then
            ComboBox3.Enabled = True
            Label3.Enabled = True
        Else
            ComboBox3.Enabled = False
            Label3.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Keeps VSXESCLA4 current even while ComboBox3 is disabled, and the value is saved regardless
    ''' of the model.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        VSXESCLA4 = ComboBox3.SelectedItem.ToString
    End Sub
    Private Sub ComboBox3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox3.TextChanged
        VSXESCLA4 = ComboBox3.Text
    End Sub
    ''' <summary>
    ''' The list selection is held in VSXNOMEQ, but saving reads ComboBox4.Text directly.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox4.SelectedIndexChanged
        VSXNOMEQ = ComboBox4.SelectedItem.ToString
    End Sub
    Private Sub ComboBox4_TextChanged(sender As Object, e As EventArgs) Handles ComboBox4.TextChanged
        VSXNOMEQ = ComboBox4.Text
    End Sub
    ''' <summary>
    ''' VSXNFONTE mirrors ComboBox5, and saving uses the combo text.
    ''' </summary>
    Private Sub ComboBox5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox5.SelectedIndexChanged
        VSXNFONTE = ComboBox5.SelectedItem.ToString
    End Sub
    Private Sub ComboBox5_TextChanged(sender As Object, e As EventArgs) Handles ComboBox5.TextChanged
        VSXNFONTE = ComboBox5.Text
    End Sub
    ''' <summary>
    ''' Typed sizes are taken as they are, so any text, numeric or not, can reach the registry.
    ''' </summary>
    Private Sub ComboBox6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox6.SelectedIndexChanged
        VSXTFONTE = ComboBox6.SelectedItem.ToString
    End Sub
    Private Sub ComboBox6_TextChanged(sender As Object, e As EventArgs) Handles ComboBox6.TextChanged
        VSXTFONTE = ComboBox6.Text
    End Sub
End Class
