Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Runtime

' The start: the CAD command that opens the urban lot memorial form.
Public Class ClassMEMORIALLOTEURB
    Implements IExtensionApplication

    Public Sub Initialize() Implements IExtensionApplication.Initialize
    End Sub

    Public Sub Terminate() Implements IExtensionApplication.Terminate
    End Sub

    <CommandMethod("5MEMORIALLOTEURB")>
    Public Sub MEMORIALLOTEURB()
        ' The install values the form reads, written once as the installer does.
        Using k = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(MLUREG)
            If k.GetValue("VSXDRV") Is Nothing Then
                k.SetValue("VSXIDE", "AUTOCAD")
                k.SetValue("VSXIDEV", "")
                k.SetValue("VSXDRV", IO.Path.GetDirectoryName(GetType(FormMEMORIAL).Assembly.Location) & IO.Path.DirectorySeparatorChar)
                k.SetValue("VSXDRVT", "")
            End If
        End Using
        Application.ShowModalDialog(New FormMEMORIAL())
    End Sub
End Class
