' Holds project-wide public state, including registry key handles and paths, flags and many text
' fields, plus two functions that format numbers in pt-BR style with a chosen number of decimals.
Imports Microsoft.Win32

Partial Public Class FormMEMORIALGERAL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pairs a control with its left, top, width and height as Single values.
    ''' </summary>
    Private Structure ControlPlaces
        Public Contrl As Control
        Public Left, Top, Width, Height As Single
    End Structure

End Class

Friend Module ModMEMORIALGERAL
    Public CurrentIndex As Short
    ''' <summary>
    ''' Declared without a value, so both keys start as Nothing.
    ''' </summary>
    Public K_MICREG, K_MGEREG As RegistryKey
    Public MICREG As String = "Software\Valnero"
    Public MGEREG As String = "Software\Valnero\MEMORIALGERAL"
    Public FLAGOK As Boolean
    Public IdeName, IdeVersion, DriverName, DriverType, IdeLicense As String
    Public VIXTIPO As Short, UserName As String '09/05/2008
    Public MemorialFileName, MemorialFileType As String, VIXMEARQT As Short '10/10/2017
    Public NOMEARQ As String, XRETCOD As Integer
    Public Driver, XMODDOC, ModelSpreadsheet As String
    Public Text01, Text02, Text03, Text04, Text05, Text06, Text07, Text08, Text09, Text10 As String
    Public Text11, Text12, Text13, Text14, Text15, Text16, Text17, Text18, Text19, Text20 As String
    Public Text21, Text22, Text23, Text23A, Text23B, Text24, Text25, Text26, Text27, Text28, Text29, Text30 As String
    Public Text31, Text32, Text33, Text34, Text35, Text36, Text37, Text38, Text39, Text40 As String
    Public Text41, Text42, Text43, Text44, Text45, Text46, Text47, Text48, Text49, Text50 As String
    Public Text51, Text52, Text53, Text54, Text55, Text56, Text57, Text58, Text59, Text60 As String
    Public Text61, Text62, Text63, Text64, Text65, Text66, Text67, Text68, Text69, Text70 As String '16/12/2011
    Public Text71, Text72, Text73, Text74, Text75, Text76, Text77, Text78, Text79, Text80 As String '20/03/2012
    Public Text81, Text82, Text83, Text84, Text85, Text86, Text87, Text88, Text89, Text90 As String '20/03/2012
    Public LINHA As String

    ''' <summary>
    ''' The N specifier in pt-BR uses periods for thousands and a comma for decimals:
    ''' CONVNUMMIL(1234.5, 2) gives "1.234,50".
    ''' </summary>
    Public Function CONVNUMMIL(ByVal VV As Double, ByVal DD As Integer) As String
        '03/10/2022
        Return VV.ToString("N" & DD, System.Globalization.CultureInfo.CreateSpecificCulture("pt-BR"))
    End Function
    ''' <summary>
    ''' Val stops at the first character it cannot parse, so with DD 2 "1234.5" gives "1.234,50",
    ''' "1.234,5" becomes 1.234 and gives "1,23", and non-numeric text gives "0,00".
    ''' </summary>
    Public Function CONVSTRMIL(ByVal VV As String, ByVal DD As Integer) As String
        '03/10/2022
        Return Val(VV).ToString("N" & DD, System.Globalization.CultureInfo.CreateSpecificCulture("pt-BR"))
    End Function
End Module
