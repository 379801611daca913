Imports MEMORIALLOTEURB
Imports Microsoft.Win32
Imports Xunit

Public Class MEMORIALLOTEURBTests

    ' A fresh key (spelled as the module spells it: Mono caches keys per spelling), three vertices and the given values.
    Private Shared Sub Prepare(ParamArray values() As String)
        ' Deleting the whole tree keeps vertices and values from an earlier test out of this one.
        Registry.CurrentUser.DeleteSubKeyTree(MLUREG, False)
        Dim k = Registry.CurrentUser.CreateSubKey(MLUREG)
        ' The distances below sum to 10.5 + 1200.25 + 7 = 1217.75, the perimeter the later tests
        ' expect.
        k.SetValue("VSXNPT", 3)
        For i = 0 To 2
            k.SetValue("VSXPONTO" & i, "P" & i)
            ' Distances are stored as strings with a point decimal, one per vertex index.
            k.SetValue("VSXDISTANCIA" & i, {"10.5", "1200.25", "7"}(i))
            k.SetValue("VSXCOORDX" & i, "336625.13")
            k.SetValue("VSXCOORDY" & i, "7400218.86")
        Next
        ' values alternates name and value, so it must hold an even count.
        For i = 0 To values.Length - 1 Step 2
            k.SetValue(values(i), values(i + 1))
        Next
        k.Close()
    End Sub

    ' A value the form left in the key (read through a fresh key: Mono's open keys may hold old values).
    Private Shared Function Saved(name As String) As Object
        ' Nothing comes back when the form removed the name or never wrote it.
        Return Registry.CurrentUser.OpenSubKey(MLUREG).GetValue(name)
    End Function

    Private Shared Sub Open(act As Action(Of FormMEMORIAL))
        ' The form is opened through the command method rather than built here, so it loads the
        ' key the same way a user's command does.
        WithDialog(Of FormMEMORIAL)(AddressOf New ClassMEMORIALLOTEURB().MEMORIALLOTEURB, act)
    End Sub

    ' Runs click, which opens a modal dialog over the form, and presses the dialog's button named button.
    Private Shared Sub Press(click As Button, button As String)
        ' PerformClick blocks until the modal dialog closes, so a WinForms timer, whose ticks run
        ' on the UI thread inside the dialog's message loop, does the pressing.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick,
            Sub()
                ' The newest visible form that is not the main form is taken as the dialog;
                ' returning early keeps polling until it appears.
                Dim d = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible AndAlso TypeOf f IsNot FormMEMORIAL)
                If d Is Nothing Then Return
                ' The timer stops before the click so a later tick cannot press again while the
                ' dialog closes.
                t.Stop()
                ' First throws if no button carries exactly this text.
                d.Controls.OfType(Of Button).First(Function(b) b.Text = button).PerformClick()
            End Sub
        t.Start()
        Try
            click.PerformClick()
        Finally
            ' Disposing in Finally keeps the timer from outliving a click that throws.
            t.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Command_opens_form_with_saved_data_and_model_layout()
        Prepare("VSXIMOVEL", "12")
        Open(Sub(f)
                 ' Model index 4 relabels the block field QUADRA and hides TXT04.
                 f.ComboBox10.SelectedIndex = 4
                 Assert.Equal("12", f.TXT02.Text)
                 Assert.Equal("QUADRA", f.BlockLabel.Text)
                 Assert.False(f.TXT04.Visible)
                 Assert.Equal(3, f.LBPONTOS.Items.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub Perimeter_adds_the_whole_distances()
        Prepare()
        ' FormatNumber applies the current culture's number format to 1217.75 with two decimals,
        ' the same format the form shows.
        Open(Sub(f) Assert.Equal(FormatNumber(1217.75, 2), f.TXT44.Text))
    End Sub

    <Fact>
    Public Sub Saved_file_name_titles_the_form()
        Prepare("VSXMEARQ", "LOTE.MEM")
        Open(Sub(f) Assert.Equal("LOTE.MEM", f.Text))
    End Sub

    <Fact>
    Public Sub Vertex_pickers_edit_the_selected_vertex()
        Prepare()
        Open(Sub(f)
                 f.LBPONTOS.SelectedIndex = 1
                 ' The pickers act on the selected vertex 1, and their choices reach VSXPONTO1 and
                 ' VSXCONFRONTA1 only when Exit saves.
                 f.ComboBox1.SelectedIndex = 2
                 f.ComboBox33.SelectedIndex = 1
                 Assert.Contains("V1", f.LBPONTOS.Items(1).ToString())
                 f.ExitButton.PerformClick()
             End Sub)
        Assert.Equal("V1", Saved("VSXPONTO1"))
        Assert.Equal(" pelo referido córrego a montante ", Saved("VSXCONFRONTA1"))
    End Sub

    <Fact>
    Public Sub Text_typed_into_the_pickers_changes_nothing()
        Prepare()
        Open(Sub(f)
                 f.LBPONTOS.SelectedIndex = 1
                 ' Only selection changes act on the vertex; typed text leaves TXTPONTO at the
                 ' loaded P1 and the other fields empty.
                 f.ComboBox1.Text = "X"
                 f.ComboBox2.Text = "X"
                 f.ComboBox33.Text = "X"
                 Assert.Equal("P1", f.TXTPONTO.Text)
                 Assert.Equal("", f.TXTSITUACAO.Text & f.TXTCONFRONTANTE.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub Cancelled_save_writes_no_file()
        Dim file = IO.Path.Combine(Scratch(), "L2.MEM")
        Prepare("VSXMEARQ", file)
        ' Cancel on the save dialog must leave no file behind.
        Open(Sub(f) Press(f.CMDSALVARDADOS, "Cancel"))
        Assert.False(IO.File.Exists(file))
    End Sub

    <Fact>
    Public Sub Save_then_open_brings_the_data_back()
        Dim file = IO.Path.Combine(Scratch(), "L1.MEM")
        Prepare("VSXMEARQ", file, "VSXIMOVEL", "LOTE 1")
        Open(Sub(f) Press(f.CMDSALVARDADOS, "Save"))
        ' This second Prepare empties the vertex list, so the three vertices and their perimeter
        ' can only come back from the file.
        Prepare("VSXMEARQ", file, "VSXNPT", "0")
        Open(Sub(f)
                 ' A 4 set before opening must be replaced by the 2 the file brings back.
                 f.ComboBox8.Text = "4"
                 Press(f.CMDABRIRDADOS, "Open")
                 Assert.Equal("LOTE 1", f.TXT02.Text)
                 Assert.Equal(3, f.LBPONTOS.Items.Count)
                 Assert.Equal(FormatNumber(1217.75, 2), f.TXT44.Text)
                 Assert.Equal("2", f.ComboBox8.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub New_data_with_a_vertex_selected_keeps_only_the_install_values()
        Prepare("VSXIMOVEL", "12", "VSXNCDD", "3")
        Open(Sub(f)
                 f.LBPONTOS.SelectedIndex = 2
                 ' Confirming with OK clears the fields but leaves the form open.
                 Press(f.CMDNOVODADOS, "OK")
                 Assert.True(f.Visible)
                 Assert.Equal("", f.TXT02.Text)
             End Sub)
        ' VSXIDE is present although Prepare never wrote it, so the clear rewrites install values
        ' while dropping data such as VSXIMOVEL.
        Assert.Null(Saved("VSXIMOVEL"))
        Assert.Equal("AUTOCAD", Saved("VSXIDE"))
    End Sub

    <Fact>
    Public Sub Analytic_table_button_gives_each_vertex_its_geography()
        Prepare("VSXMERIDIANO", "45")
        ' The button stores code 4 and, from each vertex's coordinates and VSXMERIDIANO 45, writes
        ' latitude, longitude and scale factor.
        Open(Sub(f) f.CMDQUADROANALITICO.PerformClick())
        Assert.Equal(4, Saved("VIXTIPO"))
        Assert.Equal("23°30'0", Left(Saved("VSXLATITUDE2"), 7))
        Assert.Equal("46°36'0", Left(Saved("VSXLONGITUDE2"), 7))
        ' Val reads only a point decimal, so a comma-written factor is converted before the
        ' five-place comparison.
        Assert.Equal(0.99993, Val(Replace(Saved("VSXFESCALA2"), ",", ".")), 5)
    End Sub

    <Fact>
    Public Sub Video_button_closes_with_7()
        Prepare()
        ' This button leaves code 7 for whatever runs after the form.
        Open(Sub(f) f.ViewAButton.PerformClick())
        Assert.Equal(7, Saved("VIXTIPO"))
    End Sub

    <Fact>
    Public Sub Exit_saves_the_datum_just_picked()
        ' VIXTIPO starts at 9, so reading 0 afterward proves Exit wrote it.
        Prepare("VIXTIPO", "9")
        Open(Sub(f)
                 f.ComboBox7.SelectedIndex = 0
                 f.ExitButton.PerformClick()
             End Sub)
        Assert.Equal(0, Saved("VIXTIPO"))
        Assert.Equal("SAD-69", Saved("VSXDATUM"))
    End Sub

End Class
