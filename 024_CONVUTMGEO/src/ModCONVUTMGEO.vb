Imports Microsoft.Win32

''' <summary>
''' Values the form shares with the CAD side: the conversion direction, the action code and the
''' point kept under MICREG.
''' </summary>
Module ModCONVUTMGEO

    Public ICONV As Integer
    Public XTIPO As Integer
    Public XUTMX, XUTMY As String

    Public K_MICREG As RegistryKey
    Public MICREG As String = "Software\Valnero"
End Module
