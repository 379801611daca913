' Declares the controls of a Windows Forms window, its disposal and its constructor, along with
' fixed-size string arrays for per-point values and short lists. The constructor calls
' InitializeComponent, which must run before any WithEvents control field is used. Dispose frees
' the components container only on an explicit dispose, then always passes on to the base Form.
Partial Public Class FormMEMORIAL
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Child components are released only when Disposing is True; on the finalizer path they
        ' may already have been collected.
        If Disposing Then
            ' components can be Nothing when no container was created, so the check avoids a
            ' NullReferenceException.
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        ' Runs in both cases so the base Form still frees its window handle.
        MyBase.Dispose(Disposing)
    End Sub

    'Exigido pelo Windows Form Designer

    Public WithEvents NameLabel As Label
    Public WithEvents TXT02 As TextBox
    Public WithEvents TXT03 As TextBox
    Public WithEvents LocationLabel As Label
    Public WithEvents TXT04 As TextBox
    Public WithEvents OwnerLabel As Label
    Public WithEvents TXT05 As TextBox
    Public WithEvents AreaLabel As Label
    Public WithEvents TXT07 As TextBox
    Public WithEvents NeighborhoodLabel As Label
    Public WithEvents GRBOX_GERAL As GroupBox
    Public WithEvents Label10 As Label
    Public WithEvents Label11 As Label
    Public WithEvents ComboBox5 As ComboBox
    Public WithEvents ComboBox6 As ComboBox
    Public WithEvents GRBOX2 As GroupBox
    Public WithEvents LBPONTOS As ListBox
    Public WithEvents TXTPONTO As TextBox
    Public WithEvents TXTCONFRONTANTE As TextBox
    Public WithEvents TXTSITUACAO As TextBox
    Public WithEvents ComboBox2 As ComboBox
    Public WithEvents ComboBox33 As ComboBox
    Public WithEvents Label12 As Label
    Public WithEvents Label13 As Label
    Public WithEvents Label14 As Label
    Public WithEvents Label15 As Label
    Public WithEvents Label16 As Label
    Public WithEvents Label17 As Label
    Public WithEvents Label18 As Label
    Public WithEvents Label19 As Label
    Public WithEvents Label20 As Label
    Public WithEvents Label22 As Label
    Public WithEvents ComboBox1 As ComboBox
    Public WithEvents GRBOX3 As GroupBox
    Public WithEvents ExitButton As Button
    Public WithEvents CMDINSERIRFORMATO As Button
    Public WithEvents CMDGERARMEMORIALDOCLSP As Button
    Public WithEvents CMDQUADROANALITICO As Button
    Public WithEvents CMDSALVARDADOS As Button
    Public WithEvents CMDSELECIONARPOLILINHA As Button
    Public WithEvents CMDABRIRDADOS As Button
    Public WithEvents GRBOX4 As GroupBox

    ''' <summary>
    ''' Each array has upper bound 99999, giving 100000 slots (0 to 99999) that stay Nothing until
    ''' assigned; writing at index 100000 raises IndexOutOfRangeException.
    ''' </summary>
    Dim XVERTICE(99999) As String
    Dim XPONTO(99999) As String
    Dim XDISTANCIA(99999) As String
    Dim XAZIMUTE(99999) As String
    Dim XCOORDX(99999) As String
    Dim XCOORDY(99999) As String
    Dim XSITUACAO(99999) As String
    Dim XCONFRONTA(99999) As String
    Dim XFESCALA(99999) As String
    Dim XLATITUDE(99999) As String
    Dim XLONGITUDE(99999) As String
    Dim XRAIO(99999) As String
    Dim XCOMP(99999) As String
    ''' <summary>
    ''' These sizes are also upper bounds: XLPONTO holds 5 entries and _situationLabels holds 6.
    ''' </summary>
    Dim XLPONTO(4) As String
    Dim _situationLabels(5) As String
    Dim XLCONFRO(4) As String
    Dim _situationTexts(5) As String
    Dim XLCONFROX(4) As String
    ''' <summary>
    ''' With upper bound 7, _centralMeridians holds 8 entries; XLESC holds 20 and _heLabels 2.
    ''' </summary>
    Dim _centralMeridians(7) As String
    Dim XLESC(19) As String
    Dim _heLabels(1) As String
    Dim _formatLabels(4) As String
    Dim _memorialModels(7) As String
    Dim XLDATUM(3) As String
    Dim _ddCodeList(4) As String
    Dim _dcCodeList(4) As String

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this constructor when only user code is
    ''' debugged.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
