Imports SONDAGEM
Imports Xunit

Public Class SONDAGEMTests

    ''' <summary>
    ''' Scratch() runs once per instance, and xUnit builds a new instance for each test, so every
    ''' test, including each case of the Theory, works in its own Pasta.
    ''' </summary>
    Private ReadOnly Pasta As String = Scratch()

    ' The caller's hand-off before the command: USERS2 the reference file, USERS4 the exchange file
    ' (line 1 the name, line 2 the action digit and the report path).
    Private Sub Run(act As Action(Of FormSONDAGEM), Optional nome As String = "EMPRESA", Optional relatorio As String = "/rel.txt")
        ' With the default relatorio the second line reads "0" followed by Pasta and "/rel.txt";
        ' an empty relatorio leaves just "0", so the form has no report path.
        IO.File.WriteAllLines(Pasta & "/troca.dat", {nome, "0" & If(relatorio = "", "", Pasta & relatorio)})
        ' The reference file is only created when absent, so a second Run in the same test sees
        ' what the first one saved.
        If Not IO.File.Exists(Pasta & "/ref.txt") Then IO.File.WriteAllText(Pasta & "/ref.txt", "")
        Teigha.ApplicationServices.Core.Application.SetSystemVariable("USERS2", Pasta & "/ref.txt")
        Teigha.ApplicationServices.Core.Application.SetSystemVariable("USERS4", Pasta & "/troca.dat")
        ' A new ClassSONDAGEM per run; act runs against the form that NewCmd shows.
        WithDialog(Of FormSONDAGEM)(AddressOf New ClassSONDAGEM().NewCmd, act)
    End Sub

    Private Function Troca() As String
        Return IO.File.ReadAllLines(Pasta & "/troca.dat")(1)
    End Function

    ' Clicks b, answering each message box or file dialog it opens (by default Yes, OK, Open).
    Private Shared Sub Click(b As Button, ParamArray answers As String())
        If answers.Length = 0 Then answers = {"Yes", "OK", "Open"}
        ' PerformClick blocks while a modal box is up, so this UI-thread timer keeps answering
        ' boxes every 100 ms until the click returns.
        Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick,
            Sub()
                ' ToArray snapshots the open forms because an answered box closes and would change
                ' OpenForms mid-loop; FirstOrDefault picks the first matching button in the box's
                ' control order, not in the order of answers.
                For Each f In Application.OpenForms.OfType(Of Form).Where(Function(x) TypeOf x IsNot FormSONDAGEM).ToArray()
                    f.Controls.OfType(Of Button).FirstOrDefault(Function(x) answers.Contains(x.Text))?.PerformClick()
                Next
            End Sub
        t.Start()
        b.PerformClick()
        ' Disposing right after the click returns stops any further answering.
        t.Dispose()
    End Sub

    Private Shared Sub Golpe(f As FormSONDAGEM, prof As String, go As String)
        f.CMDFR2.PerformClick()
        ' TXTCA1S is always "15", so rows read like "02.00    4    15".
        f.TXTPROFS.Text = prof : f.TXTGO1S.Text = go : f.TXTCA1S.Text = "15"
        f.CMDOK.PerformClick()
    End Sub

    Private Shared Sub Camada(f As FormSONDAGEM, prof1 As String, prof2 As String, mat As Integer)
        f.CMDFR3.PerformClick()
        f.TXTPROF1S.Text = prof1 : f.TXTPROF2S.Text = prof2
        ' mat is the ComboBox1 index; the three other material boxes take their first item.
        f.ComboBox1.SelectedIndex = mat : f.ComboBox2.SelectedIndex = 0 : f.ComboBox3.SelectedIndex = 0 : f.ComboBox4.SelectedIndex = 0
        ' The description texts carry mat, e.g. mat 2 gives L2, L2, M2, N2, so the report lines
        ' can be traced to their layer.
        f.TXTTEXTO.Text = "L" & mat : f.TXTTEXTO1.Text = "L" & mat : f.TXTTEXTO2.Text = "M" & mat : f.TXTTEXTO3.Text = "N" & mat
        f.CMDOKM.PerformClick()
    End Sub

    ' Fills every header field and two blow rows and two layers.
    Private Shared Sub Preenche(f As FormSONDAGEM)
        For Each t In {f.TXTCLIE, f.TXTENDR, f.TXTBCES, f.TXTDIMA, f.TXTDTMA, f.TXTCOT1, f.TXTENGE, f.TXTDENU, f.TXTDEST, f.TXTNAIN, f.TXTNAINDH, f.TXTNAFI, f.TXTNAFIDH, f.TXTELC2, f.TXTHOFS3, f.TXTNAFS3, f.TXTCOMEN}
            ' Each box gets three letters of its own name starting at index 3, e.g. TXTCLIE gives
            ' "CLI" and TXTENDR gives "END".
            t.Text = t.Name.Substring(3, 3)
        Next
        f.TXTREFE.Text = "0012" : f.TXTNFUR.Text = "SP-01"
        ' Two blow rows at 1 m and 2 m, then layers 0 to 1.5 m (material 2) and 1.5 to 2 m
        ' (material 5).
        Golpe(f, "01.00", "3") : Golpe(f, "02.00", "12")
        Camada(f, "00.00", "01.50", 2) : Camada(f, "01.50", "02.00", 5)
    End Sub

    <Fact>
    Public Sub Opens_from_the_exchange_file_and_switches_pages()
        Run(Sub(f)
                Assert.Equal("EMPRESA * BOLETIM DE SONDAGEM", f.Text)
                f.CMDFR2.PerformClick()
                Assert.True(f.Frame2.Visible And Not f.Frame1.Visible And Not f.CMDFR2.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub Blow_rows_are_added_in_depth_order_selected_and_deleted()
        Run(Sub(f)
                ' The 5 m row is added first, but the list sorts by depth, so index 1 is the 5 m
                ' row.
                Golpe(f, "05.00", "3") : Golpe(f, "02.00", "4")
                f.LBGOLPES.SelectedIndex = 1
                Assert.Equal("05.00", f.TXTPROFS.Text)
                f.CMDDEL.PerformClick()
                Assert.Equal({"02.00    4    15"}, f.LBGOLPES.Items.Cast(Of String).Select(Function(s) s.TrimEnd()))
            End Sub)
    End Sub

    <Fact>
    Public Sub Editing_a_blow_row_keeps_empty_pairs_empty()
        Run(Sub(f)
                ' A second row at the same depth replaces the first instead of being added.
                Golpe(f, "05.00", "3") : Golpe(f, "05.00", "7")
                Assert.Equal("05.00    7    15", f.LBGOLPES.Items(0).ToString().TrimEnd())
            End Sub)
    End Sub

    <Fact>
    Public Sub Selecting_a_layer_loads_it_and_delete_removes_that_one()
        Run(Sub(f)
                Camada(f, "00.00", "01.50", 2) : Camada(f, "01.50", "02.00", 5)
                f.LBMATERIAL.SelectedIndex = 0
                Assert.Equal("00.00 01.50 ARGILA", f.TXTPROF1S.Text & " " & f.TXTPROF2S.Text & " " & f.ComboBox1.Text)
                f.CMDDELM.PerformClick()
                Assert.StartsWith("01.50 02.00", f.LBMATERIAL.Items(0).ToString())
                Assert.Equal(1, f.LBMATERIAL.Items.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub Save_writes_the_report_the_reference_file_and_the_variables()
        Run(Sub(f)
                Preenche(f)
                Click(f.CMDSALVARDADOS)
            End Sub)
        Dim rel = IO.File.ReadAllLines(Pasta & "/rel.txt")
        ' The indexes follow the report layout: the client line, a " 2 " line before the two blow
        ' rows, the first row with blows and the 15, the layer count, the first layer row and its
        ' first description line.
        Assert.Equal({"CLIENTE ............. = CLI", " 2 ", "01.00    3/15   ", "    2[CAMADAS]", "00.00   01.50   ARGILA  NENHUM  NENHUM  NENHUM", "L2"},
                     {rel(1), rel(20), rel(21), rel(23), rel(24), rel(25)})
        Assert.Equal({"0012", "CLI", "END", "BCE"}, IO.File.ReadAllLines(Pasta & "/ref.txt"))
        ' Saving leaves USERI5 at 0.
        Assert.Equal(0S, Teigha.ApplicationServices.Core.Application.GetSystemVariable("USERI5"))
    End Sub

    <Fact>
    Public Sub Another_bore_of_a_saved_reference_takes_its_client_address_and_district()
        Run(Sub(f)
                Preenche(f)
                Click(f.CMDSALVARDADOS)
            End Sub)
        Run(Sub(f)
                ' The Focus calls make each box's Leave run: "12" is padded to "0012", and leaving
                ' the bore number loads client, address and district from the reference file the
                ' first Run saved.
                f.TXTREFE.Focus() : f.TXTREFE.Text = "12"
                f.TXTNFUR.Focus() : f.TXTNFUR.Text = "SP-02"
                f.TXTCLIE.Focus()
                Assert.Equal("0012 CLI END BCE", String.Join(" ", f.TXTREFE.Text, f.TXTCLIE.Text, f.TXTENDR.Text, f.TXTBCES.Text))
            End Sub)
    End Sub

    <Fact>
    Public Sub Leaving_the_first_material_box_empties_the_next_to_its_first_item()
        Run(Sub(f)
                f.CMDFR3.PerformClick()
                f.TXTPROF1S.Text = "00.00" : f.TXTPROF2S.Text = "01.50"
                f.ComboBox1.SelectedIndex = 5 : f.ComboBox2.SelectedIndex = 2 : f.ComboBox3.SelectedIndex = 3 : f.ComboBox4.SelectedIndex = 4
                f.CMDOKM.PerformClick()
                f.TXTPROF1S.Text = "01.50" : f.TXTPROF2S.Text = "02.00"
                ' Focusing ComboBox1 and then CMDOKM makes ComboBox1's Leave run before the add.
                f.ComboBox1.Focus() : f.ComboBox1.SelectedIndex = 5
                f.CMDOKM.Focus() : f.CMDOKM.PerformClick()
                ' The boxes the add emptied count as NENHUM, not as the first layer's picks.
                Assert.Equal({"SILTE", "NENHUM", "NENHUM", "NENHUM"}, f.LBMATERIAL.Items(1).ToString().Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Skip(2).Take(4))
            End Sub)
    End Sub

    <Fact>
    Public Sub Open_reads_a_saved_report_back()
        Dim golpes, camadas As String()
        Run(Sub(f)
                Preenche(f)
                Click(f.CMDSALVARDADOS)
                ' The lists are captured after the save so the reopened form can be compared row
                ' for row.
                golpes = f.LBGOLPES.Items.Cast(Of String).ToArray()
                camadas = f.LBMATERIAL.Items.Cast(Of String).ToArray()
            End Sub)
        Run(Sub(f)
                ' The default answers take the Open button of the file dialog.
                Click(f.CMDABRIRDADOS)
                Assert.Equal("CLI NAI 0012 DIM DTM NAF COM", String.Join(" ", f.TXTCLIE.Text, f.TXTNAINDH.Text, f.TXTREFE.Text, f.TXTDIMA.Text, f.TXTDTMA.Text, f.TXTNAFS3.Text, f.TXTCOMEN.Text))
                Assert.Equal(golpes, f.LBGOLPES.Items.Cast(Of String))
                Assert.Equal(camadas, f.LBMATERIAL.Items.Cast(Of String))
            End Sub)
    End Sub

    <Fact>
    Public Sub Draw_offers_to_save_then_hands_action_1_and_the_report_to_the_drawing()
        Run(Sub(f)
                Preenche(f)
                Click(f.CMDDESENHAR)
                ' Hidden form means the draw went through after the save prompt was answered Yes.
                Assert.False(f.Visible)
            End Sub)
        Assert.Equal("1" & Pasta & "/rel.txt", Troca())
        Assert.True(IO.File.Exists(Pasta & "/rel.txt"))
    End Sub

    <Theory>
    <InlineData("CMDVIDEO", "8")>
    <InlineData("CMDSAIR", "9")>
    Public Sub Video_and_exit_hand_their_action_code(button As String, code As String)
        ' Find with True also searches nested containers such as the frames.
        Run(Sub(f) CType(f.Controls.Find(button, True)(0), Button).PerformClick())
        Assert.Equal(code & Pasta & "/rel.txt", Troca())
    End Sub

    <Fact>
    Public Sub Draw_stays_open_when_its_save_is_cancelled()
        Run(Sub(f)
                Preenche(f)
                ' With an empty relatorio the form has no report path, and the save is cancelled.
                Click(f.CMDDESENHAR, "Yes", "Cancel", "OK")
                Assert.True(f.Visible)
            End Sub, relatorio:="")
        ' The exchange file is left as written, since the draw never completed.
        Assert.Equal("0", Troca())
    End Sub

    <Fact>
    Public Sub A_one_digit_drawing_number_is_padded()
        Run(Sub(f)
                f.TXTDENU.Focus()
                f.TXTDENU.Text = "5"
                f.TXTDEST.Focus()
                Assert.Equal("05", f.TXTDENU.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Draw_with_an_empty_header_field_stays_open()
        Run(Sub(f)
                Click(f.CMDDESENHAR)
                Assert.True(f.Visible)
            End Sub)
        ' An empty header blocks the draw, so the action digit stays 0.
        Assert.StartsWith("0", Troca())
    End Sub

    <Fact>
    Public Sub A_depth_with_a_decimal_comma_keeps_its_decimals()
        Run(Sub(f)
                f.CMDFR2.PerformClick()
                f.TXTPROFS.Focus()
                f.TXTPROFS.Text = "3,5"
                f.TXTGO1S.Focus()
                ' "3,5" is read with a comma as the decimal mark and written back as "03.50".
                Assert.Equal("03.50", f.TXTPROFS.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Belsanex_saves_all_three_description_lines()
        Run(Sub(f)
                Preenche(f)
                Click(f.CMDSALVARDADOS)
            End Sub, "BELSANEX")
        ' Under the name BELSANEX the report keeps all three description lines from index 25; with
        ' EMPRESA index 25 holds L2 as the save test checks.
        Assert.Equal({"L2", "M2", "N2"}, IO.File.ReadAllLines(Pasta & "/rel.txt").Skip(25).Take(3))
    End Sub

End Class
