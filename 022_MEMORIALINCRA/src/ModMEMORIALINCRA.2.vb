Imports System.Data.OleDb
Module ModMEMORIALINCRA

    ''' <summary>
    ''' Module fields are shared by every caller in the process, so a value written anywhere is seen
    ''' everywhere.
    ''' </summary>
    Public XCPJ As String

    Public K_MEMREG As Microsoft.Win32.RegistryKey
    Public K_MICREG As Microsoft.Win32.RegistryKey
    Public XCADV As String
    Public FLAGOK As Boolean
    Public FLAGMSG As Boolean
    Public FLAGBDEXP As Boolean
    Public FORMBDABA As Integer
    Public XIDEV As String
    Public XNSERIE As String
    Public XNCG As String
    Public XITIPO As Integer
    Public XCODIGO As String
    Public XCODIGOI As String
    Public XRETCOD As Integer
    Public XARQ As String
    Public XARQ1 As String
    Public XARQ2 As String
    Public XDRV As String
    Public XDRVT As String
    Public I As Integer
    Public X01 As String
    Public X02 As String
    Public X03 As String
    Public X04 As String
    Public X05 As String
    Public X06 As String
    Public X07 As String
    Public X08 As String
    Public X09 As String
    Public X10 As String
    Public X11 As String
    Public X12 As String
    Public X13 As String
    Public X14 As String
    Public X15 As String
    Public X16 As String
    Public X17 As String
    Public X18 As String
    Public X19 As String
    Public X20 As String
    Public X21 As String
    Public X22 As String
    Public X23 As String
    Public X23A As String
    Public X23B As String
    Public X24 As String
    Public X25 As String
    Public X26 As String
    Public X27 As String
    Public X28 As String
    Public X29 As String
    Public X30 As String
    Public X31 As String
    Public X32 As String
    Public X33 As String
    Public X34 As String
    Public X35 As String
    Public X36 As String
    Public X37 As String
    Public X38 As String
    Public X39 As String
    Public X40 As String
    Public X41 As String
    Public X42 As String
    Public X43 As String
    Public X44 As String
    Public X45 As String
    Public X46 As String
    Public X47 As String
    Public X48 As String
    Public X49 As String
    Public X50 As String
    Public X51 As String
    Public X52 As String
    Public X53 As String
    Public X54 As String
    Public X55 As String
    Public X56 As String
    Public X57 As String
    Public X58 As String
    Public X59 As String
    Public X60 As String
    Public X61 As String
    Public X62 As String
    Public X63 As String
    Public X64 As String
    Public X65 As String
    Public X66 As String
    Public X67 As String
    Public X68 As String
    Public X69 As String
    Public X70 As String
    Public X71 As String
    Public X72 As String
    Public X73 As String
    Public X74 As String
    Public X75 As String
    Public X76 As String
    Public X77 As String
    Public X78 As String
    Public X79 As String
    Public X80 As String
    Public X81 As String
    Public X82 As String
    Public X83 As String
    Public X84 As String
    Public X85 As String
    Public X86 As String
    Public X87 As String
    Public X88 As String
    Public X89 As String
    Public X90 As String
    Public XMODDOC As String
    Public XMODXLS As String
    Public LINHA As String
    ''' <summary>
    ''' MEMREG is the MICREG path plus one subkey, so a change to one path must be made in both.
    ''' </summary>
    Public MICREG As String = "Software\Valnero"
    Public MEMREG As String = "Software\Valnero\MEMORIALINCRA"

    ''' <summary>
    ''' DD sets the number of decimals, and pt-BR uses "." for thousands and "," for decimals:
    ''' 1234567.891 with DD = 2 gives "1.234.567,89", rounded.
    ''' </summary>
    Public Function CONVNUMMIL(ByVal VV As Double, ByVal DD As Integer) As String
        Dim formattedValue As String = VV.ToString("N" & DD, System.Globalization.CultureInfo.CreateSpecificCulture("pt-BR"))
        Return formattedValue
    End Function
    ''' <summary>
    ''' Val reads only a leading number with "." as the decimal point and returns 0 for empty text.
    ''' So "1234.5" with DD = 2 gives "1.234,50", but text already in Brazilian form such as
    ''' "1.234,5" reads as 1.234 and gives "1,23".
    ''' </summary>
    Public Function CONVSTRMIL(ByVal VV As String, ByVal DD As Integer) As String
        Dim formattedValue As String = CDbl(Val(VV)).ToString("N" & DD, System.Globalization.CultureInfo.CreateSpecificCulture("pt-BR"))
        Return formattedValue
    End Function

End Module
