Imports Bricscad.ApplicationServices
Imports Teigha.Runtime

''' <summary>
''' Plug-in entry class: the command opens the conversion form.
''' </summary>
Public Class ClassCONVUTMGEO
    Implements IExtensionApplication

    Sub Initialize() Implements IExtensionApplication.Initialize

    End Sub

    Sub Terminate() Implements IExtensionApplication.Terminate

    End Sub

    <CommandMethod("CONVUTMGEO")>
    Public Sub NewCmd()
        Application.ShowModalDialog(New FormCONVGEOUTM)
    End Sub
End Class
