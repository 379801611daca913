' Holds the shared state of a Windows form that runs inside BricsCAD: many parallel string arrays
' indexed by the same position, small fixed-size string arrays, two integer flags, and the active
' drawing document with its editor. These fields are set when the form is created, before the
' constructor runs InitializeComponent, and Dispose releases the designer's components.
Imports System.Math
Imports Newtonsoft.Json
Imports Bricscad.Windows
Imports Bricscad.ApplicationServices

Imports Teigha.Runtime
Imports Teigha.DatabaseServices
Imports Teigha.Geometry
Imports Teigha.Colors
Partial Public Class FormMEMORIALINCRA
    Inherits System.Windows.Forms.Form

    Dim FRM As New FORMBD
    ''' <summary>
    ''' Inside this class, an unqualified PI resolves to this field rather than the one imported
    ''' from System.Math.
    ''' </summary>
    Dim PI As Double = 3.14159265358979

    ''' <summary>
    ''' VB array bounds are inclusive, so each array here has 100000 slots, indices 0 to 99999; the
    ''' group declared with 9999 has 10000.
    ''' </summary>
    Dim XVERTICE(99999) As String, XPONTO(99999) As String, XDISTANCIA(99999) As String, XAZIMUTE(99999) As String
    Dim XCOORDX(99999) As String, XCOORDY(99999) As String, XCOORDZ(99999) As String
    Dim XSGX(99999) As String, XSGY(99999) As String, XSGZ(99999) As String
    Dim XSITUACAO(99999) As String, XCONFRONTA(99999) As String, XFESCALA(99999) As String
    Dim XLATITUDE(99999) As String, XLONGITUDE(99999) As String, XRAIO(99999) As String
    Dim XCOMP(99999) As String, XHANDLE(99999) As String
    Dim XCOORDTLX(9999) As String, XCOORDTLY(9999) As String, XCOORDTLZ(9999) As String
    Dim XLATDEC(9999) As String, XLONDEC(9999) As String, XDISTUTM(9999) As String
    Dim XDISTTL(9999) As String, XAZMUTM(9999) As String, XAZMTL(9999) As String
    Dim XMETPOS(9999) As String, XTIPLIM(9999) As String, XCNS(9999) As String, XMATR(9999) As String, XDADOSPDF(9999) As String

    Dim XLPONTO(4) As String, XLSITUA(5) As String, XLCONFRO(4) As String
    Dim XLSITUAX(5) As String, XLCONFROX(4) As String
    Dim XLMC(7) As String, XLHE(1) As String, XLCC(5) As String, XLESC(19) As String
    Dim XLFOR(9) As String, XLDATUM(3) As String
    Dim XLNCDA(5) As String, XLNCDD(4) As String, XLNCDC(12) As String, XLNCDG(12) As String, XLNCDS(4) As String
    Dim XFLAGNORMAU As Integer = 0, XFLAGNORMAS As Integer = 0
    ''' <summary>
    ''' Read once when the form is constructed, so a document must be open then, and the field keeps
    ''' pointing at that document afterwards.
    ''' </summary>
    Dim doc As Bricscad.ApplicationServices.Document = Bricscad.ApplicationServices.Application.DocumentManager.MdiActiveDocument
    Dim ed As Bricscad.EditorInput.Editor = doc.Editor

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            ' Designer components are released only on an explicit dispose; the base call runs
            ' either way.
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
End Class
