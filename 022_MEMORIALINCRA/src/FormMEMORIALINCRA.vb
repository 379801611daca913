' Declares the instance fields of a Windows Forms form that imports BricsCAD geometry, database
' and editor namespaces, OLE DB and Json.NET. It holds a component container, two panels, and many
' string, numeric and flag fields, so every method of the form can read and write the same values
' while the form is alive.
Imports System.Environment
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports System.Data.OleDb
Imports System.ComponentModel
Imports Bricscad.Geometry
Imports Bricscad.Colors
Imports Bricscad.ApplicationServices
Imports Bricscad.DatabaseServices
Imports Bricscad.EditorInput
Imports Teigha.Geometry
Imports Newtonsoft
Imports Newtonsoft.Json

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormMEMORIALINCRA
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind to these panels with Handles clauses, and assigning a new
    ''' panel moves those bindings to it.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel

    ''' <summary>
    ''' Until assigned, Integer and Double fields here start at zero and String fields start as
    ''' Nothing rather than an empty string.
    ''' </summary>
    Dim ILBP As Integer
    Dim X00 As String

    'PROCEDIMENTOS GERAIS
    Dim XARQD As String
    Dim XARQM As String
    Dim XARQDOC As String
    Dim XARQRTF As String
    Dim XARQTXT As String
    Dim XTIPO As Integer
    Dim XSGL As Integer
    Dim XNPT As Integer
    Dim VUTMX As String
    Dim VUTMY As String
    Dim VUTMZ As String
    Dim VLA As String
    Dim VLO As String
    Dim VLADEC As String
    Dim VLODEC As String
    Dim VLAD As Double
    Dim VLOD As Double
    Dim VLR As String
    Dim VLACM As Double
    Dim VLOCM As Double
    Dim VCM As String
    Dim VFATORESCALA As String
    Dim XAREALOCM2 As String
    Dim XAREALOCHA As String
    Dim XPERILOCAL As String

    Dim XDATA As String
    Dim XAREAM2 As String
    Dim XAREAHA As String
    Dim XPERIMETRO As String
    Dim XPONTO1 As String
    Dim XLONGIT As String
    Dim XLATITU As String
    Dim XFATORK As String
    Dim XCONVER As String
    Dim XDATUM As String
    ''' <summary>
    ''' Boolean fields such as this one and FLAGNOVO start as False.
    ''' </summary>
    Dim XFLAGVERIFICA As Boolean
    Dim XFLAGC As String
    Dim XFLAGV As String
    Dim XFLAGIMP As String
    Dim IDATUM As Integer
    Dim NCDA As Integer
    Dim NCDD As Integer
    Dim NCDC As Integer
    Dim NCDG As Integer
    Dim NCDS As Integer
    Dim FLAGNOVO As Boolean
    Dim VSXNFONTE As String
    ' Variavel da aplicacao acadstartup para as de UTM

    Private CtrlPos() As ControlPlaces
End Class
