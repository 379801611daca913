' Declares shared module-level state: numeric and text coordinate pairs, a pi constant, and a
' registry key with its subkey path.
Imports Microsoft.Win32
Module ModSHPEXP

    Public FLGSHP As Integer
    Public ITIPO As Integer
    Public UTMX, UTMY As Double
    Public XUTMX, XUTMY As String

    Public PI As Double = 3.14159265358979
    Public K_IESREG As RegistryKey
    Public IESREG As String = "Software\\Valnero\\IMPEXPSHP"
End Module
