Imports GrxCAD.ApplicationServices
Imports GrxCAD.Runtime

' The start: the CAD command that opens the general memorial form.
Public Class ClassMEMORIALGERAL
    Implements IExtensionApplication

    Public Sub Initialize() Implements IExtensionApplication.Initialize
    End Sub

    Public Sub Terminate() Implements IExtensionApplication.Terminate
    End Sub

    <CommandMethod("5MEMORIALGERAL")>
    Public Sub MEMORIALGERAL()
        ' The install values the form reads, written once as the installer does.
        Using k = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(MGEREG)
            If k.GetValue("VSXDRV") Is Nothing Then
                k.SetValue("VSXIDE", "GRXCAD")
                k.SetValue("VSXIDEV", "")
                k.SetValue("VSXDRV", IO.Path.GetDirectoryName(GetType(FormMEMORIALGERAL).Assembly.Location) & IO.Path.DirectorySeparatorChar)
            End If
        End Using
        Application.ShowModalDialog(New FormMEMORIALGERAL())
    End Sub
End Class
