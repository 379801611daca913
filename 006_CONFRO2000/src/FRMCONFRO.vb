''' <summary>
''' Menu window whose only output is the DWord value VXTIPO under HKCU\Software\Valnero\CONFRO2000.
''' Each button writes its own code and then closes the window. Closing it with the title-bar close
''' box writes nothing, so whatever value was stored earlier stays.
''' </summary>
Public Class FRMCONFRO
    Public K_MICREG As Microsoft.Win32.RegistryKey
    ''' <summary>
    ''' Holds a key handle only for the length of one click handler: each handler opens it, writes,
    ''' and closes it again before closing the window, so no open handle outlives a click.
    ''' </summary>
    Public K_CONREG As Microsoft.Win32.RegistryKey
    Public MICREG As String = "Software\Valnero"
    ''' <summary>
    ''' Path relative to HKEY_CURRENT_USER. CreateSubKey opens the key if it exists and otherwise
    ''' creates it along with any missing parent keys, so the first click on a fresh profile still
    ''' has somewhere to write.
    ''' </summary>
    Public CONREG As String = "Software\Valnero\CONFRO2000"
    Public XIDEV, XNSERIE, XNCG As String
    ''' <summary>
    ''' Code of the last button clicked, which is the value written. Codes do not follow button
    ''' order: BTCONFRO1A gives 1, BTCONFRO1B gives 11, BTCONFRO11 gives 21 and BTCONFRO5B gives 51.
    ''' </summary>
    Public XTIPO As Integer

    ''' <summary>
    ''' Nothing is read at load, so the window never shows or preselects the value already stored.
    ''' </summary>
    Private Sub FRMCONFRO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Wired to BTCONFRO1A. Every handler keeps the same order: set XTIPO, open the key, write,
    ''' close the key, then close the window, so the value is stored before the window goes away.
    ''' </summary>
    Private Sub BTCONFRO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTCONFRO1A.Click
        XTIPO = 1
        ' No handler surrounds these registry calls, so if the key cannot be created or written,
        ' the exception leaves the click handler before Me.Close and the window stays open.
        K_CONREG = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(CONREG, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
        ' DWord stores the Integer as a 32-bit registry number rather than a string, and it
        ' overwrites any earlier VXTIPO.
        K_CONREG.SetValue("VXTIPO", XTIPO, Microsoft.Win32.RegistryValueKind.DWord)
        K_CONREG.Close()
        Me.Close()
    End Sub

    Private Sub BTCONFRO2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTCONFRO2.Click
        XTIPO = 2
        K_CONREG = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(CONREG, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_CONREG.SetValue("VXTIPO", XTIPO, Microsoft.Win32.RegistryValueKind.DWord)
        K_CONREG.Close()
        Me.Close()
    End Sub

    Private Sub BTCONFRO3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTCONFRO3.Click
        XTIPO = 3
        K_CONREG = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(CONREG, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_CONREG.SetValue("VXTIPO", XTIPO, Microsoft.Win32.RegistryValueKind.DWord)
        K_CONREG.Close()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The handler name lacks the BT prefix, but it handles BTCONFRO4 and writes 4.
    ''' </summary>
    Private Sub CONFRO4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTCONFRO4.Click
        XTIPO = 4
        K_CONREG = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(CONREG, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_CONREG.SetValue("VXTIPO", XTIPO, Microsoft.Win32.RegistryValueKind.DWord)
        K_CONREG.Close()
        Me.Close()
    End Sub

    Private Sub CONFRO5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTCONFRO5.Click
        XTIPO = 5
        K_CONREG = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(CONREG, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_CONREG.SetValue("VXTIPO", XTIPO, Microsoft.Win32.RegistryValueKind.DWord)
        K_CONREG.Close()
        Me.Close()
    End Sub

    Private Sub BTCONFRO6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTCONFRO6.Click
        XTIPO = 6
        K_CONREG = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(CONREG, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_CONREG.SetValue("VXTIPO", XTIPO, Microsoft.Win32.RegistryValueKind.DWord)
        K_CONREG.Close()
        Me.Close()
    End Sub

    Private Sub BTCONFRO7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTCONFRO7.Click
        XTIPO = 7
        K_CONREG = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(CONREG, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_CONREG.SetValue("VXTIPO", XTIPO, Microsoft.Win32.RegistryValueKind.DWord)
        K_CONREG.Close()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes 21, not 11, because code 11 belongs to BTCONFRO1B, so a reader must not take a
    ''' button's number as its code.
    ''' </summary>
    Private Sub BTCONFRO11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTCONFRO11.Click
        XTIPO = 21
        K_CONREG = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(CONREG, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_CONREG.SetValue("VXTIPO", XTIPO, Microsoft.Win32.RegistryValueKind.DWord)
        K_CONREG.Close()
        Me.Close()
    End Sub

    Private Sub BTCONFRO12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTCONFRO12.Click
        XTIPO = 22
        K_CONREG = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(CONREG, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_CONREG.SetValue("VXTIPO", XTIPO, Microsoft.Win32.RegistryValueKind.DWord)
        K_CONREG.Close()
        Me.Close()
    End Sub

    Private Sub BTCONFRO1B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTCONFRO1B.Click
        XTIPO = 11
        K_CONREG = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(CONREG, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_CONREG.SetValue("VXTIPO", XTIPO, Microsoft.Win32.RegistryValueKind.DWord)
        K_CONREG.Close()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes 51; together with 11 for BTCONFRO1B, each B button stores its base button's number
    ''' followed by 1.
    ''' </summary>
    Private Sub BTCONFRO5B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTCONFRO5B.Click
        XTIPO = 51
        K_CONREG = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(CONREG, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_CONREG.SetValue("VXTIPO", XTIPO, Microsoft.Win32.RegistryValueKind.DWord)
        K_CONREG.Close()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes 8, the one code between 7 and the exit code.
    ''' </summary>
    Private Sub BRVIDEOAULA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BRVIDEOAULA.Click
        XTIPO = 8
        K_CONREG = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(CONREG, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_CONREG.SetValue("VXTIPO", XTIPO, Microsoft.Win32.RegistryValueKind.DWord)
        K_CONREG.Close()
        Me.Close()
    End Sub

    ''' <summary>
    ''' This exit button still writes a code, 9, so a reader can tell a deliberate exit from the
    ''' title-bar close box, which leaves the earlier value in place.
    ''' </summary>
    Private Sub BTSAIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTSAIR.Click
        XTIPO = 9
        K_CONREG = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(CONREG, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
        K_CONREG.SetValue("VXTIPO", XTIPO, Microsoft.Win32.RegistryValueKind.DWord)
        K_CONREG.Close()
        Me.Close()
    End Sub
End Class
