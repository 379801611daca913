' Holds program-wide public variables: two registry key handles with their subkey path strings,
' plus drive, file, type, number and text fields, so a value set in one routine stays readable in
' any other.
Option Explicit On
Imports Bricscad.ApplicationServices, Teigha.DatabaseServices
Imports Teigha.Geometry, Bricscad.EditorInput
Imports BricscadDb = Teigha
Imports BricscadApp = Bricscad.ApplicationServices.Application
Imports Microsoft.VisualBasic.FileIO
Public Module ModMEMORIALLOTES
'VARIAVEIS UTILIZADAS PARA LEITURA DO XML
'*******************************************************************************
Public K_MICREG As Microsoft.Win32.RegistryKey
Public K_MLOREG As Microsoft.Win32.RegistryKey
''' <summary>
''' VB strings do not treat backslashes as escapes, so these paths keep each doubled backslash
''' exactly as written.
''' </summary>
Public MICREG As String = "Software\\Valnero"
Public MLOREG As String = "Software\\Valnero\\\\MEMORIALLOTES"
Public VSXIDE As String, VSXIDEV As String
Public VSXDRV As String, VSXDRVT As String
Public VSXMLARQ As String, VSXMLARQT As String
''' <summary>
''' Short fields range from -32768 to 32767.
''' </summary>
Public VIXMLARQT As Short
Public NOMEARQ As String
Public II As Short, JJ As Short, KK As Short
Public VIXTIPO As Short
Public VIXNR As Short
Public VSXOBSERVA As String
Public VSXNOMERESP As String
Public VSXTITULO As String
Public VSXCREA As String
Public VSXART As String
'*******************************************************************************
End Module
