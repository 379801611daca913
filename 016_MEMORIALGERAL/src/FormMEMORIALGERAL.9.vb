' Saves the form's state to the current user's registry under the subkey whose path is held in
' MGEREG, so it can be restored later: control texts, combo box selections, the survey's per-point
' tables and the summary values. Each point's data goes under a name made of a fixed prefix plus
' the point's index. For the coordinate types marked as UTM, latitude, longitude and scale factor
' are recomputed through shared form fields rather than taken from the stored arrays. The whole
' save is a single pass that opens the key, writes every value and closes it.
Imports GrxCAD.DatabaseServices
Imports GrxCAD.EditorInput
Imports GrxCAD.Runtime
Imports GrxCAD.Colors
Imports GrxCAD.GraphicsInterface
Imports GrxCAD.Geometry
Imports GrxCAD.ApplicationServices
Imports GrxCAD.Windows
Imports Autodesk.Gis.Map.Constants
Imports Autodesk.Gis.Map.ObjectData
Imports Autodesk.Gis.Map.Utilities
Imports Gma.QuadTreeNet
Imports Microsoft.Win32
Imports System.Math

Partial Public Class FormMEMORIALGERAL
    Inherits System.Windows.Forms.Form

    Public Sub SUB_MEMORIAL_GR_VAR() 'GRAVA DADOS DOS CONTROLES NO ARQUIVO DE REGISTROS
        ' OpenSubKey returns Nothing when the subkey does not exist, so the key named by MGEREG
        ' must already be present or every SetValue below fails. ReadWriteSubTree opens it
        ' writable, which SetValue requires.
        K_MGEREG = Registry.CurrentUser.OpenSubKey(MGEREG, RegistryKeyPermissionCheck.ReadWriteSubTree)
        'REG06 - LOCAL
        K_MGEREG.SetValue("VSXUSERR3", TXT11.Text, RegistryValueKind.String)
        'REG06 - LOCAL
        K_MGEREG.SetValue("VSXMEARQ", MemorialFileName, RegistryValueKind.String)
        ' DWord values must be convertible to a 32-bit integer, unlike the String entries, which
        ' take any text.
        K_MGEREG.SetValue("VIXTIPO", VIXTIPO, RegistryValueKind.DWord)
        K_MGEREG.SetValue("VSXNFONTE", ComboBox12.Text, RegistryValueKind.String)
        K_MGEREG.SetValue("VSXIMOVEL", TXT02.Text, RegistryValueKind.String)
        K_MGEREG.SetValue("VSXPROPRIETARIO", TXT03.Text, RegistryValueKind.String)
        K_MGEREG.SetValue("VSXMUNICIPIO", TXT04.Text, RegistryValueKind.String)
        K_MGEREG.SetValue("VSXESTADO", TXT05.Text, RegistryValueKind.String)
        K_MGEREG.SetValue("VSX06", TXT06.Text, RegistryValueKind.String)
        K_MGEREG.SetValue("VSX07", TXT07.Text, RegistryValueKind.String)
        K_MGEREG.SetValue("VSX08", TXT08.Text, RegistryValueKind.String)
        K_MGEREG.SetValue("VSX09", TXT09.Text, RegistryValueKind.String)
        K_MGEREG.SetValue("VSX10", TXT10.Text, RegistryValueKind.String)
        K_MGEREG.SetValue("VSXMERIDIANO", CentralMeridian, RegistryValueKind.String)
        K_MGEREG.SetValue("VSXESCALA", ComboBox5.Text, RegistryValueKind.String)
        K_MGEREG.SetValue("VSXFORMATO", ComboBox6.Text, RegistryValueKind.String)
        K_MGEREG.SetValue("VSXMODMEM", ComboBox10.Text, RegistryValueKind.String)
        K_MGEREG.SetValue("VSXRESPONSAVEL", TXTRESPONSAVEL.Text, RegistryValueKind.String)
        K_MGEREG.SetValue("VSXTITULO", TXTTITULO.Text, RegistryValueKind.String)
        K_MGEREG.SetValue("VSXCREA", TXTCREA.Text, RegistryValueKind.String)
        K_MGEREG.SetValue("VSX74", TXT74.Text, RegistryValueKind.String)
        K_MGEREG.SetValue("VSX15", TXT15.Text, RegistryValueKind.String)
        K_MGEREG.SetValue("VSX16", TXT16.Text, RegistryValueKind.String)
        K_MGEREG.SetValue("VSX17", TXT17.Text, RegistryValueKind.String)
        K_MGEREG.SetValue("VSX18", TXT18.Text, RegistryValueKind.String)
        ' The count is written before the indexed entries, so a reader knows how many of them to
        ' expect. With _pointCount = 3, the loop writes names such as VSXVERTICE0, VSXVERTICE1 and
        ' VSXVERTICE2.
        K_MGEREG.SetValue("VSXNPT", _pointCount, RegistryValueKind.DWord)
        ' With zero points the loop and SUB_PERIMETRO are both skipped, and only the scalar values
        ' are saved.
        If _pointCount > 0 Then
            For CurrentIndex = 0 To _pointCount - 1
                K_MGEREG.SetValue("VSXVERTICE" & CurrentIndex, XVERTICE(CurrentIndex), RegistryValueKind.String)
                K_MGEREG.SetValue("VSXPONTO" & CurrentIndex, XPONTO(CurrentIndex), RegistryValueKind.String)
                K_MGEREG.SetValue("VSXDISTANCIA" & CurrentIndex, XDISTANCIA(CurrentIndex), RegistryValueKind.String)
                K_MGEREG.SetValue("VSXRAIO" & CurrentIndex, XRAIO(CurrentIndex), RegistryValueKind.String)
                K_MGEREG.SetValue("VSXCOMP" & CurrentIndex, XCOMP(CurrentIndex), RegistryValueKind.String)

                K_MGEREG.SetValue("VSXAZIMUTE" & CurrentIndex, XAZIMUTE(CurrentIndex), RegistryValueKind.String)
                K_MGEREG.SetValue("VSXCOORDX" & CurrentIndex, XCOORDX(CurrentIndex), RegistryValueKind.String)
                K_MGEREG.SetValue("VSXCOORDY" & CurrentIndex, XCOORDY(CurrentIndex), RegistryValueKind.String)
                K_MGEREG.SetValue("VSXSITUACAO" & CurrentIndex, XSITUACAO(CurrentIndex), RegistryValueKind.String)
                K_MGEREG.SetValue("VSXCONFRONTA" & CurrentIndex, XCONFRONTA(CurrentIndex), RegistryValueKind.String)
                If VIXTIPO = 4 Or VIXTIPO = 51 Or VIXTIPO = 52 Or VIXTIPO = 6 Then 'COORDENADAS UTM
                    ' _utmX and _utmY are shared fields that feed the two calls below. The values
                    ' written next are read from _latitude, _longitude and VFATORESCALA after
                    ' those calls, so assignments and calls must stay in this order.
                    _utmX = XCOORDX(CurrentIndex)
                    _utmY = XCOORDY(CurrentIndex)
                    CONVERTEUTMGEO()
                    CALCULA_CONVERGENCIA_FATORDEESCALA()
                    K_MGEREG.SetValue("VSXFESCALA" & CurrentIndex, VFATORESCALA, RegistryValueKind.String)
                    K_MGEREG.SetValue("VSXLATITUDE" & CurrentIndex, _latitude, RegistryValueKind.String)
                    K_MGEREG.SetValue("VSXLONGITUDE" & CurrentIndex, _longitude, RegistryValueKind.String)
                Else  'COORDENADAS GEOGRÁFICAS
                    ' For the other types, the scale factor, latitude and longitude already held
                    ' in the per-point arrays are stored unchanged.
                    K_MGEREG.SetValue("VSXFESCALA" & CurrentIndex, XFESCALA(CurrentIndex), RegistryValueKind.String)
                    K_MGEREG.SetValue("VSXLATITUDE" & CurrentIndex, XLATITUDE(CurrentIndex), RegistryValueKind.String)
                    K_MGEREG.SetValue("VSXLONGITUDE" & CurrentIndex, XLONGITUDE(CurrentIndex), RegistryValueKind.String)
                End If
                ' The decimal latitude and longitude, and the elevation, are written for every
                ' point whatever the coordinate type.
                K_MGEREG.SetValue("VSXLATDEC" & CurrentIndex, XLATDEC(CurrentIndex), RegistryValueKind.String)
                K_MGEREG.SetValue("VSXLONDEC" & CurrentIndex, XLONDEC(CurrentIndex), RegistryValueKind.String)
                K_MGEREG.SetValue("VSXCOORDZ" & CurrentIndex, _coordZ(CurrentIndex), RegistryValueKind.String)
            Next
            ' Runs once, after all per-point entries are written and before the summary values
            ' below are stored, and only when there is at least one point.
            SUB_PERIMETRO()
        End If
        K_MGEREG.SetValue("VSXDATA", XDATA, RegistryValueKind.String)
        K_MGEREG.SetValue("VSXAREAM2", XAREAM2, RegistryValueKind.String)
        K_MGEREG.SetValue("VSXAREAHA", XAREAHA, RegistryValueKind.String)
        K_MGEREG.SetValue("VSXPERIMETRO", XPERIMETRO, RegistryValueKind.String)
        K_MGEREG.SetValue("VSXPONTOX", XPONTOX, RegistryValueKind.String)
        K_MGEREG.SetValue("VSXLONGIT", XLONGIT, RegistryValueKind.String)
        K_MGEREG.SetValue("VSXLATITU", XLATITU, RegistryValueKind.String)
        K_MGEREG.SetValue("VSXFATORK", XFATORK, RegistryValueKind.String)
        K_MGEREG.SetValue("VSXCONVER", XCONVER, RegistryValueKind.String)
        K_MGEREG.SetValue("VSXDATUM", XDATUM, RegistryValueKind.String)
        ' IDATUM and the four counters below are stored as DWord, unlike the other summary values,
        ' which are stored as text.
        K_MGEREG.SetValue("VSXIDATUM", IDATUM, RegistryValueKind.DWord)
        K_MGEREG.SetValue("VSXFLAGC", _flagC, RegistryValueKind.String)
        K_MGEREG.SetValue("VSXFLAGV", _flagV, RegistryValueKind.String)
        K_MGEREG.SetValue("VSXNCDA", NCDA, RegistryValueKind.DWord)
        K_MGEREG.SetValue("VSXNCDD", NCDD, RegistryValueKind.DWord)
        K_MGEREG.SetValue("VSXNCDC", NCDC, RegistryValueKind.DWord)
        K_MGEREG.SetValue("VSXNCDG", NCDG, RegistryValueKind.DWord)

        K_MGEREG.SetValue("VSX81", TXT81.Text, RegistryValueKind.String)
        K_MGEREG.SetValue("VSX82", TXT82.Text, RegistryValueKind.String)
        K_MGEREG.SetValue("VSX83", TXT83.Text, RegistryValueKind.String)
        K_MGEREG.SetValue("VSX84", TXT84.Text, RegistryValueKind.String)
        ' Closing releases the key handle; any exception thrown earlier in the method skips this
        ' call.
        K_MGEREG.Close()
    End Sub
End Class
