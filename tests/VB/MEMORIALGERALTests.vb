Imports MEMORIALGERAL
Imports Microsoft.Win32
Imports Xunit

Public Class MEMORIALGERALTests
    Const KEY = "Software\Valnero\MEMORIALGERAL"

    Public Sub New()
        ' xUnit makes a new instance of the class for each test, so every test starts with the key
        ' deleted; the False argument lets the delete pass quietly when the key does not exist
        ' yet.
        Registry.CurrentUser.DeleteSubKeyTree(KEY, False)
    End Sub

    ' Seeds the key (name, value pairs), with three vertices: sides due north, then due east.
    Private Shared Sub Seed(ParamArray values() As Object)
        ' The defaults hold three vertices: (500000, 7400000) to (500000, 7400100) is dX 0 and dY
        ' +100, due north, and from there to (500100, 7400100) is dX +100 and dY 0, due east, with
        ' both distances 100. The caller's pairs are appended, so a name given again (as
        ' VSXCOORDX0 in the latitude test) is written a second time and the later value wins.
        Dim all = New Object() {"VSXNPT", 3, "VSXCOORDX0", "500000", "VSXCOORDY0", "7400000", "VSXCOORDX1", "500000",
            "VSXCOORDY1", "7400100", "VSXCOORDX2", "500100", "VSXCOORDY2", "7400100", "VSXDISTANCIA1", "100",
            "VSXDISTANCIA2", "100", "VSXPONTO0", "M-01", "VSXPONTO1", "M-02", "VSXPONTO2", "M-03"}.Concat(values).ToArray()
        Using k = Registry.CurrentUser.CreateSubKey(KEY)
            ' Values must come in name/value pairs. Integers such as the count 3 are stored as
            ' DWORD values and strings as string values, which is why the tests read some entries
            ' back as Integer and others as String.
            For i = 0 To all.Length - 1 Step 2
                k.SetValue(all(i), all(i + 1))
            Next
        End Using
    End Sub

    Private Shared Function Reg(name As String) As Object
        Using k = Registry.CurrentUser.OpenSubKey(KEY)
            ' GetValue gives Nothing for a missing value, which the Assert.Null checks rely on.
            ' The key itself must exist when this is called.
            Return k.GetValue(name)
        End Using
    End Function

    ' Runs the command and acts on the form; a file dialog it opens is answered with Save or Open (with
    ' Cancel when cancel is set), and message boxes are closed.
    ' The form is disposed after, so that its finalizer does not meet the dialogs it owned.
    Private Shared Sub Run(act As Action(Of FormMEMORIALGERAL), Optional cancel As Boolean = False)
        ' Kept so the Finally can dispose the form even when act throws. It stays Nothing when the
        ' form never appeared, and WithDialog has already thrown in that case.
        Dim shown As FormMEMORIALGERAL = Nothing
        ' This timer is separate from the one inside WithDialog and runs for the whole command. It
        ' deals with file dialogs, which the message-box answering in Host does not recognise.
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick,
            Sub()
                ' The form under test is skipped. ToList takes a snapshot because clicking or
                ' closing a form changes Application.OpenForms while it is being walked.
                For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) TypeOf x IsNot FormMEMORIALGERAL).ToList()
                    ' With cancel set the predicate is always false, so every extra form is closed
                    ' instead of confirmed. Without it, the first button whose text is exactly
                    ' "Save" or "Open" is clicked.
                    Dim ok = f.Controls.OfType(Of Button).FirstOrDefault(Function(b) Not cancel AndAlso (b.Text = "Save" OrElse b.Text = "Open"))
                    If ok IsNot Nothing Then ok.PerformClick() Else f.Close()
                Next
            End Sub
        t.Start()
        Try
            ' The command object is created here and its MEMORIALGERAL method becomes the start
            ' action that WithDialog runs until the form is shown.
            WithDialog(Of FormMEMORIALGERAL)(AddressOf New ClassMEMORIALGERAL().MEMORIALGERAL, Sub(f)
                                                                                                   shown = f
                                                                                                   act(f)
                                                                                               End Sub)
        Finally
            ' The timer is stopped before the form is disposed, so no tick clicks into a form that
            ' is being torn down.
            t.Dispose()
            shown?.Dispose()
        End Try
    End Sub

    Private Shared Sub Click(f As Form, name As String)
        ' The True argument searches nested containers as well. Index 0 throws when no control has
        ' that name, and the cast throws when the control is not a Button.
        CType(f.Controls.Find(name, True)(0), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub Load_fills_lists_and_registry_data_and_keeps_the_layout()
        Seed("VSXIMOVEL", "Sitio", "VSXNCDA", 3)
        Run(Sub(f)
                ' The model list has 64 entries. The later tests pick entries 37, 39 and 46 by
                ' index, so reordering the list breaks them.
                Assert.Equal(64, f.ComboBox10.Items.Count)
                Assert.Equal("Sitio", f.TXT02.Text)
                Assert.Equal("3", f.ComboBox11.Text)
                Dim left = f.GRBOX4.Left
                f.Width *= 2
                ' Doubling the width should double the group box's Left. The range of plus or
                ' minus 1 allows for integer rounding; with Left at 120, any value from 239 to 241
                ' passes.
                Assert.InRange(f.GRBOX4.Left, left * 2 - 1, left * 2 + 1)
            End Sub)
        ' VSXIDE is written by the form itself, since Seed never sets it.
        Assert.Equal("GRXCAD", Reg("VSXIDE"))
    End Sub

    <Fact>
    Public Sub Choosing_a_model_relabels_shows_hides_and_presets_decimals()
        Run(Sub(f)
                f.ComboBox10.SelectedIndex = 46 ' SIMPLES-SP1
                Assert.Equal("Extensão", f.LBL09.Text)
                Assert.Equal("SIRGAS2000", f.TXT06.Text)
                ' For this model the limits button is disabled, in contrast to index 39, which the
                ' action-button theory relies on.
                Assert.False(f.CMDSELECIONARLIMITES.Enabled)
                Assert.Equal("4", f.ComboBox8.Text)
                f.ComboBox10.SelectedIndex = 37 ' SIMPLES-DF
                Assert.True(f.Controls.Find("TXT11", True)(0).Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub Vertex_list_shows_azimuths_takes_edits_and_sums_the_perimeter()
        Seed()
        Run(Sub(f)
                Assert.Equal(3, f.LBPONTOS.Items.Count)
                ' Item 1 is the side from vertex 0 to vertex 1 (dX 0, dY 100), so its azimuth is
                ' 0. It is padded with a leading space to the width of "90", and the seconds use a
                ' comma as the decimal separator.
                Assert.Contains(" 0°00'00,00""", f.LBPONTOS.Items(1).ToString()) ' due north
                Assert.Contains("90°00'00,00""", f.LBPONTOS.Items(2).ToString())
                f.LBPONTOS.SelectedIndex = 2
                ' Selecting the type renames the selected point from M-03 to V-03, as the
                ' assertion on item 2 shows.
                f.ComboBox1.SelectedIndex = 2 ' V-Vertice
                f.TXTCONFRONTANTE.Text = "Rio Claro"
                f.CoordZTextBox.Text = "812.5"
                ' The Z value typed with a dot, 812.5, is shown as 812,50 with two decimals, and
                ' the item text ends with "|" and the confrontante.
                Assert.Matches("V-03 .*812,50 \|Rio Claro$", f.LBPONTOS.Items(2).ToString())
                f.ComboBox8.SelectedIndex = 1
                ' 200 is VSXDISTANCIA1 plus VSXDISTANCIA2 (100 + 100), shown without decimals
                ' after ComboBox8 moves to index 1.
                Assert.Equal("200", f.TXT44.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Text_typed_into_the_type_and_situation_pickers_changes_nothing()
        Seed()
        Run(Sub(f)
                f.LBPONTOS.SelectedIndex = 2
                ' Typing text into these pickers, instead of selecting an item, must leave the
                ' point name and the situation as they were.
                f.ComboBox1.Text = "X"
                f.ComboBox2.Text = "X"
                Assert.Equal("M-03", f.TXTPONTO.Text)
                Assert.Equal("", f.TXTSITUACAO.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Saved_memorial_opens_again_with_the_same_fields()
        Dim mem = IO.Path.Combine(Scratch(), "A.MEM")
        ' The empty file exists so that VSXMEARQ names a real path when the form saves to it and
        ' reads it back.
        IO.File.WriteAllText(mem, "")
        Seed("VSXMEARQ", mem, "VSXIMOVEL", "Sitio", "VSX81", "Rua A", "VSX84", "Rio B", "VSXRAIO1", "30", "VSXCOMP1", "12.5", "VSXNCDA", 3)
        Run(Sub(f)
                Click(f, "CMDSALVARDADOS")
                ' A saved file starts with the "00**GERAL" header line, the same header the INCRA
                ' form refuses.
                Assert.Equal("00**GERAL", IO.File.ReadLines(mem).First())
                f.TXT02.Text = ""
                f.TXT81.Text = ""
                Click(f, "CMDABRIRDADOS")
                Assert.Equal("Sitio", f.TXT02.Text)
                Assert.Equal("Rua A", f.TXT81.Text)
                Assert.Equal("Rio B", f.TXT84.Text)
                Assert.Equal("3", f.ComboBox11.Text)
                Assert.Equal(3, f.LBPONTOS.Items.Count)
                ' Exiting writes the fields back, so VSXCOMP1 survives the save and reopen
                ' unchanged as the string "12.5".
                Click(f, "CMDSAIR")
            End Sub)
        Assert.Equal("12.5", Reg("VSXCOMP1"))
    End Sub

    <Fact>
    Public Sub Cancelled_save_and_open_leave_the_file_and_the_fields()
        Dim mem = IO.Path.Combine(Scratch(), "A.MEM")
        IO.File.WriteAllText(mem, "")
        Seed("VSXMEARQ", mem, "VSXIMOVEL", "Sitio")
        Run(Sub(f) Click(f, "CMDSALVARDADOS"))
        ' Saved lines look like "02-<value>". Editing the file between the runs shows whether the
        ' cancelled save rewrote it and whether the cancelled open read it.
        IO.File.WriteAllText(mem, IO.File.ReadAllText(mem).Replace("02-Sitio", "02-Outro"))
        Run(Sub(f)
                Click(f, "CMDSALVARDADOS")
                Assert.Contains("02-Outro", IO.File.ReadAllText(mem))
                Click(f, "CMDABRIRDADOS")
                Assert.Equal("Sitio", f.TXT02.Text)
            End Sub, cancel:=True)
    End Sub

    <Fact>
    Public Sub Abrir_reads_the_incra_layout_points()
        Dim mem = IO.Path.Combine(Scratch(), "I.MEM")
        ' This builds one vertex line of 33 ';'-separated fields. Field 2 is "22-P9", fields 7 and
        ' 8 hold the coordinates, and every other field is "xx-".
        Dim vertex = String.Join(";", Enumerable.Range(0, 33).Select(Function(i) If(i = 2, "22-P9", If(i = 7, "25-500000", If(i = 8, "26-7400000", "xx-")))))
        IO.File.WriteAllLines(mem, {"00**INCRA"}.Concat(Enumerable.Repeat("", 19)).Concat({"20-1", vertex}).Concat(Enumerable.Repeat("", 30)).Concat({"81-", "82-", "83-", "84-321.5"}).Concat(Enumerable.Repeat("", 6)))
        Seed("VSXMEARQ", mem)
        Run(Sub(f)
                Click(f, "CMDABRIRDADOS")
                Assert.Equal(1, f.LBPONTOS.Items.Count)
                Assert.Contains("P9", f.LBPONTOS.Items(0).ToString())
                Assert.Equal("321.5", f.TXT44.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Abrir_reads_the_old_layout_to_its_last_line_and_its_decimals()
        Dim mem = IO.Path.Combine(Scratch(), "V.MEM")
        IO.File.WriteAllLines(mem, {"00*", "02-Chacara", "20-1", "21-V1", "22-P1", "23-" & "100".PadRight(17) & "30".PadRight(20) & "15.5",
            "24-", "25-500000", "26-7400000", "27-", "28-", "29-", "30-", "31-"}.Concat(
            Enumerable.Range(51, 33).Where(Function(n) n <> 60 AndAlso (n < 65 OrElse n > 70) AndAlso (n < 75 OrElse n > 80)).Select(Function(n) n & If(n = 61, "-1", If(n = 57 OrElse n > 61 AndAlso n < 65, "-3", "-")))).Concat({"84-Fim"}))
        Seed("VSXMEARQ", mem, "VSXNCDA", 3)
        Run(Sub(f)
                Click(f, "CMDABRIRDADOS")
                Assert.Equal("Chacara", f.TXT02.Text)
                Assert.Equal("1", f.ComboBox11.Text)
                Assert.Equal("Fim", f.TXT84.Text)
                Click(f, "CMDSAIR")
            End Sub)
        Assert.Equal("15.5", Reg("VSXCOMP0"))
        ' The seeded VSXNCDA of 3 is replaced by the 1 read from the file, and it is stored as an
        ' Integer.
        Assert.Equal(1, Reg("VSXNCDA"))
    End Sub

    <Fact>
    Public Sub Novos_dados_with_a_vertex_selected_clears_the_key_and_keeps_the_install_values()
        Seed("VSXIMOVEL", "Sitio", "VSXNCDA", 3)
        Run(Sub(f)
                f.LBPONTOS.SelectedIndex = 2
                Click(f, "CMDNOVODADOS")
                ' With a vertex selected, "new data" clears the form but does not close it.
                Assert.True(f.Visible)
                Assert.Equal("", f.TXT02.Text)
                Assert.Equal(0, f.LBPONTOS.Items.Count)
            End Sub)
        Assert.Null(Reg("VSXIMOVEL"))
        ' VSXIDE survives the clearing, while the seeded VSXIMOVEL is removed.
        Assert.Equal("GRXCAD", Reg("VSXIDE"))
    End Sub

    <Theory>
    <InlineData("CMDSELECIONARPOLILINHA", 2), InlineData("CMDVIDEOAULAS", 3), InlineData("CMDQUADROANALITICO", 4),
     InlineData("CMDGERARMEMORIALDOC", 51), InlineData("CMDGERARMEMORIALRTF", 52), InlineData("CMDINSERIRFORMATO", 6),
     InlineData("CMDSELECIONARLIMITES", 8), InlineData("CMDSAIR", 0)>
    Public Sub Action_buttons_write_everything_with_their_code_and_close(button As String, code As Integer)
        ' The "kept" marker shows which buttons recompute the per-vertex latitude: codes 4, 51, 52
        ' and 6 overwrite it, and the other buttons leave it alone.
        Seed("VSXLATITUDE0", "kept")
        Run(Sub(f)
                f.ComboBox10.SelectedIndex = 39 ' SIMPLES-PB: a model with limits
                f.TXT02.Text = "Sitio"
                Click(f, button)
                Assert.False(f.Visible)
            End Sub)
        ' CInt accepts the value whether it was stored as a number or as a string.
        Assert.Equal(code, CInt(Reg("VIXTIPO")))
        Assert.Equal("Sitio", Reg("VSXIMOVEL"))
        Assert.Equal(Not {4, 51, 52, 6}.Contains(code), Reg("VSXLATITUDE0") = "kept")
    End Sub

    <Fact>
    Public Sub Quadro_analitico_recomputes_latitude_longitude_and_scale_factor()
        Seed("VSXCOORDX0", "600000")
        Run(Sub(f) Click(f, "CMDQUADROANALITICO"))
        ' Only VSXCOORDX0 differs from the defaults (600000 instead of 500000). The expected
        ' strings fix the output format: seconds with a comma and two decimals, minutes without
        ' zero padding ("1'"), and the scale factor with a dot and 8 decimals.
        Assert.Equal("23°30'25,61"" S", Reg("VSXLATITUDE0"))
        Assert.Equal("44°1'13,98"" W", Reg("VSXLONGITUDE0"))
        Assert.Equal("0.99972283", Reg("VSXFESCALA0"))
    End Sub

    <Fact>
    Public Sub Seconds_that_round_to_60_carry_with_decimals()
        Using f As New FormMEMORIALGERAL()
            ' Here 10.99999999° gives 59.9999994 minutes, which is 59.999964 seconds. Rounded to
            ' one decimal that becomes 60.0, which must carry into 11°00'00,0" instead of printing
            ' 60. The form is used without being shown.
            Assert.Equal("11°00'00,0""", f.FormatDegreesMinutesSeconds(10.99999999, 1, ""))
        End Using
    End Sub

End Class
