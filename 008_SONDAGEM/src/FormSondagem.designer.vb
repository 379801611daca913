Partial Class FormSONDAGEM
    Inherits System.Windows.Forms.Form

    Dim LI(20) As String
    Dim LINHA(20) As String
    Dim GOLPES(99, 7) As String
    Dim GOLPESV(99, 7) As String
    Dim MATERIAL(99, 16) As String
    Dim MATERIALV(99, 16) As String
    Dim LMC(10) As String
    Dim LMN(10) As String
    Dim LMP(10) As String
    Dim LME(10) As Double
    Dim LMA(10) As Double
    Dim TIPOREL() As String = {"MODELO-1", "MODELO-2"}

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents TXTCLIE As System.Windows.Forms.TextBox
    Public WithEvents TXTREFE As System.Windows.Forms.TextBox
    Public WithEvents TXTENDR As System.Windows.Forms.TextBox
    Public WithEvents TXTNFUR As System.Windows.Forms.TextBox
    Public WithEvents TXTDIMA As System.Windows.Forms.TextBox
    Public WithEvents TXTCOT1 As System.Windows.Forms.TextBox
    Public WithEvents TXTENGE As System.Windows.Forms.TextBox
    Public WithEvents TXTDENU As System.Windows.Forms.TextBox
    Public WithEvents TXTDEST As System.Windows.Forms.TextBox
    Public WithEvents TXTBCES As System.Windows.Forms.TextBox
    Public WithEvents TXTNAIN As System.Windows.Forms.TextBox
    Public WithEvents TXTNAFI As System.Windows.Forms.TextBox
    Public WithEvents TXTNAINDH As System.Windows.Forms.TextBox
    Public WithEvents TXTNAFIDH As System.Windows.Forms.TextBox
    Public WithEvents TXTELC1 As System.Windows.Forms.TextBox
    Public WithEvents TXTELC2 As System.Windows.Forms.TextBox
    Public WithEvents TXTELC3 As System.Windows.Forms.TextBox
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents Label54 As System.Windows.Forms.Label
    Public WithEvents Label62 As System.Windows.Forms.Label
    Public WithEvents Label63 As System.Windows.Forms.Label
    Public WithEvents Frame6 As System.Windows.Forms.GroupBox
    Public WithEvents TXTHOFS1 As System.Windows.Forms.TextBox
    Public WithEvents TXTHOFS2 As System.Windows.Forms.TextBox
    Public WithEvents TXTNAFS2 As System.Windows.Forms.TextBox
    Public WithEvents TXTNAFS1 As System.Windows.Forms.TextBox
    Public WithEvents TXTNAFS3 As System.Windows.Forms.TextBox
    Public WithEvents TXTHOFS3 As System.Windows.Forms.TextBox
    Public WithEvents TXTNAFS4 As System.Windows.Forms.TextBox
    Public WithEvents TXTHOFS4 As System.Windows.Forms.TextBox
    Public WithEvents TXTDATAFS As System.Windows.Forms.TextBox
    Public WithEvents Label55 As System.Windows.Forms.Label
    Public WithEvents Label56 As System.Windows.Forms.Label
    Public WithEvents Label57 As System.Windows.Forms.Label
    Public WithEvents Label58 As System.Windows.Forms.Label
    Public WithEvents Label59 As System.Windows.Forms.Label
    Public WithEvents Label60 As System.Windows.Forms.Label
    Public WithEvents Label61 As System.Windows.Forms.Label
    Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label44 As System.Windows.Forms.Label
    Public WithEvents Label45 As System.Windows.Forms.Label
    Public WithEvents Label46 As System.Windows.Forms.Label
    Public WithEvents Label47 As System.Windows.Forms.Label
    Public WithEvents Label48 As System.Windows.Forms.Label
    Public WithEvents Label49 As System.Windows.Forms.Label
    Public WithEvents Label50 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents CMDFR1 As System.Windows.Forms.Button
    Public WithEvents CMDFR2 As System.Windows.Forms.Button
    Public WithEvents CMDFR3 As System.Windows.Forms.Button
    Public WithEvents FRMSONDAGEM As System.Windows.Forms.GroupBox
    Public WithEvents TXTPROF1S As System.Windows.Forms.TextBox
    Public WithEvents TXTPROF2S As System.Windows.Forms.TextBox
    Public WithEvents ComboBox1 As ComboBox
    Public WithEvents ComboBox2 As ComboBox
End Class
