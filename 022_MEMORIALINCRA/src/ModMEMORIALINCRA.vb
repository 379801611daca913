' Holds the module-wide state shared by the MEMORIALINCRA code, plus two helpers that format
' numbers in Brazilian Portuguese style. The parcel form reads and writes XCODIGOI, XDRV, XRETCOD,
' K_MICREG and MICREG here, so those values outlive each form instance and carry its result back
' out. The fields are plain declarations with no logic. Those without an initializer start as
' Nothing, zero or False, so code reading them must have set them first.
Imports System
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Windows.Forms

Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Windows
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.Windows

Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.DatabaseServices.Filters
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.GraphicsInterface

Imports System.Math
Imports System.Threading.Thread
Imports System.Runtime.InteropServices.Marshal

Imports Microsoft.Win32

Imports TD.SandDock
Imports TD.Win32
Imports TD.GraphicUI

Module ModMEMORIALINCRA

#Region " VARIAVEIS ....: CLASSE "

    Public XNUMERO As Integer = 0
    Public XSEQ As Integer
    ''' <summary>
    ''' An AutoCAD ObjectId; until it is assigned it equals ObjectId.Null, which can be tested with
    ''' IsNull.
    ''' </summary>
    Public XNOPARCELA As ObjectId
    '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Public ListaRegint As List(Of Object)
    '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Public XBOTAO, XBLOCOAS, XINCRA As String
    Public XNUM As Integer
    Public XX, XY, XW As Double
    Public X As Double
    Public SL As String
    '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Public K_MICREG As RegistryKey
    ''' <summary>
    ''' Path relative to HKEY_CURRENT_USER; the XCODIGOI value sits directly under this key, so each
    ''' Windows user keeps a separate last code.
    ''' </summary>
    Public MICREG As String = "Software\Valnero"                         '  Microsoft.Win32.Registry
    ''' <summary>
    ''' Last parcel code: loaded from the registry when the form opens, then replaced by the trimmed
    ''' textbox content when a CSV is found or a query runs. The form uses it to name the CSV and to
    ''' build the web page address.
    ''' </summary>
    Public XCODIGOI As String
    ''' <summary>
    ''' Base folder that holds the INCRA subfolder; the form joins it by plain concatenation, so it
    ''' must end with a backslash, e.g. D:\BASE\ gives D:\BASE\INCRA\.
    ''' </summary>
    Public XDRV As String

#End Region

#Region " VARIAVEIS GLOBAIS .....: "


    '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Public XPRO, XPA, XPC, XPF As String
    Public XMSG As String
    Public XRESPOSTA As String
    Public XLOGIN As String
    ''' <summary>
    ''' Both start False; their names do not fix their values.
    ''' </summary>
    Public X_True, X_False As Boolean
    Public XPRIMVEZ As Boolean
    Public REA, NOR, CON, XCAK As Double
    Public X1, X2, Y1, Y2, Z1, Z2 As Double
    Public XSERIESLICKLAND As String
    Public XSORTEENT As Integer
    Public XSORTE As Integer
    Public OP1, OP2, OP3, LTIPO, LSIMB As String
    ''' <summary>
    ''' Private, so only code inside this module can reach this reference to the parcel form.
    ''' </summary>
    Private Janela_Modal As MEMORIALINCRA.FormPARCELAINCRA
    Public XINDICE As Integer
    '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Public XCODNUC, XMATRVEZ, XPROP, XPERC, XASPAS As String
    Public XCODNUC1, XCODREQ, XETAPA As String
    Public XMATRANT, XESTADO, XPREFEITURA, XCARTORIO As String
    Public XBLOCO, XLOTE, XUQUADRA1, XULOTE1, XTROCA_NUM, XTROCA_LETRA, XQUADRA, XSETOR As String
    Public XLEITE, XLEITF, XNOME, XNUM_FUNC, XENDER, XESTAD, XCIDAD, XCONTRB As String
    Public XRESP, XMARK, XSUBTITULO, XQUADRANTE, XCANTO, XTITULO, XB1, XB2, XDETMATR As String
    Public XUPER, XCONSBAIR, XCONSPRED, XTIPOUSO, XTIPOCONS, XZONAUSO, XSMDC, XESTC As String
    Public XLUR, XLUC, XPPG, XLOC, XPOP, XFOR, XNAT, XEIX, XHIP, XOUT, XTOP, XGRUPTOPO, XVIK As String
    Public XCRTP, XLOT, XLAU, XLOC1, XREFER, XDESCR, XCONFR, XTESTE1, XTESTE2, XTESTE3, XTESTE4 As String
    Public XCARAC, QDPIS As String
    Public P1, AZ1, PliCODIGiO, SS, QDZRD, CNT, XCOT, XCODBAI As String
    Public XBLO_LAB, XINSC_BLO, XFASE_LOT, XSUBTITULO_LOT As String
    Public XUNID_BLO, XCOD_ENDER, XINSC_LOT, XDIAGONAL, XMATRCAD, XMATRAS As String
    Public XINSCREI, XCNPJ, XFONE, XEMAIL As String
    Public XSENH, XSENHA, XID, XFORMATO As String
    Public QDFRE, XBLOC, XLOTEZ, XQUAD, XSETO, XGLEBS, XHIPO, XMEMOR, XPAGES, SR_GL, SR_AS3 As String
    Public XINSCR, AS_FUNC, MENS_LEIT As String
    Public GL_FUNC, XTIPO_FOLHA, XOBSE, XCODLETR, XLADL, XLAST, X1Q, X2Q, X3Q, X4Q, XNUMER_DOCUM As String
    Public XCODIGOx, XMEGOLD, XLADL1, XLAST1, XLETRAI, QDLBI As String
    Public XCODBAR, XOBSERVADOR, PONTO, XTEXTO1, XTEXTO2 As String
    Public XNUM_PROC, LOGPMSG, XMGRUPO, XZCAP, XMGLOT, XZCOD, XZLOT As String
    Public XZQUAD, XZBLOC, XS_GLEBA, XS_GLEBAS, XSIGR, XENDERFAV, XMUNICIPIO, XMOSTRA As String
    Public XESTADOENDER As String
    Public XQDLOT, BLOLOT, XQUADRA_AUX, XBLOCO1, XBLOCO_AUX, XINSC, XCONTRIB, XNOMELOTE, XCODLOTE As String
    Public XNOMELOT, XPREFEI, XLOTAM, XLOTAD, XNOMEBAI, XNOMEZON, XNOMEEMP, XFREQUES, XNUMLOT, XCODBAL As String
    Public XSERIESLICKLAND2, XCODESCRI As String

    Public STI, toolMensagensICONE, toolMensagensTEXTO, toolMensagensPOPUP, toolMensagensBALAO As Boolean
    Public XQTLOT, XLAY As String
    Public YY, XL, XI, SEQ, MATRC, MATRA, XXX, QDFR As Integer
    Public NQSM_QT, XX_QT, MATR As Integer
    Public XK As String
    Public CHI As Double    '  CONTRATO VIGENTE
    Public DT As Double     '  DOCUMENTAÇÃO
    Public QT As Double     '  QUADRA DE TERRAS PARA TRANSFERENCIA
    Public TL As Double     '  TITULAÇÃO DO LOTE CONTENCIOSO
    Public ITR As Double     '  IMPOSTO TERRITORIAL RURAL
    Public XPUX, XQUAX, XLOCX, YYY As String
    Public NNX As String
    Public XNUMERO_ENT As Int32
    ''' <summary>
    ''' XRETCOD carries the parcel form's result: 0 when no CSV exists for the code, 1 when one
    ''' exists or a query was just run, and 2 when the user left through the exit button.
    ''' </summary>
    Public XRETCOD, XRETCODZ, XRETCODX As Integer

    Public XQD, XQUA As Integer
    Public XANGULACAO As Double
    Public NN As String
    ''' <summary>
    ''' Initialized explicitly to ObjectId.Null, the same value a fresh ObjectId already has.
    ''' </summary>
    Public P0 As ObjectId = ObjectId.Null
    ''' <summary>
    ''' Point3d is a structure, so these start at the origin (0,0,0) rather than Nothing.
    ''' </summary>
    Public P01, P02, PM As Point3d
    Public PRL1, PRL2 As Double
    Public XCODPRO, XCOND, XCONDZ, XCONDW, Estado As String
    Public XCODPRO1, XCODPROX, XNOMEPROX, XZOOT As String
    Public XGL, XGLM, XINSR, XINSRAS3, XINSRAS2, XINSRA1, XINSRA2, XINSRA3, XCAB, XCPF, XRG, XMICROFICHA As String
    Public XTIP, XDESCR1, XDESCR2, XSNAR As String
    Public XGLEBA1, XGLEBA As Integer
    Public XCOD, XCOD1, XCODI, XCODS, XCODSR, XCOD2, XCODLOTI, XCOD1LOTI, XCODSIGR As String
    Public XLDIR, XDIR, MAIN, AA, XDIR2, QDLOT As String
    Public XATIVO, XEMPRESA, XNOMEARQ As String
    Public XDATADOC, X_DIRPAD, XDIRPAD, XENTIDADE_ATU As String
    Public OBJ_TXTEXTO As String
    Public OP_EXIST_FLCOLD, OP_EXIST_FLTOPO, X_SAIR As Boolean
    Public PONDIS As String
    Public MSG_EXECAO As String
    Public XSELETOR_FOLHA, XSELETOR_PRANCHA, XMODELO As String
    Public XCODBLOC, XCODBLOCO, XFLBLOCO, XFLITEM, XFLREDE, XFLTIPO As String
    Public XFON1, XFON2, XFON3, XFON4, XFON5, XFON6, XFON7, XFON8, XFON9, XFON10 As String
    Public XTEXDRV, XCODW, XCOB, XCOM, XMAPOTECA As String
    '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Public PZ, P3, OP, LIST, XRJOBS As String
    Public XMSG_COL As String
    Public XUSAR_FILTRO_IND As String
    Public XTEXTO_IND As String
    Public XTEXTOTAB, XCODTAB As String
    Public FIN, XPASTAd, PastaREL, NomeDBC, XARROBA, XNOMETAB, XLOCALAS1, XLOCALAS2, XPREFIXOZONA, XCOMPLEMENTO As String
    Public XIDENTIFICACAO As Integer
    Public XCONS_EQP As String
    Public XUNIDSIG As String
    Public XTESTE As String
    '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Public PlacaSIGEL As String = "MN 2 R40,   MN 2 R40-MC, MC 3 R40,   MC 3 R40-MC, MC 7 R40,   MC 7 R40-MC, MC 8 R40,   MC 8 R40-MC, MC 14 R40,   MC 14 R40-MC, MC 20 R40, MC 20 R40-MC, MC 26 R40, MC 26 R40-MC, MC 28 R40, MC 28 R40-MC, MC 30 R40, MC 30 R40-MC, MC 34 R40, MC 34 R40-MC, MC 35 R40, MC 35 R40-MC, MC 36 R40, MC 36 R40-MC, MC 43 R40, MC 43 R40-MC, MC 46 R40, MC 46 R40-MC, MC 47 R40, MC 47 R40-MC, JP 26 R40, JP 26 R40-MC"

#End Region


    Public XCPJ As String

    ''' <summary>
    ''' Second registry handle, paired with MEMREG below and kept apart from K_MICREG, so the two
    ''' keys can be open independently.
    ''' </summary>
    Public K_MEMREG As Microsoft.Win32.RegistryKey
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
    ''' <summary>
    ''' The parcel form declares local variables named XARQ that shadow this field, so the form's
    ''' paths are never stored here.
    ''' </summary>
    Public XARQ As String
    Public XARQ1 As String
    Public XARQ2 As String
    Public XDRVT As String
    ''' <summary>
    ''' Module-level integer visible to all code in the project; any code that uses it as a counter
    ''' shares it with every other user of I.
    ''' </summary>
    Public I As Integer
    ''' <summary>
    ''' X01 through X90, plus X23A and X23B, give 92 string slots that all start as Nothing.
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
    ''' Subkey of the MICREG path, so values stored here sit one level below the XCODIGOI value.
    ''' </summary>
    Public MEMREG As String = "Software\Valnero\MEMORIALINCRA"

    ''' <summary>
    ''' Formats VV with DD decimals using the "N" format in the pt-BR culture, which groups
    ''' thousands with a dot and uses a comma for decimals. For example, 1234.5 with DD 2 gives
    ''' "1.234,50" and 1234.56 with DD 0 gives "1.235". The culture object is created again on every
    ''' call.
    ''' </summary>
    Public Function CONVNUMMIL(ByVal VV As Double, ByVal DD As Integer) As String
        Return VV.ToString("N" & DD, System.Globalization.CultureInfo.CreateSpecificCulture("pt-BR"))
    End Function
    ''' <summary>
    ''' Val reads the leading number with a dot as the decimal point and stops at the first
    ''' character it cannot use, and it returns 0 for empty or non-numeric text. So "1234.5" with DD
    ''' 2 gives "1.234,50", "1.234,5" stops at the comma and gives "1,23", and "" gives "0,00".
    ''' </summary>
    Public Function CONVSTRMIL(ByVal VV As String, ByVal DD As Integer) As String
        Return Val(VV).ToString("N" & DD, System.Globalization.CultureInfo.CreateSpecificCulture("pt-BR"))
    End Function

End Module
