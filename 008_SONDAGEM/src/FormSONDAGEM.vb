' Declares the form-level state of a Windows Forms class: a tooltip, open and save file dialogs,
' and counters, strings and flags held as fields so every method of the class shares them between
' calls.
Option Strict Off
Option Explicit On
Imports System.Math
Imports System.Windows.Forms.Control
Imports TDLib.MaterialLib
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class FormSONDAGEM
	Inherits System.Windows.Forms.Form

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' WithEvents lets methods handle this dialog's events through Handles clauses.
	''' </summary>
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog

    ''' <summary>
    ''' One As clause covers every name in the list, so I, J and K are all 16-bit Short, limited to
    ''' -32768 through 32767.
    ''' </summary>
    Dim I, J, K As Short
    Dim NG As Short
    Dim NM As Short
    Dim ILB As Short
    Dim ILBM As Short
    Dim ILM1, ILM2, ILM3, ILM4 As Short
	Dim TB As String
	Dim PI As Double
	Dim TXT As String
    Dim XARQDAT As String
    Dim XARQTXT As String
    Dim XARQREF As String
    Dim XNOME As String
    Dim XTIPO As Short
    Dim FLAGGEO As Boolean
    Dim FLAGSALVAR As Boolean
	Dim XFLAGVERIFICA As Boolean
	Dim FLAGINS As Boolean
    Dim GOLPESX As String
    Dim MATERIALX As String
    Dim TXTHT1 As String
    Dim TXTHT2 As String
    Dim TXTHT3 As String
    Dim TXTHT4 As String
End Class
