' Lets the user pick one option from a set of buttons and records that pick in the registry for
' other code to read. Each click handler puts its own integer code in XTIPO, writes it as the
' DWORD value VXTIPO under CONREG in the current user's hive, closes the key and then closes the
' form. Each pick overwrites the stored value, so only the latest choice is kept.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Imports Microsoft.Win32
Public Class FRMCONFRO
    Public K_MICREG As RegistryKey
    Public K_CONREG As RegistryKey
    Public MICREG As String = "Software\Valnero"
    ''' <summary>
    ''' The handlers open this path relative to HKEY_CURRENT_USER; it sits under the MICREG path.
    ''' </summary>
    Public CONREG As String = "Software\Valnero\CONFRO2000"
    Public XIDEV As String
    Public XNSERIE As String
    Public XNCG As String
    ''' <summary>
    ''' Holds the code of the last button clicked: 1 to 7, 8, 9, 11 or 12. No handler here writes
    ''' 10.
    ''' </summary>
    Public XTIPO As Integer
    ''' <summary>
    ''' Nothing is read from the registry when the form opens, so an earlier VXTIPO pick is not
    ''' shown.
    ''' </summary>
    Private Sub FRMCONFRO_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub BTCONFRO_Click(sender As Object, e As EventArgs) Handles BTCONFRO1.Click
        XTIPO = 1
        ' CreateSubKey opens the key if it exists and otherwise creates the full path, parent
        ' included. ReadWriteSubTree allows the SetValue that follows.
        K_CONREG = Registry.CurrentUser.CreateSubKey(CONREG, RegistryKeyPermissionCheck.ReadWriteSubTree)
        ' Written as a 32-bit DWORD, replacing any earlier VXTIPO value, so a reader sees only
        ' this code.
        K_CONREG.SetValue("VXTIPO", XTIPO, Microsoft.Win32.RegistryValueKind.DWord)
        ' The key handle is released before the form closes. Between clicks, K_CONREG keeps a
        ' reference to a closed key.
        K_CONREG.Close()
        Me.Close()
    End Sub

    Private Sub BTCONFRO2_Click(sender As Object, e As EventArgs) Handles BTCONFRO2.Click
        XTIPO = 2
        K_CONREG = Registry.CurrentUser.CreateSubKey(CONREG, RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_CONREG.SetValue("VXTIPO", XTIPO, Microsoft.Win32.RegistryValueKind.DWord)
        K_CONREG.Close()
        Me.Close()
    End Sub

    Private Sub BTCONFRO3_Click(sender As Object, e As EventArgs) Handles BTCONFRO3.Click
        XTIPO = 3
        K_CONREG = Registry.CurrentUser.CreateSubKey(CONREG, RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_CONREG.SetValue("VXTIPO", XTIPO, Microsoft.Win32.RegistryValueKind.DWord)
        K_CONREG.Close()
        Me.Close()
    End Sub

    Private Sub CONFRO4_Click(sender As Object, e As EventArgs) Handles BTCONFRO4.Click
        XTIPO = 4
        K_CONREG = Registry.CurrentUser.CreateSubKey(CONREG, RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_CONREG.SetValue("VXTIPO", XTIPO, Microsoft.Win32.RegistryValueKind.DWord)
        K_CONREG.Close()  'GEOSERVER
        Me.Close()
    End Sub

    Private Sub CONFRO5_Click(sender As Object, e As EventArgs) Handles BTCONFRO5.Click
        XTIPO = 5
        K_CONREG = Registry.CurrentUser.CreateSubKey(CONREG, RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_CONREG.SetValue("VXTIPO", XTIPO, Microsoft.Win32.RegistryValueKind.DWord)
        K_CONREG.Close() ' SICAR CONFROMAP
        Me.Close()
    End Sub

    Private Sub BTCONFRO6_Click(sender As Object, e As EventArgs) Handles BTCONFRO6.Click
        XTIPO = 6
        K_CONREG = Registry.CurrentUser.CreateSubKey(CONREG, RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_CONREG.SetValue("VXTIPO", XTIPO, Microsoft.Win32.RegistryValueKind.DWord)
        K_CONREG.Close() ' SICAR UMAP-UMBRELLA
        Me.Close()
    End Sub

    Private Sub BTCONFRO7_Click(sender As Object, e As EventArgs) Handles BTCONFRO7.Click
        XTIPO = 7
        K_CONREG = Registry.CurrentUser.CreateSubKey(CONREG, RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_CONREG.SetValue("VXTIPO", XTIPO, Microsoft.Win32.RegistryValueKind.DWord)
        K_CONREG.Close() ' SICAR VOVKA
        Me.Close()
    End Sub

    ''' <summary>
    ''' The codes jump from 7 to 11, so a reader of VXTIPO cannot assume the values are consecutive.
    ''' </summary>
    Private Sub BTCONFRO11_Click(sender As Object, e As EventArgs) Handles BTCONFRO11.Click
        XTIPO = 11
        K_CONREG = Registry.CurrentUser.CreateSubKey(CONREG, RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_CONREG.SetValue("VXTIPO", XTIPO, Microsoft.Win32.RegistryValueKind.DWord)
        K_CONREG.Close()
        Me.Close()
    End Sub

    Private Sub BTCONFRO12_Click(sender As Object, e As EventArgs) Handles BTCONFRO12.Click
        XTIPO = 12
        K_CONREG = Registry.CurrentUser.CreateSubKey(CONREG, RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_CONREG.SetValue("VXTIPO", XTIPO, Microsoft.Win32.RegistryValueKind.DWord)
        K_CONREG.Close()
        Me.Close()
    End Sub

    ''' <summary>
    ''' This handler writes 8, a code that does not follow the button's position in the handler
    ''' order.
    ''' </summary>
    Private Sub BRVIDEOAULA_Click(sender As Object, e As EventArgs) Handles BRVIDEOAULA.Click
        XTIPO = 8
        K_CONREG = Registry.CurrentUser.CreateSubKey(CONREG, RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_CONREG.SetValue("VXTIPO", XTIPO, Microsoft.Win32.RegistryValueKind.DWord)
        K_CONREG.Close()
        Me.Close()
    End Sub

    ''' <summary>
    ''' This button also records a choice: it writes 9 before closing, replacing the previous value.
    ''' </summary>
    Private Sub BTSAIR_Click(sender As Object, e As EventArgs) Handles BTSAIR.Click
        XTIPO = 9
        K_CONREG = Registry.CurrentUser.CreateSubKey(CONREG, RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_CONREG.SetValue("VXTIPO", XTIPO, Microsoft.Win32.RegistryValueKind.DWord)
        K_CONREG.Close()
        Me.Close()
    End Sub

End Class
