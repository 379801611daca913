' Declares the form's component container, tooltip, file dialogs and label, with private text,
' numeric and flag fields that any part of this Partial class can read and write.
Imports System.Runtime.CompilerServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FormMEMORIAL
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' WithEvents lets methods in any part of the class attach to these dialogs' events through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents LicenseLabel As System.Windows.Forms.Label

#Region "VARIAVEIS ESCOPO Nº 1"

    Dim _piValue As Double

    ''' <summary>
    ''' Int16 keeps this and the other Int16 fields between -32768 and 32767.
    ''' </summary>
    Dim _listIndex As Int16

    Dim _fileD As String
    Dim _fileM As String
    Dim _documentFile As String

    Dim VIXTIPO As Int16

    Dim _pointCount As Int16

    Dim _utmEasting As String
    Dim _utmNorthing As String

    Dim _latitudeText As String
    Dim _longitudeText As String

    Dim _latitudeCm As Double
    Dim _longitudeCm As Double

    Dim _cmText As String

    Dim VFATORESCALA As String

    Dim XDATA As String

    Dim XAREAM2 As String
    Dim XAREAHA As String
    Dim XPERIMETRO As String
    Dim XPONTOX As String

    Dim XLONGIT As String
    Dim XLATITU As String

    Dim XFATORK As String

    Dim XCONVER As String
    Dim XDATUM As String
    ''' <summary>
    ''' Until assigned, this Boolean is False, the Double fields are 0 and the String fields are
    ''' Nothing.
    ''' </summary>
    Dim XFLAGVERIFICA As Boolean

    Dim _flagC As String

    Dim _flagV As String

    Dim IDATUM As Int32
    Dim _distanceDecimals As Int32
    Dim _coordinateDecimals As Int32

    Dim _mcText As String

#End Region
End Class
