' Declares the designer side of the form: a tooltip, labels and a button, class-level fields
' holding file names, counts, coordinate text and flags, and a user32 import for bringing a window
' to the front.
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.FileIO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormMEMORIALGERAL
    Inherits System.Windows.Forms.Form

    'Requerido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Unlike the controls below, ToolTip1 is not declared WithEvents, so no Handles clause can
    ''' name it.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LBL02 As System.Windows.Forms.Label
    Friend WithEvents LBL03 As System.Windows.Forms.Label
    Friend WithEvents LBL04 As System.Windows.Forms.Label
    Friend WithEvents LBL05 As System.Windows.Forms.Label
    Friend WithEvents LBL07 As System.Windows.Forms.Label
    Friend WithEvents CMDSAIR As System.Windows.Forms.Button
    Friend WithEvents LBLVSXIDELIC As System.Windows.Forms.Label

  ''' <summary>
  ''' Dim at class level makes these fields Private; they start at 0, False or Nothing until
  ''' assigned.
  ''' </summary>
  Dim SelectedPointIndex As Integer
  Dim _dataFileName As String
  Dim _memorialFileName As String
  Dim _documentFileName As String
  Dim VIXTIPO As Short
  Dim _pointCount As Integer
  Dim _utmX As String
  Dim _utmY As String
  Dim _latitude As String
  Dim _longitude As String
  Dim VLADEC As String
  Dim VLODEC As String
  Dim VLAD As Double
  Dim VLOD As Double
  Dim Latitude As Double
  Dim Longitude As Double
  Dim VCM As String
  Dim VFATORESCALA As String
  Dim XDATA As String
  Dim XAREAM2 As String, XAREAHA As String, XPERIMETRO As String, XPONTOX As String, XLONGIT As String, XLATITU As String, XFATORK As String, XCONVER As String, XDATUM As String

  Dim XFLAGVERIFICA As Boolean
  Dim _flagC As String
  Dim _flagV As String
  Dim IDATUM As Integer
  Dim NCDA As Integer, NCDD As Integer, NCDC As Integer, NCDG As Integer
  Dim CentralMeridian As String
  Dim FontName As String
  ''' <summary>
  ''' The array has no size yet and stays Nothing until given one, so indexing it first throws.
  ''' </summary>
  Dim CtrlPos() As ControlPlaces

  ''' <summary>
  ''' The empty body is never run; DllImport routes calls to user32, which returns nonzero when the
  ''' window comes forward.
  ''' </summary>
  <DllImport("user32", EntryPoint:="SetForegroundWindow")> Public Shared Function SetForegroundWindow(ByVal hwnd As IntPtr) As Integer
  End Function
End Class
