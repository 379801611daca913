Imports Teigha.ApplicationServices.Core
Imports Teigha.Runtime

''' <summary>
''' Plug-in entry class: the command opens the boring log form. The caller hands over USERS1-4
''' (USERS4: the exchange file) before it.
''' </summary>
Public Class ClassSONDAGEM
    Implements IExtensionApplication

    Sub Initialize() Implements IExtensionApplication.Initialize

    End Sub

    Sub Terminate() Implements IExtensionApplication.Terminate

    End Sub

    <CommandMethod("SONDAGEM")>
    Public Sub NewCmd()
        Application.ShowModalDialog(New FormSONDAGEM)
    End Sub
End Class
