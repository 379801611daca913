' Holds a Windows Forms form's control fields, a set of large per-index string arrays and smaller
' option lists, plus its constructor and disposal. The constructor builds the controls through
' InitializeComponent, and only after that do the WithEvents fields refer to live controls and any
' Handles clauses on them take effect. The arrays are declared here with their sizes and nothing
' writes to them in this file. Dispose releases the form's component container before passing
' control to the base Form cleanup.
Partial Public Class FormMEMORIALGERAL
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public WithEvents labelField02 As System.Windows.Forms.Label
    ''' <summary>
    ''' Declared WithEvents so that handlers bound with Handles clauses attach whenever a control is
    ''' assigned to the field; each field stays Nothing until InitializeComponent assigns it.
    ''' </summary>
    Public WithEvents TXT02 As System.Windows.Forms.TextBox
    Public WithEvents TXT03 As System.Windows.Forms.TextBox
    Public WithEvents labelField03 As System.Windows.Forms.Label
    Public WithEvents TXT04 As System.Windows.Forms.TextBox
    Public WithEvents labelField04 As System.Windows.Forms.Label
    Public WithEvents TXT05 As System.Windows.Forms.TextBox
    Public WithEvents labelField05 As System.Windows.Forms.Label
    Public WithEvents TXT07 As System.Windows.Forms.TextBox
    Public WithEvents labelField07 As System.Windows.Forms.Label
    Public WithEvents GRBOX_GERAL As System.Windows.Forms.GroupBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Public WithEvents GRBOX2 As System.Windows.Forms.GroupBox
    Public WithEvents LBPONTOS As System.Windows.Forms.ListBox
    Public WithEvents TXTPONTO As System.Windows.Forms.TextBox
    Public WithEvents TXTCONFRONTANTE As System.Windows.Forms.TextBox
    Public WithEvents TXTSITUACAO As System.Windows.Forms.TextBox
    Public WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox33 As System.Windows.Forms.ComboBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Public WithEvents GRBOX3 As System.Windows.Forms.GroupBox
    Public WithEvents buttonExit As System.Windows.Forms.Button
    Public WithEvents CMDINSERIRFORMATO As System.Windows.Forms.Button
    Public WithEvents CMDGERARMEMORIALDOC As System.Windows.Forms.Button
    Public WithEvents CMDQUADROANALITICO As System.Windows.Forms.Button
    Public WithEvents CMDSALVARDADOS As System.Windows.Forms.Button
    Public WithEvents CMDSELECIONARPOLILINHA As System.Windows.Forms.Button
    Public WithEvents CMDABRIRDADOS As System.Windows.Forms.Button
    Public WithEvents GRBOX4 As System.Windows.Forms.GroupBox

#Region " Boxes e Declarações: "

    Private Pi As Double = 3.14159265358979
    ''' <summary>
    ''' Visual Basic array declarations give the upper bound, not the length, so each of these
    ''' arrays has 100000 elements, indices 0 to 99999, and every element starts as Nothing until
    ''' code writes to it.
    ''' </summary>
    Private XVERTICE(99999) As String
    Private XPONTO(99999) As String
    Private XDISTANCIA(99999) As String
    Private XAZIMUTE(99999) As String
    Private XCOORDX(99999) As String
    Private XCOORDY(99999) As String
    Private XSITUACAO(99999) As String
    Private XCONFRONTA(99999) As String
    Private XFESCALA(99999) As String
    Private XLATITUDE(99999) As String
    Private XLONGITUDE(99999) As String
    Private XLATDEC(99999) As String
    Private XLONDEC(99999) As String
    Private _coordZ(99999) As String
    Private XRAIO(99999) As String
    Private XCOMP(99999) As String

    ''' <summary>
    ''' These smaller lists use the same upper-bound rule: XLPONTO(4) holds 5 entries and
    ''' MemorialModels(63) holds 64, so a loop over one must run to its upper bound inclusive.
    ''' </summary>
    Private XLPONTO(4) As String
    Private _listSituations(5) As String
    Private XLCONFRO(4) As String
    Private SituationTexts(5) As String
    Private XLCONFROX(4) As String
    Private MeridianCodes(7) As String
    Private XLESC(19) As String
    Private _listHe(1) As String
    Private PaperFormats(5) As String
    Private XLDATUM(3) As String
    Private NumDecimalsAOptions(5) As String
    Private NumDecimalsDOptions(4) As String
    Private NumDecimalsCOptions(6) As String
    Private NumDecimalsGOptions(6) As String
    Private MemorialModels(63) As String

#End Region

    ''' <summary>
    ''' InitializeComponent must run before any control field is touched, since until then every
    ''' WithEvents field is Nothing and accessing a member on it throws.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call; during finalization the managed
        ' container is skipped because it may already have been finalized.
        If Disposing Then
            ' The Nothing check covers a form whose component container was never created,
            ' avoiding a NullReferenceException.
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        ' Runs whether or not Disposing is True, so the base Form releases its own resources in
        ' both cases.
        MyBase.Dispose(Disposing)
    End Sub

End Class
