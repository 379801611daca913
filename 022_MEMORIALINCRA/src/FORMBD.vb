' Maintains three lists of records (imóveis, proprietários and responsáveis técnicos) through an
' HTTP JSON service whose base address comes from My.Settings.URLBD, showing only the tab that
' FORMBDABA picks when the form loads. Each list is fetched by a GET keyed on XCPJ and kept in a
' private List whose order matches its ListBox, and selecting an item copies that record into
' read-only text boxes and stores its Id. Incluir, Editar, Salvar and Excluir act on the selected
' tab: Incluir zeroes the Id and clears the boxes, Salvar PUTs the boxes to a URL ending in the
' stored Id and reloads the list, and Excluir DELETEs that Id. The stored Id fields are the state
' that links selection, save and delete, and the Enable/Disable helpers keep the buttons in step
' with that cycle. Importar and Exportar copy the text boxes from and to outside variables, and
' Exportar also sets FLAGBDEXP and closes the form.
Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Text
Imports System.Windows.Forms
Imports System.Net
Imports Newtonsoft.Json

Partial Public Class FORMBD

    ''' <summary>
    ''' Records from the last GET, in the order the service returned them; LBXIM is filled in the
    ''' same order, so ListBox index i always maps to _imoveis(i).
    ''' </summary>
    Private Property _imoveis As List(Of Imovel)
    ''' <summary>
    ''' Same index pairing as _imoveis, but with LBXPR.
    ''' </summary>
    Private Property _proprietarios As List(Of Proprietario)
    ''' <summary>
    ''' Same index pairing as _imoveis, but with LBXRT.
    ''' </summary>
    Private Property _responsaveisTecnicos As List(Of ResponsavelTecnico)
    ''' <summary>
    ''' Id that the next PUT or DELETE for an imóvel puts at the end of its URL; it is set by
    ''' selection, Load or a successful save, and Incluir sets it back to 0.
    ''' </summary>
    Private Property _imovelId As Integer
    Private Property _imovelIndex As Integer
    ''' <summary>
    ''' Id used in the proprietários PUT and DELETE URLs, kept the same way as _imovelId.
    ''' </summary>
    Private Property _proprietarioId As Integer
    Private Property _proprietarioIndex As Integer
    ''' <summary>
    ''' Id used in the resptecs PUT and DELETE URLs, kept the same way as _imovelId.
    ''' </summary>
    Private Property _responsavelTecnicoId As Integer
    Private Property _responsavelTecnicoIndex As Integer

    'Evento para o formulario
    Private Sub FORMBD_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Starting at 0 means a Salvar pressed before any selection sends its PUT to the URL
        ' ending in 0.
        _imovelId = 0
        _imovelIndex = -1
        _proprietarioId = 0
        _proprietarioIndex = -1
        _responsavelTecnicoId = 0
        _responsavelTecnicoIndex = -1

        'User escolheu aba do formulário.
        Dim ABA As Object = FORMBDABA

        ' The page is taken by index before any removal, so FORMBDABA refers to the designer's
        ' original tab order.
        Dim firstItem
        With TabControl1.TabPages
            firstItem = .Item(ABA)
        End With

        ' Four removals at index 0 drop the first four pages, whatever each one holds; afterwards
        ' the saved page is put back as the only one of those four. For example, with FORMBDABA =
        ' 1 the second page is kept and all four are removed, then that page is reinserted at
        ' position 0.
        TabControl1.TabPages.RemoveAt(0)
        TabControl1.TabPages.RemoveAt(0)
        TabControl1.TabPages.RemoveAt(0)
        TabControl1.TabPages.RemoveAt(0)

        TabControl1.TabPages.Insert(0, firstItem)

        ' ABA is an Object, so these comparisons are late-bound; only values 0, 1 and 2 load a
        ' list, and any other value leaves every ListBox empty.
        If ABA = 0 Then ObterImoveis()
        If ABA = 1 Then ObterProprietarios()
        If ABA = 2 Then ObterResponsaveisTecnicos()

    End Sub

    ''' <summary>
    ''' Fills _imoveis and LBXIM for the current XCPJ; HandleSave and HandleExlcuir call it again
    ''' after each change so the list shows the server's state.
    ''' </summary>
    Private Sub ObterImoveis()
        ' The path is appended to URLBD before formatting, so {0} is replaced with XCPJ; URLBD
        ' must end with a separator for the result to be a valid path.
        Dim apiUrl As String = [String].Format(My.Settings.URLBD & "imoveis/{0}", XCPJ)
        Dim responseData As String

        ' Make HTTP GET request
        Using wc As New WebClient()
            wc.Encoding = Encoding.UTF8
            wc.Headers("content-type") = "application/json"
            ' DownloadData returns raw bytes and ignores wc.Encoding, which is why the body is
            ' decoded as UTF-8 here.
            responseData = Encoding.UTF8.GetString(wc.DownloadData(apiUrl))
        End Using

        _imoveis = JsonConvert.DeserializeObject(Of List(Of Imovel))(responseData)
        ' Clearing the items resets SelectedIndex to -1 and raises SelectedIndexChanged, which the
        ' handler ignores through its negative-index guard.
        LBXIM.Items.Clear()
        For index = 0 To _imoveis.Count - 1
            LBXIM.Items.Add(_imoveis(index).imovel)
        Next
    End Sub

    Private Sub ObterProprietarios()
        Dim apiUrl As String = [String].Format(My.Settings.URLBD & "proprietarios/{0}", XCPJ)
        Dim responseData As String

        ' Make HTTP GET request
        Using wc As New WebClient()
            wc.Encoding = Encoding.UTF8
            wc.Headers("content-type") = "application/json"
            responseData = Encoding.UTF8.GetString(wc.DownloadData(apiUrl))
        End Using

        _proprietarios = JsonConvert.DeserializeObject(Of List(Of Proprietario))(responseData)
        LBXPR.Items.Clear()
        For index = 0 To _proprietarios.Count - 1
            LBXPR.Items.Add(_proprietarios(index).proprieta)
        Next
    End Sub

    Private Sub ObterResponsaveisTecnicos()
        Dim apiUrl As String = [String].Format(My.Settings.URLBD & "resptecs/{0}", XCPJ)
        Dim responseData As String

        ' Make HTTP GET request
        Using wc As New WebClient()
            wc.Encoding = Encoding.UTF8
            wc.Headers("content-type") = "application/json"
            responseData = Encoding.UTF8.GetString(wc.DownloadData(apiUrl))
        End Using

        _responsaveisTecnicos = JsonConvert.DeserializeObject(Of List(Of ResponsavelTecnico))(responseData)
        LBXRT.Items.Clear()
        For index = 0 To _responsaveisTecnicos.Count - 1
            LBXRT.Items.Add(_responsaveisTecnicos(index).respetec)
        Next
    End Sub

    ''' <summary>
    ''' Copies the chosen record into the text boxes, records its Id as the target of the next
    ''' Editar/Salvar or Excluir, and leaves the fields locked until Editar is pressed.
    ''' </summary>
    Private Sub LBXIM_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LBXIM.SelectedIndexChanged
        Dim selectedIndex = LBXIM.SelectedIndex
        ' -1 arrives when the selection is cleared, for example while ObterImoveis empties the
        ' list.
        If selectedIndex < 0 Then Return

        TXTImovel.Text = _imoveis(selectedIndex).imovel
        TXTProprietario.Text = _imoveis(selectedIndex).proprieta
        TXTMunicipio.Text = _imoveis(selectedIndex).municipio
        TXTEstado.Text = _imoveis(selectedIndex).estado
        TXTComarca.Text = _imoveis(selectedIndex).comarca
        TXTMatricula.Text = _imoveis(selectedIndex).matricula
        TXTCartorio.Text = _imoveis(selectedIndex).cartorio
        TXTCodigoIncra.Text = _imoveis(selectedIndex).codincra
        TXTCertifica.Text = _imoveis(selectedIndex).certifica
        TXTAtrt.Text = _imoveis(selectedIndex).atrt

        _imovelId = _imoveis(selectedIndex).Id
        EnableDelete()
        EnableEdit()
        DisableImovelFields()
    End Sub

    ''' <summary>
    ''' Does for proprietários what LBXIM_SelectedIndexChanged does for imóveis, using the index
    ''' pairing with _proprietarios.
    ''' </summary>
    Private Sub LBXPR_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LBXPR.SelectedIndexChanged
        Dim selectedIndex = LBXPR.SelectedIndex
        If selectedIndex < 0 Then Return

        TXTProprieta.Text = _proprietarios(selectedIndex).proprieta
        TXTIdentifica.Text = _proprietarios(selectedIndex).identifica
        TXTEndereco.Text = _proprietarios(selectedIndex).endereco
        TXTCpfcpj.Text = _proprietarios(selectedIndex).cpfpj
        TXTConjuge.Text = _proprietarios(selectedIndex).conjuge
        TXTConjuidenti.Text = _proprietarios(selectedIndex).conjudenti
        TXTConjucpf.Text = _proprietarios(selectedIndex).conjucpf

        _proprietarioId = _proprietarios(selectedIndex).Id
        EnableDelete()
        EnableEdit()
        DisableProprietarioFields()
    End Sub

    ''' <summary>
    ''' Same pattern for responsáveis técnicos, using LBXRT and _responsaveisTecnicos.
    ''' </summary>
    Private Sub LBXRT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LBXRT.SelectedIndexChanged
        Dim selectedIndex = LBXRT.SelectedIndex
        If selectedIndex < 0 Then Return

        TXTResptec.Text = _responsaveisTecnicos(selectedIndex).respetec
        TXTTitulo.Text = _responsaveisTecnicos(selectedIndex).titulo
        TXTCR.Text = _responsaveisTecnicos(selectedIndex).xcr
        TXTCOD.Text = _responsaveisTecnicos(selectedIndex).ncr

        _responsavelTecnicoId = _responsaveisTecnicos(selectedIndex).Id
        EnableDelete()
        EnableEdit()
        DisableResponsavelTecnicoFields()
    End Sub

    ' Editar Registros (Quando clica em Editar)
    Private Sub BTNEDITAR_Click(sender As Object, e As EventArgs) Handles BTNEDITAR.Click
        ' SelectedTab is held as Object, so .Name is resolved by late binding; the string must
        ' match one of the tab names in HandleUpdate.
        Dim activeTab As Object = TabControl1.SelectedTab
        HandleUpdate(activeTab.Name)
    End Sub

    ''' <summary>
    ''' Unlocks the active tab's fields and leaves Salvar as the only one of the four action buttons
    ''' enabled, so the edit has to be saved before another action; an unmatched tab name still
    ''' changes the buttons.
    ''' </summary>
    Private Sub HandleUpdate(activeTab As String)
        Select Case activeTab
            Case "TabImoveis"
                EnableImovelFields()
            Case "TabProprietarios"
                EnableProprietarioFields()
            Case "TabResponsaveisTecnicos"
                EnableResponsavelTecnicoFields()
        End Select
        EnableSave()
        DisableEdit()
        DisableDelete()
        DisableIncluir()
    End Sub

    ' Salvar Registros (Quando clica em Salvar)
    Private Sub BTNSALVAR_Click(sender As Object, e As EventArgs) Handles BTNSALVAR.Click
        Dim activeTab As Object = TabControl1.SelectedTab
        HandleSave(activeTab.Name)
    End Sub

    ''' <summary>
    ''' Each branch saves and then reloads its list, and the reload runs even when the Upsert
    ''' returned early after a failed check.
    ''' </summary>
    Private Sub HandleSave(activeTab As String)
        Select Case activeTab
            Case "TabImoveis"
                SaveImovel()
                ObterImoveis()
            Case "TabProprietarios"
                SaveProprietario()
                ObterProprietarios()
            Case "TabResponsaveisTecnicos"
                SaveResponsavelTecnico()
                ObterResponsaveisTecnicos()
        End Select
    End Sub

    ' Depois de Salvar
    Private Sub HandleAfterSave()
        DisableSave()
        DisableDelete()
        EnableEdit()
        EnableDelete()
        EnableIncluir()
    End Sub

    ' Salvar Imovel
    Private Sub SaveImovel()
        ' Id is not set on the new object; which record is written is decided only by _imovelId in
        ' the PUT URL.
        Dim imovel As New Imovel
        ' cpj ties the record to the same XCPJ that ObterImoveis queries, so the saved record
        ' shows up after the reload.
        imovel.cpj = XCPJ
        imovel.imovel = TXTImovel.Text
        imovel.proprieta = TXTProprietario.Text
        imovel.municipio = TXTMunicipio.Text
        imovel.estado = TXTEstado.Text
        imovel.comarca = TXTComarca.Text
        imovel.matricula = TXTMatricula.Text
        imovel.cartorio = TXTCartorio.Text
        imovel.codincra = TXTCodigoIncra.Text
        imovel.certifica = TXTCertifica.Text
        imovel.atrt = TXTAtrt.Text
        UpsertImovel(imovel)
    End Sub

    ' Salvar Proprietario
    Private Sub SaveProprietario()
        Dim proprietario As New Proprietario

        proprietario.cpj = XCPJ
        proprietario.proprieta = TXTProprieta.Text
        proprietario.identifica = TXTIdentifica.Text
        proprietario.endereco = TXTEndereco.Text
        proprietario.cpfpj = TXTCpfcpj.Text
        proprietario.conjuge = TXTConjuge.Text
        proprietario.conjudenti = TXTConjuidenti.Text
        proprietario.conjucpf = TXTConjucpf.Text

        UpsertProprietario(proprietario)
    End Sub

    ' Salvar Responsável Técnico
    Private Sub SaveResponsavelTecnico()
        Dim rt As New ResponsavelTecnico

        rt.cpj = XCPJ
        rt.respetec = TXTResptec.Text
        rt.titulo = TXTTitulo.Text
        rt.xcr = TXTCR.Text
        rt.ncr = TXTCOD.Text

        UpsertResponsavelTecnico(rt)
    End Sub


    ' Vai salvar os campos da banco de dados, se for o caso ele vai atualizar o imovel ja existe
    Public Sub UpsertImovel(imovel As Imovel)
        Dim apiUrl As String = [String].Format(My.Settings.URLBD & "imoveis/{0}", _imovelId)
        Dim responseData As String

        ' Make HTTP PUT request
        Using wc As New WebClient()
            wc.Encoding = Encoding.UTF8
            wc.Headers("content-type") = "application/json"
            Dim data As Byte() = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(imovel, Formatting.Indented))
            ' UploadData with method "put" sends the bytes as the request body; a non-success HTTP
            ' status raises a WebException, which propagates out through SaveImovel and
            ' HandleSave.
            Dim response = wc.UploadData(apiUrl, "put", data)
            responseData = Encoding.UTF8.GetString(response)
        End Using

        ' existente is an Object, so .Id below is read by late binding.
        Dim existente As Object = JsonConvert.DeserializeObject(Of Imovel)(responseData)
        ' A returned Id of 0 or Nothing is reported as a duplicate name, and the early Return
        ' skips the lock-and-reset steps, so the fields stay editable and Salvar stays enabled for
        ' another attempt.
        If existente.Id = Nothing Or existente.Id = 0 Then
            MessageBox.Show("Imóvel já existe com este nome!")
            Return
        End If

        _imovelId = existente.Id ' Set existing imovelId to allow delete

        ' Runs only after a successful save: the fields are locked again and the buttons go back
        ' to the post-save state.
        DisableImovelFields()
        HandleAfterSave()
        MessageBox.Show("Imóvel salvo com sucesso!")
    End Sub

    ' Se já existir o registro no banco de dados, ele vai atualizar o registro existente com os campos alterados 
    Public Sub UpsertProprietario(proprietario As Proprietario)
        Dim apiUrl As String = [String].Format(My.Settings.URLBD & "proprietarios/{0}", _proprietarioId)
        Dim responseData As String

        ' Make HTTP PUT request
        Using wc As New WebClient()
            wc.Encoding = Encoding.UTF8
            wc.Headers("content-type") = "application/json"
            Dim data As Byte() = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(proprietario, Formatting.Indented))
            Dim response = wc.UploadData(apiUrl, "put", data)
            responseData = Encoding.UTF8.GetString(response)
        End Using

        Dim existente As Object = JsonConvert.DeserializeObject(Of Proprietario)(responseData)
        If existente.Id = Nothing Or existente.Id = 0 Then
            MessageBox.Show("Proprietário já existe com este nome!")
            Return
        End If

        _proprietarioId = existente.Id ' Set existing proprietarioId to allow delete

        DisableProprietarioFields()
        HandleAfterSave()
        MessageBox.Show("Proprietário salvo com sucesso!")
    End Sub

    ''' <summary>
    ''' Same PUT, duplicate check and Id update as UpsertImovel, against
    ''' resptecs/{_responsavelTecnicoId}.
    ''' </summary>
    Public Sub UpsertResponsavelTecnico(responsavelTecnico As ResponsavelTecnico)
        Dim apiUrl As String = [String].Format(My.Settings.URLBD & "resptecs/{0}", _responsavelTecnicoId)
        Dim responseData As String

        ' Make HTTP PUT request
        Using wc As New WebClient()
            wc.Encoding = Encoding.UTF8
            wc.Headers("content-type") = "application/json"
            Dim data As Byte() = Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(responsavelTecnico, Formatting.Indented))
            Dim response = wc.UploadData(apiUrl, "put", data)
            responseData = Encoding.UTF8.GetString(response)
        End Using

        Dim existente As Object = JsonConvert.DeserializeObject(Of ResponsavelTecnico)(responseData)
        If existente.Id = Nothing Or existente.Id = 0 Then
            MessageBox.Show("Responsável Técnico já existe com este nome!")
            Return
        End If

        _responsavelTecnicoId = existente.Id ' Set existing responsavelTecId to allow delete

        DisableResponsavelTecnicoFields()
        HandleAfterSave()
        MessageBox.Show("Responsável Técnico salvo com sucesso!")
    End Sub

    ' Incluir Registros
    Private Sub BTNIncluir_Click(sender As Object, e As EventArgs) Handles BTNINCLUIR.Click
        Dim activeTab As Object = TabControl1.SelectedTab
        HandleIncluir(activeTab.Name)
    End Sub

    ''' <summary>
    ''' Prepares a new entry: the Id goes to 0 first so the next Salvar PUTs to the URL ending in 0,
    ''' then the boxes are unlocked and emptied, and only Salvar is left enabled.
    ''' </summary>
    Private Sub HandleIncluir(activeTab As String)
        Select Case activeTab
            Case "TabImoveis"
                ClearImovelId()
                ' Enabling also moves focus to the first box, and clearing afterwards leaves that
                ' box focused and empty.
                EnableImovelFields()
                ClearImovelFields()
            Case "TabProprietarios"
                ClearProprietarioId()
                EnableProprietarioFields()
                ClearProprietarioFields()
            Case "TabResponsaveisTecnicos"
                ClearResponsavelTecnicoId()
                EnableResponsavelTecnicoFields()
                ClearResponsavelTecnicoFields()
        End Select
        EnableSave()
        DisableIncluir()
        DisableEdit()
        DisableDelete()
    End Sub

    ' Carregar Registros
    Public Sub LoadImovel(imovel As Imovel)
        _imovelId = imovel.Id

        TXTImovel.Text = imovel.imovel
        TXTProprietario.Text = imovel.proprieta
        TXTMunicipio.Text = imovel.municipio
        TXTEstado.Text = imovel.estado
        TXTComarca.Text = imovel.comarca
        TXTMatricula.Text = imovel.matricula
        TXTCartorio.Text = imovel.cartorio
        TXTCodigoIncra.Text = imovel.codincra
        TXTCertifica.Text = imovel.certifica
        TXTAtrt.Text = imovel.atrt

        EnableDelete()
        EnableEdit()
        DisableImovelFields()
    End Sub

    ' Carrega Proprietario
    Public Sub LoadProprietario(proprietario As Proprietario)
        _proprietarioId = proprietario.Id

        TXTProprieta.Text = proprietario.proprieta
        TXTIdentifica.Text = proprietario.identifica
        TXTEndereco.Text = proprietario.endereco
        TXTCpfcpj.Text = proprietario.cpfpj
        TXTConjuge.Text = proprietario.conjuge
        TXTConjuidenti.Text = proprietario.conjudenti
        TXTConjucpf.Text = proprietario.conjucpf

        EnableDelete()
        EnableEdit()
        DisableProprietarioFields()
    End Sub

    ' Habilitar o Button Excluir
    Private Sub EnableDelete()
        BTNEXCLUIR.Enabled = True
    End Sub
    ' Desabilitar o Button Excluir
    Private Sub DisableDelete()
        BTNEXCLUIR.Enabled = False
    End Sub
    ' Habilitar o Button Salvar
    Private Sub EnableSave()
        BTNSALVAR.Enabled = True
    End Sub
    ' Desabilitar o Button Salvar
    Private Sub DisableSave()
        BTNSALVAR.Enabled = False
    End Sub
    ' Habilitar o Button Editar
    Private Sub EnableEdit()
        BTNEDITAR.Enabled = True
    End Sub
    ' Desabilitar o Button Editar
    Private Sub DisableEdit()
        BTNEDITAR.Enabled = False
    End Sub
    ' Habilitar o Button Incluir
    Private Sub EnableIncluir()
        BTNINCLUIR.Enabled = True
    End Sub
    ' Desabilitar o Button Incluir
    Private Sub DisableIncluir()
        BTNINCLUIR.Enabled = False
    End Sub
    ' Habilitar Imoveis para Edicao
    Private Sub EnableImovelFields()
        ' Select gives the first box focus so typing can start at once; the remaining boxes become
        ' editable too.
        TXTImovel.Select()
        TXTImovel.ReadOnly = False
        TXTProprietario.ReadOnly = False
        TXTMunicipio.ReadOnly = False
        TXTEstado.ReadOnly = False
        TXTComarca.ReadOnly = False
        TXTMatricula.ReadOnly = False
        TXTCartorio.ReadOnly = False
        TXTCodigoIncra.ReadOnly = False
        TXTCertifica.ReadOnly = False
        TXTAtrt.ReadOnly = False
    End Sub
    ' Desabilitar Imoveis para Edicao
    Private Sub DisableImovelFields()
        ' ReadOnly, not Enabled, is used, so locked boxes can still be selected and copied.
        TXTImovel.ReadOnly = True
        TXTProprietario.ReadOnly = True
        TXTMunicipio.ReadOnly = True
        TXTEstado.ReadOnly = True
        TXTComarca.ReadOnly = True
        TXTMatricula.ReadOnly = True
        TXTCartorio.ReadOnly = True
        TXTCodigoIncra.ReadOnly = True
        TXTCertifica.ReadOnly = True
        TXTAtrt.ReadOnly = True
    End Sub

    ' Habilitar Proprietario para Edicao
    Private Sub EnableProprietarioFields()
        TXTProprieta.Select()
        TXTProprieta.ReadOnly = False
        TXTIdentifica.ReadOnly = False
        TXTEndereco.ReadOnly = False
        TXTCpfcpj.ReadOnly = False
        TXTConjuge.ReadOnly = False
        TXTConjuidenti.ReadOnly = False
        TXTConjucpf.ReadOnly = False
    End Sub
    ' Desabilitar Proprietario para Edicao
    Private Sub DisableProprietarioFields()
        TXTProprieta.ReadOnly = True
        TXTIdentifica.ReadOnly = True
        TXTEndereco.ReadOnly = True
        TXTCpfcpj.ReadOnly = True
        TXTConjuge.ReadOnly = True
        TXTConjuidenti.ReadOnly = True
        TXTConjucpf.ReadOnly = True
    End Sub

    ' Habilitar Responsável Técnico para Edicao
    Private Sub EnableResponsavelTecnicoFields()
        TXTResptec.Select()
        TXTResptec.ReadOnly = False
        TXTTitulo.ReadOnly = False
        TXTCR.ReadOnly = False
        TXTCOD.ReadOnly = False
    End Sub

    Private Sub DisableResponsavelTecnicoFields()
        TXTResptec.ReadOnly = True
        TXTTitulo.ReadOnly = True
        TXTCR.ReadOnly = True
        TXTCOD.ReadOnly = True
    End Sub

    ''
    '' Funcoes de LIMPEZA
    ''

    ' Limpar Id Imovel
    Private Sub ClearImovelId()
        _imovelId = 0
    End Sub
    ' Limpar Id Proprietario
    Private Sub ClearProprietarioId()
        _proprietarioId = 0
    End Sub
    ' Limpar Responsável Técnico Id
    Private Sub ClearResponsavelTecnicoId()
        _responsavelTecnicoId = 0
    End Sub
    ' Limpar Campos Imoveis
    Private Sub ClearImovelFields()
        TXTImovel.Text = [String].Empty
        TXTProprietario.Text = [String].Empty
        TXTMunicipio.Text = [String].Empty
        TXTEstado.Text = [String].Empty
        TXTComarca.Text = [String].Empty
        TXTMatricula.Text = [String].Empty
        TXTCartorio.Text = [String].Empty
        TXTCodigoIncra.Text = [String].Empty
        TXTCertifica.Text = [String].Empty
        TXTAtrt.Text = [String].Empty
    End Sub
    ' Limpar Campos Proprietario
    Private Sub ClearProprietarioFields()
        TXTProprieta.Text = [String].Empty
        TXTIdentifica.Text = [String].Empty
        TXTEndereco.Text = [String].Empty
        TXTCpfcpj.Text = [String].Empty
        TXTConjuge.Text = [String].Empty
        TXTConjuidenti.Text = [String].Empty
        TXTConjucpf.Text = [String].Empty
    End Sub
    ' Limpa Responsáveis Técnicos Campos
    Private Sub ClearResponsavelTecnicoFields()
        TXTResptec.Text = [String].Empty
        TXTTitulo.Text = [String].Empty
        TXTCR.Text = [String].Empty
        TXTCOD.Text = [String].Empty
    End Sub

    ''
    '' Funções de Exlusão de Objetos
    ''
    Private Sub CMDVOLTAR_Click(sender As Object, e As EventArgs) Handles BTNVOLTAR.Click
        ' Form.ActiveForm is the application's currently active form, which is this one while its
        ' button is being clicked.
        ActiveForm.Close()
    End Sub

    ' Excluir Registro
    Private Sub BTNEXCLUIR_Click(sender As Object, e As EventArgs) Handles BTNEXCLUIR.Click
        Dim activeTab As Object = TabControl1.SelectedTab
        HandleExlcuir(activeTab.Name)
    End Sub

    ''' <summary>
    ''' For each tab: delete by the stored Id, reload the list, reset the Id and boxes, and confirm.
    ''' A WebException from the delete stops the branch before the reload and message, and the
    ''' button reset at the end is skipped too.
    ''' </summary>
    Private Sub HandleExlcuir(activeTab As String)
        Select Case activeTab
            Case "TabImoveis"
                DeleteImovel()
                ObterImoveis()
                ClearImovelId()
                ClearImovelFields()
                MessageBox.Show("Imóvel excluído com sucesso!")
            Case "TabProprietarios"
                DeleteProprietario()
                ObterProprietarios()
                ClearProprietarioId()
                ClearProprietarioFields()
                MessageBox.Show("Proprietário excluído com sucesso!")
            Case "TabResponsaveisTecnicos"
                DeleteResponsavelTecnico()
                ObterResponsaveisTecnicos()
                ' In this branch the confirmation appears before the Id and boxes are cleared, so
                ' they still show the deleted record while the box is open.
                MessageBox.Show("Responsável Técnico excluído com sucesso!")
                ClearResponsavelTecnicoId()
                ClearResponsavelTecnicoFields()
        End Select
        ' Incluir keeps whatever state it had, so a new entry can be started straight after a
        ' delete.
        DisableDelete()
        DisableEdit()
        DisableSave()
    End Sub

    ' Excluir Imovel
    Private Sub DeleteImovel()
        Dim apiUrl As String = [String].Format(My.Settings.URLBD & "imoveis/{0}", _imovelId)
        Dim responseData As String

        Using wc As New WebClient()
            wc.Encoding = Encoding.UTF8
            ' The returned bytes are decoded, but the result does not affect the caller; failure
            ' is signalled only by the WebException WebClient raises on an error status.
            Dim response As Byte() = wc.UploadValues(apiUrl, "delete", New System.Collections.Specialized.NameValueCollection())
            responseData = Encoding.UTF8.GetString(response)
        End Using
    End Sub

    ' Excluir Proprietario
    Private Sub DeleteProprietario()
        Dim apiUrl As String = [String].Format(My.Settings.URLBD & "proprietarios/{0}", _proprietarioId)
        Dim responseData As String

        Using wc As New WebClient()
            wc.Encoding = Encoding.UTF8
            Dim response As Byte() = wc.UploadValues(apiUrl, "delete", New System.Collections.Specialized.NameValueCollection())
            responseData = Encoding.UTF8.GetString(response)
        End Using
    End Sub

    ' Excluir Responsável Técnico 
    Private Sub DeleteResponsavelTecnico()
        Dim apiUrl As String = [String].Format(My.Settings.URLBD & "resptecs/{0}", _responsavelTecnicoId)
        ' Shows the target URL in a modal box, and the request waits until it is dismissed.
        MsgBox(apiUrl)
        Dim responseData As String

        Using wc As New WebClient()
            wc.Encoding = Encoding.UTF8
            Dim response As Byte() = wc.UploadValues(apiUrl, "delete", New System.Collections.Specialized.NameValueCollection())
            responseData = Encoding.UTF8.GetString(response)
        End Using
    End Sub

    ''
    '' Teclas para pular
    ''

    ' Pressionar o enter pula para o proximo Objeto
    Private Sub TXTImovel_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXTImovel.KeyPress
        ' Every text box on all three tabs routes its KeyPress through HandleEnterKeyPressed, so
        ' Enter moves to the next field throughout the form.
        HandleEnterKeyPressed(e)
    End Sub

    Private Sub TXTProprieta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXTProprieta.KeyPress
        HandleEnterKeyPressed(e)
    End Sub

    Private Sub TXTResptec_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXTResptec.KeyPress
        HandleEnterKeyPressed(e)
    End Sub

    Private Sub HandleEnterKeyPressed(e As KeyPressEventArgs)
        ' Chr(13) is the carriage return that KeyPress reports for the Enter key; other keys fall
        ' through untouched.
        If e.KeyChar = Chr(13) Then
            ' SendKeys queues a Tab press, so focus moves by the form's TabIndex order, not by the
            ' order of these handlers.
            SendKeys.Send("{TAB}")
            ' Marking the event handled keeps the text box from processing the Enter character
            ' itself.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Handlers from here on are one per remaining text box and differ only in the control named by
    ''' Handles.
    ''' </summary>
    Private Sub TXTProprietario_KeyPress(sender As Object, e As KeyPressEventArgs) _
    Handles TXTProprietario.KeyPress
        HandleEnterKeyPressed(e)
    End Sub

    Private Sub TXTMunicipio_KeyPress(sender As Object, e As KeyPressEventArgs) _
    Handles TXTMunicipio.KeyPress
        HandleEnterKeyPressed(e)
    End Sub

    Private Sub TXTEstado_KeyPress(sender As Object, e As KeyPressEventArgs) _
    Handles TXTEstado.KeyPress
        HandleEnterKeyPressed(e)
    End Sub

    Private Sub TXTComarca_KeyPress(sender As Object, e As KeyPressEventArgs) _
    Handles TXTComarca.KeyPress
        HandleEnterKeyPressed(e)
    End Sub

    Private Sub TXTMatricula_KeyPress(sender As Object, e As KeyPressEventArgs) _
    Handles TXTMatricula.KeyPress
        HandleEnterKeyPressed(e)
    End Sub

    Private Sub TXTCartorio_KeyPress(sender As Object, e As KeyPressEventArgs) _
    Handles TXTCartorio.KeyPress
        HandleEnterKeyPressed(e)
    End Sub
    Private Sub TXTCodigoIncra_KeyPress(sender As Object, e As KeyPressEventArgs) _
    Handles TXTCodigoIncra.KeyPress
        HandleEnterKeyPressed(e)
    End Sub

    Private Sub TXTCertifica_KeyPress(sender As Object, e As KeyPressEventArgs) _
    Handles TXTCertifica.KeyPress
        HandleEnterKeyPressed(e)
    End Sub

    Private Sub TXTAtrt_KeyPress(sender As Object, e As KeyPressEventArgs) _
    Handles TXTAtrt.KeyPress
        HandleEnterKeyPressed(e)
    End Sub

    Private Sub TXTIdentifica_KeyPress(sender As Object, e As KeyPressEventArgs) _
    Handles TXTIdentifica.KeyPress
        HandleEnterKeyPressed(e)
    End Sub

    Private Sub TXTCpfcpj_KeyPress(sender As Object, e As KeyPressEventArgs) _
    Handles TXTCpfcpj.KeyPress
        HandleEnterKeyPressed(e)
    End Sub

    Private Sub TXTEndereco_KeyPress(sender As Object, e As KeyPressEventArgs) _
    Handles TXTEndereco.KeyPress
        HandleEnterKeyPressed(e)
    End Sub

    Private Sub TXTConjuge_KeyPress(sender As Object, e As KeyPressEventArgs) _
    Handles TXTConjuge.KeyPress
        HandleEnterKeyPressed(e)
    End Sub

    Private Sub TXTConjuidenti_KeyPress(sender As Object, e As KeyPressEventArgs) _
    Handles TXTConjuidenti.KeyPress
        HandleEnterKeyPressed(e)
    End Sub

    Private Sub TXTConjucpf_KeyPress(sender As Object, e As KeyPressEventArgs) _
    Handles TXTConjucpf.KeyPress
        HandleEnterKeyPressed(e)
    End Sub

    Private Sub TXTTitulo_KeyPress(sender As Object, e As KeyPressEventArgs) _
    Handles TXTTitulo.KeyPress
        HandleEnterKeyPressed(e)
    End Sub

    ''' <summary>
    ''' The method name and the control differ; the Handles clause on TXTCR is what attaches it.
    ''' </summary>
    Private Sub TXTXcr_KeyPress(sender As Object, e As KeyPressEventArgs) _
    Handles TXTCR.KeyPress
        HandleEnterKeyPressed(e)
    End Sub

    Private Sub TXTCOD_KeyPress(sender As Object, e As KeyPressEventArgs) _
    Handles TXTCOD.KeyPress
        HandleEnterKeyPressed(e)
    End Sub

    ' Importar
    Private Sub BTNIMP_Click(sender As Object, e As EventArgs) Handles BTNIMP.Click
        Dim activeTab As Object = TabControl1.SelectedTab
        HandleImportar(activeTab.Name)
    End Sub

    ''' <summary>
    ''' Fills the active tab's boxes from the outside variables, writing the literal "X" into boxes
    ''' that have no source. It does not change ReadOnly, the stored Id or the buttons, so Editar or
    ''' Incluir is still needed before saving.
    ''' </summary>
    Private Sub HandleImportar(activeTab As String)
        Select Case activeTab
            Case "TabImoveis"
                TXTImovel.Text = X02
                TXTProprietario.Text = X03
                TXTMunicipio.Text = X04
                TXTEstado.Text = X05
                TXTComarca.Text = X06
                TXTMatricula.Text = X07
                ' These two imóvel boxes always receive the literal "X".
                TXTCartorio.Text = "X"
                TXTCodigoIncra.Text = "X"
                TXTCertifica.Text = X08
                TXTAtrt.Text = X74
            Case "TabProprietarios"
                TXTProprieta.Text = X03
                ' Apart from the name and TXTCpfcpj, every proprietário box receives the literal
                ' "X".
                TXTIdentifica.Text = "X"
                TXTCpfcpj.Text = X09
                TXTEndereco.Text = "X"
                TXTConjuge.Text = "X"
                TXTConjuidenti.Text = "X"
                TXTConjucpf.Text = "X"
            Case "TabResponsaveisTecnicos"
                ' TXTCOD takes X01, and HandleExportar writes TXTCOD back to X01.
                TXTCOD.Text = X01
                TXTResptec.Text = X71
                TXTTitulo.Text = X72
                TXTCR.Text = X73
        End Select
    End Sub

    ' Exportar
    Private Sub BTNEXP_Click(sender As Object, e As EventArgs) Handles BTNEXP.Click
        Dim activeTab As Object = TabControl1.SelectedTab
        HandleExportar(activeTab.Name)
    End Sub

    ''' <summary>
    ''' Copies the active tab's boxes back into the same variables HandleImportar reads, sets
    ''' FLAGBDEXP to True and closes the form. An unmatched tab name does neither.
    ''' </summary>
    Private Sub HandleExportar(activeTab As String)
        Select Case activeTab
            Case "TabImoveis"
                X02 = TXTImovel.Text
                X03 = TXTProprietario.Text
                X04 = TXTMunicipio.Text
                X05 = TXTEstado.Text
                X06 = TXTComarca.Text
                X07 = TXTMatricula.Text
                X08 = TXTCertifica.Text
                X74 = TXTAtrt.Text
                ' FLAGBDEXP is set before closing, so whatever runs when the form closes can
                ' already read it.
                FLAGBDEXP = True
                ActiveForm.Close()
            Case "TabProprietarios"
                ' Only the name and CPF/CNPJ boxes are exported from this tab, and X03 is shared
                ' with the imóvel branch, so the last export wins.
                X03 = TXTProprieta.Text
                X09 = TXTCpfcpj.Text
                FLAGBDEXP = True
                ActiveForm.Close()
            Case "TabResponsaveisTecnicos"
                X01 = TXTCOD.Text
                X71 = TXTResptec.Text
                X72 = TXTTitulo.Text
                X73 = TXTCR.Text
                FLAGBDEXP = True
                ActiveForm.Close()
        End Select
    End Sub

    ' Video Botão Trazer vídeo do portifólio
    Private Sub BTNVIDEO_Click(sender As Object, e As EventArgs) Handles BTNVIDEO.Click
        ' Process.Start with an address opens it in the system's default handler, normally the web
        ' browser.
        System.Diagnostics.Process.Start("https://video.example/tutorial-memorial")
    End Sub

End Class
