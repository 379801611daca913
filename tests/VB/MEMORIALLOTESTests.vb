Imports MEMORIALLOTES
Imports Microsoft.Win32
Imports Xunit

Public Class MEMORIALLOTESTests

    ' The values an installation writes under the key (Load reads them without a default), plus the test's own.
    Private Shared Function Prepare(ParamArray values() As String) As String
        ' The scratch directory plus a trailing slash is used for both VSXDRV and VSXDRVT, so
        ' files written under the returned path sit where the form reads them, as the VLX test
        ' relies on.
        Dim drv = Scratch() & "/"
        ' Deleting the key first, with no error if it is absent, keeps values from an earlier test
        ' out of this one.
        Registry.CurrentUser.DeleteSubKeyTree(MLOREG, False)
        Dim k = Registry.CurrentUser.CreateSubKey(MLOREG)
        ' Concat puts the test's values after the defaults, so a repeated name such as
        ' VSXOBSERVA=1 overwrites the default 0 in this loop.
        For Each v In {"VSXIDE=ML", "VSXIDEV=1", "VSXDRV=" & drv, "VSXDRVT=" & drv, "VIXTIPO=0", "VSXESCALA=1000", "VSXESCLA4=500", "VSXOBSERVA=0"}.Concat(values)
            ' Each entry is split at '=' into name and value and stored as a string, so a value
            ' must not hold a further '='.
            k.SetValue(v.Split("="c)(0), v.Split("="c)(1))
        Next
        k.Close()
        Return drv
    End Function

    Private Shared Sub Panel(act As Action(Of FormMEMORIALLOTES))
        ' The form is built inside the lambda, so each Panel call gets a fresh form loaded from
        ' the key, and a second call sees what the first one saved.
        WithDialog(Of FormMEMORIALLOTES)(Sub() Call New FormMEMORIALLOTES().ShowDialog(), act)
    End Sub

    Private Shared Function Saved(name As String) As String
        ' GetValue gives Nothing for a name never written, so ToString throws there rather than
        ' returning an empty string.
        Return Registry.CurrentUser.OpenSubKey(MLOREG).GetValue(name).ToString()
    End Function

    <Fact>
    Public Sub Load_shows_header_options_and_quadra_list()
        ' VSXNQ=1 with names 0 and 1 yields the two list entries A and B, and VSXNOMEQ picks B;
        ' the MEMO-3 model leaves the A4 scale combo disabled.
        Prepare("VSXDESCRICAO=Jardim", "VSXOBSERVA=1", "VSXMODMEM=MEMO-3 (.XLS)", "VSXNQ=1", "VSXNOMEQ0=A", "VSXNOMEQ1=B", "VSXNOMEQ=B")
        Panel(Sub(f)
                  Assert.Equal("Jardim", f.TXTDESCRICAO.Text)
                  ' Find with searchAll True also reaches controls nested in containers.
                  Assert.True(CType(f.Controls.Find("CHKOBSERVA", True)(0), CheckBox).Checked)
                  ' ComboBox1 shows the VSXESCALA default of 1000 written by Prepare.
                  Assert.Equal("1000", f.ComboBox1.Text)
                  Assert.Equal(New Object() {"A", "B"}, f.ComboBox4.Items.Cast(Of Object).ToArray())
                  Assert.Equal("B", f.ComboBox4.Text)
                  Assert.False(f.ComboBox3.Enabled)
              End Sub)
    End Sub

    <Fact>
    Public Sub VLX_edition_hides_controls_and_moved_buttons_cover_nothing()
        ' An empty file with this name in the drive folder is enough to switch the form to the VLX
        ' layout.
        IO.File.WriteAllText(Prepare() & "MEMORIALLOTESCAD.VLX", "")
        Panel(Sub(f)
                  Assert.False(f.CMDVIDEO.Visible)
                  Assert.False(f.ComboBox1.Visible)
                  ' Each moved button is checked against every visible sibling in its own parent,
                  ' so hidden controls may still overlap it.
                  For Each b In {f.CMDEDITALOTES, f.CMDLOCALIZALOTE, f.CMDCADASTRO, f.CMDSAIR}
                      For Each c As Control In b.Parent.Controls
                          If c IsNot b AndAlso c.Visible Then Assert.False(b.Bounds.IntersectsWith(c.Bounds), b.Name & " on " & c.Name)
                      Next
                  Next
              End Sub)
    End Sub

    <Fact>
    Public Sub A4_models_enable_the_A4_scale()
        Prepare("VSXMODMEM=MEMO-4C(.DWG-A4)")
        Panel(Sub(f)
                  Assert.True(f.ComboBox3.Enabled)
                  ' Setting Text and setting SelectedItem are separate paths, and both must
                  ' re-evaluate whether the A4 scale is enabled.
                  f.ComboBox2.Text = "MEMO-5 (.DWG-COORD)"
                  Assert.False(f.ComboBox3.Enabled)
                  f.ComboBox2.SelectedItem = "MEMO-4C(.DWG-A4)"
                  Assert.True(f.ComboBox3.Enabled)
              End Sub)
    End Sub

    <Fact>
    Public Sub Edits_are_saved_on_exit_and_shown_again()
        Prepare()
        Panel(Sub(f)
                  f.TXTPROPRIETARIO.Text = "Ana"
                  f.ComboBox1.Text = "2000"
                  f.ComboBox2.SelectedItem = "MEMO-4A(.DWG-A4)"
                  f.ComboBox3.Text = "250"
                  f.ComboBox5.Text = "Arial"
                  f.ComboBox6.Text = "10"
                  CType(f.Controls.Find("CHKOBSERVA", True)(0), CheckBox).Checked = True
                  ' Values reach the key only through this click, and a plain exit leaves VIXTIPO
                  ' at 0.
                  f.CMDSAIR.PerformClick()
              End Sub)
        Assert.Equal("0", Saved("VIXTIPO"))
        Assert.Equal("1", Saved("VSXOBSERVA"))
        Panel(Sub(f)
                  Assert.Equal("Ana", f.TXTPROPRIETARIO.Text)
                  Assert.Equal({"2000", "MEMO-4A(.DWG-A4)", "250", "Arial", "10"}, {f.ComboBox1.Text, f.ComboBox2.Text, f.ComboBox3.Text, f.ComboBox5.Text, f.ComboBox6.Text})
                  ' The A4 model restored from the key must enable ComboBox3 on load, not only
                  ' when picked.
                  Assert.True(f.ComboBox3.Enabled)
              End Sub)
    End Sub

    <Fact>
    Public Sub Each_step_button_saves_its_code_and_closes()
        Prepare()
        ' Each button name maps to the code it must store; the two lot buttons use 21 and 22
        ' rather than a single digit.
        Dim steps As New Dictionary(Of String, Short) From {{"CMDATUESCALA", 1}, {"CMDIDLOTES1", 21}, {"CMDLOTES2", 22}, {"CMDCONFRONTANTES", 3},
            {"CMDEDITALOTES", 4}, {"CMDMEMORIAL", 5}, {"CMDCADASTRO", 6}, {"CMDLOCALIZALOTE", 7}, {"CMDVIDEO", 8}}
        For Each s In steps
            Panel(Sub(f)
                      CType(f.Controls.Find(s.Key, True)(0), Button).PerformClick()
                      Assert.False(f.Visible)
                  End Sub)
            ' The code is checked in the module variable and in the key, since both are set before
            ' the form hides.
            Assert.Equal(s.Value, ModMEMORIALLOTES.VIXTIPO)
            Assert.Equal(CStr(s.Value), Saved("VIXTIPO"))
        Next
    End Sub

End Class
