' Holds the program's shared state as public module members, plus two helpers that format numbers
' as Brazilian Portuguese text. Every routine in the project reads and writes the same registry
' key handles, flags, file and directory paths, and numbered string slots X01 to X90, so a value
' set in one routine is what the next one sees. Only the two registry path strings start with a
' value; the other strings and the keys start as Nothing, the flags as False and the integers as
' 0. The helpers keep no state and use no other member.
Imports System
Imports System.Math
Imports Microsoft
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.SystemIcons
Imports System.Collections.SortedList
Imports System.Drawing.Color
Imports System.Threading.Thread
Imports Newtonsoft
Imports System.Globalization
Imports System.Array
Imports Microsoft.Win32.Registry
''' <summary>
''' Every member is shared because it sits in a Module, so there is one copy per process and no
''' instance to create.
''' </summary>
Module ModMEMORIALINCRA
    Public XCPJ As String                                                                                       ' ARQUIVO CPJ
    ''' <summary>
    ''' Registry key handles that go with the MEMREG and MICREG path strings below; they stay
    ''' Nothing until assigned, so calling a method on them before that raises a
    ''' NullReferenceException.
    ''' </summary>
    Public K_MEMREG As Microsoft.Win32.RegistryKey
    Public K_MICREG As Microsoft.Win32.RegistryKey
    ''' <summary>
    ''' Status flags with no logic here; their meaning comes from the routines that set and test
    ''' them, and they read False until set.
    ''' </summary>
    Public FLAGOK As Boolean
    Public FLAGMSG As Boolean
    Public FLAGBDEXP As Boolean
    Public FORMBDABA As Integer
    Public XIDEV As String                                                                                      'ID DO USUARIO
    Public XNSERIE As String                                                                                    ' numero de serie
    Public XNCG As String
    Public XITIPO As Integer
    Public XCODIGO As String                                                                                    'DWGCODIGO
    Public XCODIGOI As String                                                                                   'DWGCODIGOI
    Public XRETCOD As Integer
    Public XARQ As String                                                                                       'ARQUIVO CSV
    Public XARQ1 As String                                                                         'ARQUIVO CSV
    Public XARQ2 As String                                                                         'ARQUIVO CSV
    Public XDRV As String                                                                                       'DIRETORIO DO ARQUIVO CSV
    Public XDRVT As String                                                                                      'DIRETORIO DO ARQUIVO CSV2
    Public XCADV As String                                                                                      'DIRETORIO DEST DO ARQUIVO CSV
    Public I As Integer                                                                                        'INDICE DE TABELA
    ''' <summary>
    ''' Numbered text slots, one field each; numeric fields are kept as text and can be turned into
    ''' display form with CONVSTRMIL.
    ''' </summary>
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
    Public X20 As String                                                                                       'campos do relatório Csv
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
    Public X30 As String                                                                                       ' TIPCP PMS TP_CODIGO
    Public X31 As String                                                                                       'CARTORIO
    Public X32 As String                                                                                       ' CNS
    Public X33 As String
    Public X34 As String
    Public X35 As String
    Public X36 As String
    Public X37 As String
    Public X38 As String
    Public X39 As String
    Public X40 As String
    Public X41 As String                                                                                        'CPM_FATOR
    Public X42 As String
    Public X43 As String
    Public X44 As String
    Public X45 As String
    Public X46 As String
    Public X47 As String
    Public X48 As String
    Public X49 As String                                                                                       'INCR ETAPA 1 01 - 2012
    Public X50 As String                                                                                       'INCR ETAPA 2 02 - 2013
    Public X51 As String                                                                                       'INCR ETAPA 3 03 - 2014
    Public X52 As String                                                                                        'INCR ETAPA 4 04 - 2015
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
    Public X64 As String                                                                                    ' rot                 > 1.1.2
    Public X65 As String                                                                                    'rot_append
    Public X66 As String
    Public X67 As String
    Public X68 As String
    Public X69 As String
    Public X70 As String                                                                                    'DWGCODIGO
    Public X71 As String                                                                                    'DWGCODIGOI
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
    Public LINHA As String                                                                                      'CADEIA TEXTO C/PARES DO ARQUIVO CSV
    ''' <summary>
    ''' Subkey paths relative to a registry root hive, with no leading backslash; MEMREG extends
    ''' MICREG by one level, so this program's settings sit beneath the shared parent key.
    ''' </summary>
    Public MICREG As String = "Software\Valnero"
    Public MEMREG As String = "Software\Valnero\MEMORIALINCRA"                                                                   'CAMINHO DE GRAVAÇÃO DOS REGISTROS

    ''' <summary>
    ''' Formats VV with DD decimal places and pt-BR separators, a point for thousands and a comma
    ''' for decimals. The culture is built on each call, so the thread's current culture never
    ''' changes the result; for example VV 1234.5 with DD 2 gives "1.234,50", and 1234.56 with DD 0
    ''' gives "1.235".
    ''' </summary>
    Public Function CONVNUMMIL(ByVal VV As Double, ByVal DD As Integer) As String
        CONVNUMMIL = VV.ToString("N" & DD, CultureInfo.CreateSpecificCulture("pt-BR"))

    End Function
    ''' <summary>
    ''' Same formatting for text input, but Val first reads only the leading number, with a point as
    ''' decimal mark: "1234.5" with DD 2 gives "1.234,50". An already Brazilian "1.234,56" is read
    ''' as 1.234 and gives "1,23", and text with no leading number such as "abc" becomes 0 and gives
    ''' "0,00".
    ''' </summary>
    Public Function CONVSTRMIL(ByVal VV As String, ByVal DD As Integer) As String
        CONVSTRMIL = Val(VV).ToString("N" & DD, CultureInfo.CreateSpecificCulture("pt-BR"))

    End Function

End Module
