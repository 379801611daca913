' Holds the form's shared working state: fixed-size string arrays, lookup arrays and two flags,
' plus the AutoCAD document and editor that are active when the form is created. The constructor
' builds the controls, and Dispose releases the component container before handing off to the base
' form.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports System.ComponentModel


Partial Public Class FormMEMORIALINCRA
    Inherits System.Windows.Forms.Form

    Private components As IContainer

    'FUNÇÃO COMPARTILHADA
    Dim FRM As New FORMBD
    ''' <summary>
    ''' Hard-coded value, slightly below Math.PI at the fifteenth decimal place.
    ''' </summary>
    Dim PI As Double = 3.14159265358979
    'DEFINIÇÃO DE VETORES COM LIMITE MAIOR QUE 500
    Dim XVERTICE(99999) As String
    ''' <summary>
    ''' Upper bound 99999 gives 100000 slots (0 to 99999) in each array through XHANDLE, and index
    ''' 100000 throws IndexOutOfRangeException.
    ''' </summary>
    Dim XPONTO(99999) As String
    Dim XDISTANCIA(99999) As String
    Dim XAZIMUTE(99999) As String
    Dim XCOORDX(99999) As String
    Dim XCOORDY(99999) As String
    Dim XCOORDZ(99999) As String
    Dim XSGX(99999) As String
    Dim XSGY(99999) As String
    Dim XSGZ(99999) As String
    Dim XSITUACAO(99999) As String
    Dim XCONFRONTA(99999) As String
    Dim XFESCALA(99999) As String
    Dim XLATITUDE(99999) As String
    Dim XLONGITUDE(99999) As String
    Dim XRAIO(99999) As String
    Dim XCOMP(99999) As String
    Dim XHANDLE(99999) As String
    ''' <summary>
    ''' These arrays stop at 9999, a tenth of the size of those above.
    ''' </summary>
    Dim XCOORDTLX(9999) As String
    Dim XCOORDTLY(9999) As String
    Dim XCOORDTLZ(9999) As String
    Dim XLATDEC(9999) As String
    Dim XLONDEC(9999) As String
    Dim XDISTUTM(9999) As String
    Dim XDISTTL(9999) As String
    Dim XAZMUTM(9999) As String
    Dim XAZMTL(9999) As String
    Dim XMETPOS(9999) As String
    Dim XTIPLIM(9999) As String
    Dim XCNS(9999) As String
    Dim XMATR(9999) As String
    Dim XDADOSPDF(9999) As String
    ''' <summary>
    ''' Small tables: an upper bound of 4 means five entries.
    ''' </summary>
    Dim XLPONTO(4) As String
    Dim XLSITUA(5) As String
    Dim XLCONFRO(4) As String
    Dim XLSITUAX(5) As String
    Dim XLCONFROX(4) As String
    Dim XLMC(7) As String
    Dim XLHE(1) As String
    Dim XLCC(5) As String
    Dim XLESC(19) As String
    Dim XLFOR(9) As String
    Dim XLDATUM(3) As String
    Dim XLNCDA(5) As String
    Dim XLNCDD(4) As String
    Dim XLNCDC(12) As String
    Dim XLNCDG(12) As String
    Dim XLNCDS(4) As String
    Dim XFLAGNORMAU As Integer = 0
    Dim XFLAGNORMAS As Integer = 0

    ' OBJETO DO AUTOCAD ACTIVEX MICROESTAÇÃO

    Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
    ''' <summary>
    ''' Field initializers run before the constructor body, so a missing active document leaves doc
    ''' Nothing and this line throws during construction.
    ''' </summary>
    Dim ed As Editor = doc.Editor

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Container components are released only on an explicit Dispose, not from the finalizer.
        If Disposing Then
            If components IsNot Nothing Then components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub
End Class
