' Holds module-level state shared by the LISP functions and dialogs. Values written in one call
' stay readable in later calls for as long as the assembly is loaded.
Namespace MEMORIALINCRA
Module ModMEMORIALINCRA
    '
    Public NOMEDII As String
    Public PARAMETRO As String
    Public LINHA As String
    Public SAIDA As String
    Public STATUS As String
    Public CODIGO As String
    Public CODIGOI As String
    Public DESCRICAO As String
    Public XAREA As Double
    Public DRV1 As String
    Public DRV2 As String
    ''' <summary>
    ''' FCODSVB declares a local XLOTE, so this field does not change there.
    ''' </summary>
    Public XLOTE As Integer
    '
    Public XRETCOD As Integer
    Public XFLAG As Integer
    Public XAREAP As Double
    Public XAREAM As Double
    Public XSOMAP As Double
    Public XSOMAM As Double
    Public XSOMAG As Double
    Public XPERIME As Double
    '
    Public XCODIGO As String
    Public XCODIGOI As String
    Public XDESCRICAO As String
    Public XLAM0 As String
    Public XMED As String
    Public XTRAT As String
    Public XCOOM As String
    Public XDATH As String
    Public XDATV As String
    Public XLEIAUTOR As String
    Public XREFLEG As String
    Public XTIPALT As String
    Public XDOCPROP As String
    Public XTIPPES As String
    Public XMUNI As String
    Public XUF As String
    Public XVALOR As Double
    '
    Public XDRV As String
    Public XPARCELA As String
    Public XPES As String
    Public XAPOIO As String
    Public XVERT As String
    Public XVV As String
    ''' <summary>
    ''' XARQ is the XML path for FCMEMOXML; XARQ1 and XARQ2 are the template and text file for
    ''' FCODSVB.
    ''' </summary>
    Public XARQ As String
    Public XARQ1 As String
    Public XARQ2 As String
    '
    Public XSEPDEC As String
    Public XSEPESP As String
    Public XSEPPTO As String
    Public XSEPVRG As String

    '
    Public XMODDOC As String
    Public XMODXLS As String
    '
End Module
End Namespace
