' Holds module-wide registry paths, key handles and flags, and formats numbers in pt-BR style with
' a chosen decimal count.
Imports Microsoft.Win32

Module ModMEMORIAL
    Public Index As Short
    'REGISTRO
    Public MICREG As String = "Software\\Valnero"
    Public MLUREG As String = "Software\\Valnero\\\\MEMORIALLOTEURB"
    Public K_MICREG As RegistryKey
    Public K_MLUREG As RegistryKey
    Public FLAGOK As Boolean
    Public VSXIDE, VSXIDEV, VSXDRV, VSXDRVT, VSXIDELIC As String
    Public VIXTIPO As Short
    Public VSXARQD As String
    Public VSXMEARQ As String
    Public NOMEARQ As String
    ''' <summary>
    ''' "N" with DD decimals under pt-BR uses period grouping and comma decimals: CONVNUMMIL(1234.5,
    ''' 2) gives "1.234,50".
    ''' </summary>
    Public Function CONVNUMMIL(ByVal VV As Double, ByVal DD As Integer) As String
        Return VV.ToString("N" & DD, System.Globalization.CultureInfo.CreateSpecificCulture("pt-BR"))
    End Function
    ''' <summary>
    ''' Val stops at a comma, so "1,5" with DD 1 gives "1,0".
    ''' </summary>
    Public Function CONVSTRMIL(ByVal VV As String, ByVal DD As Integer) As String
        Return Val(VV).ToString("N" & DD, System.Globalization.CultureInfo.CreateSpecificCulture("pt-BR"))
    End Function
End Module
