Imports MEMORIALINCRA
Imports Microsoft.Win32
Imports Xunit

Public Class MEMORIALINCRATests
    Const KEY = "Software\Valnero\MEMORIALINCRA"

    Shared Sub New()
        ' A shared constructor runs once, before the class's first test, which is enough because
        ' the settings copied into FORMBD's assembly stay for the whole run.
        UseTestSettings(GetType(FORMBD))
    End Sub

    ' A triangle P1 -> P2 (due north) -> P3 -> P1 on MC 45 S, near 23°30'S 46°36'W.
    Private Shared ReadOnly PTS(,) As String = {{"INCRM0001", "336625.13", "7400218.86"}, {"INCRM0002", "336625.13", "7400318.86"},
                                                {"INCRM0003", "336725.13", "7400218.86"}, {"INCRM0001", "336625.13", "7400218.86"}}

    ' Fresh MEMREG with a header and the triangle as the CAD side leaves them (packed layout), plus name/value pairs.
    Private Shared Sub Seed(ParamArray values() As Object)
        ' This class has no constructor that clears the key, so each Seed starts from an empty key
        ' itself.
        Registry.CurrentUser.DeleteSubKeyTree(KEY, False)
        ' X20 is the count of packed vertex records, X20 & i. X73 holds council and number
        ' together; the form splits "CAU12345" into "CAU" and "12345".
        Dim all = New Object() {"X00", "*", "X02", "Sitio Boa Vista", "X03", "Joao", "X04", "Itu", "X05", "SP", "X06", "Gleba 1",
            "X07", "123", "X11", "45", "X73", "CAU12345", "X20", 4}.Concat(values).ToArray()
        Using k = Registry.CurrentUser.CreateSubKey(KEY)
            For i = 0 To 3
                ' Each record has 33 fields: 0 is the number i+1, 1 the name, 2 "100", 6 and 7 the
                ' coordinates, 9 "Conf i", 10 to 31 are "1", and 32 is "*". The records are
                ' written before the pairs, so a pair named X200 replaces record 0.
                k.SetValue("X20" & i, String.Join(";", {CStr(i + 1), PTS(i, 0), "100", "", "", "", PTS(i, 1), PTS(i, 2), "", "Conf " & i}.Concat(Enumerable.Repeat("1", 22))) & ";*")
            Next
            For i = 0 To all.Length - 1 Step 2
                k.SetValue(all(i), all(i + 1))
            Next
        End Using
    End Sub

    Private Shared Function Reg(name As String) As Object
        Using k = Registry.CurrentUser.OpenSubKey(KEY)
            Return k.GetValue(name)
        End Using
    End Function

    ' Field n (0-based) of the packed record of vertex i.
    Private Shared Function Field(i As Integer, n As Integer) As String
        ' Split gives the ';'-separated fields, so index 9 is the confrontante written by Seed.
        Return CStr(Reg("X20" & i)).Split(";"c)(n)
    End Function

    ' Runs the command (5MEMORIALINCRA unless start names another) and acts on the form; message boxes shown while act runs are answered too.
    Private Shared Sub Run(act As Action(Of FormMEMORIALINCRA), Optional start As Action = Nothing)
        Dim shown As Form = Nothing
        Try
            ' Answering is outermost, so Messages is cleared once per run and every message box is
            ' answered, both while the command starts and while act runs. The nested WithDialog
            ' adds to the same list.
            Answering(Sub() WithDialog(Of FormMEMORIALINCRA)(If(start, New Action(AddressOf New ClassMEMORIALINCRA().NewCmd1)),
                Sub(f)
                    shown = f
                    act(f)
                End Sub))
        Finally
            ' File dialogs taken by PickFile are disposed here, together with the form. The list
            ' is cleared so the next test starts empty.
            Dialogs.ForEach(Sub(d) d.Dispose())
            Dialogs.Clear()
            shown?.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' This list is shared by PickFile and Run, and it only lives from one PickFile call to the end
    ''' of that test's Run.
    ''' </summary>
    Private Shared ReadOnly Dialogs As New List(Of FileDialog)

    Private Shared Sub Click(f As Form, name As String)
        CType(f.Controls.Find(name, True)(0), Button).PerformClick()
    End Sub

    ' Answers the file dialog the next click opens with path (cancels it for Nothing).
    Private Shared Sub PickFile(f As Form, dialog As String, path As String)
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        ' The dialog is read from the form by property name, such as "SaveFileDialog1", through
        ' non-public instance reflection.
        Dim d = CType(f.GetType().GetProperty(dialog, flags).GetValue(f), FileDialog)
        Dialogs.Add(d)
        ' The timer must start before the click, because the click blocks inside ShowDialog. It
        ' polls the dialog's private form field until that form is visible.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick,
            Sub()
                Dim form = CType(GetType(FileDialog).GetField("form", flags).GetValue(d), Form)
                If form Is Nothing OrElse Not form.Visible Then Return
                ' The timer disposes itself on the first visible tick, so each PickFile answers
                ' exactly one dialog.
                t.Dispose()
                If path Is Nothing Then form.Close() : Return
                ' The path is typed into the file name box and the open/save button is clicked, as
                ' a user would do.
                CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(d), ComboBox).Text = path
                CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(d), Button).PerformClick()
            End Sub
        t.Start()
    End Sub

    <Theory>
    <InlineData("NewCmd1"), InlineData("NewCmd2")> ' 5MEMORIALINCRA, TESTVBNET
    Public Sub Command_opens_the_form_with_lists_and_saved_data(command As String)
        Seed()
        Run(Sub(f)
                ' The form loads 8 list entries, and one LBPONTOS item for each of the 4 seeded
                ' records.
                Assert.Equal(8, f.ComboBox4.Items.Count)
                Assert.Equal("Sitio Boa Vista", f.TXTIMOVEL.Text)
                Assert.Equal("CAU", f.ComboBox2.Text)
                Assert.Equal("12345", f.TXTCREA.Text)
                Assert.Equal(4, f.LBPONTOS.Items.Count)
            End Sub, Sub() CallByName(New ClassMEMORIALINCRA(), command, CallType.Method))
        Assert.NotNull(Registry.CurrentUser.OpenSubKey("Software\Valnero").GetValue("CADV"))
        ' VXDRV is written as a folder path ending in the platform's separator, so names can be
        ' appended to it directly.
        Assert.EndsWith(IO.Path.DirectorySeparatorChar, CStr(Reg("VXDRV")))
    End Sub

    <Fact>
    Public Sub Type_101_converts_the_rtf_memorial_to_text_and_closes()
        Dim dir = Scratch()
        IO.File.WriteAllText(IO.Path.Combine(dir, "m.rtf"), "{\rtf1\ansi Linha um\par Linha dois\par}")
        Seed("VXTIPO", 101, "VXARQRTF", IO.Path.Combine(dir, "m.rtf"), "VXARQTXT", IO.Path.Combine(dir, "m.txt"))
        ' Type 101 converts the file without showing the form, so Answering is used alone, without
        ' WithDialog.
        Answering(AddressOf New ClassMEMORIALINCRA().NewCmd1)
        ' Each \par in the RTF becomes a CRLF line break in the text file.
        Assert.StartsWith("Linha um" & vbCrLf & "Linha dois", IO.File.ReadAllText(IO.Path.Combine(dir, "m.txt")))
        ' After converting, the command moves VXTIPO on from 101 to 102.
        Assert.Equal(102, Reg("VXTIPO"))
    End Sub

    <Fact>
    Public Sub Edits_reach_the_registry_on_exit()
        Seed()
        Run(Sub(f)
                f.LBPONTOS.SelectedIndex = 2
                f.TXTCONFRONTANTE.Text = "Estrada"
                f.TXTCOORDZ.Text = "812.5"
                f.ComboBox1.SelectedIndex = 1
                f.ComboBox7.SelectedIndex = 2
                f.ComboBox12.SelectedIndex = 3
                f.ComboBox8.SelectedIndex = 2
                ' Exit writes every field back and stores 0 as the action code.
                f.CMDSAIR.PerformClick()
            End Sub)
        Assert.Equal(0, Reg("VXTIPO"))
        Assert.Equal("Estrada", Field(2, 9))
        Assert.Equal("812.5", Field(2, 15))
        ' Changing the point type renames the record from INCRM0003 to INCRP0003.
        Assert.Equal("INCRP0003", Field(2, 1))
        Assert.Equal("P-Ponto", Reg("X14"))
        Assert.Equal("WGS-84", Reg("X56"))
        Assert.Equal(2, Reg("X57"))
        Assert.Equal(3, Reg("X62"))
        Assert.Equal("Courier New", Reg("VSXNFONTE"))
    End Sub

    <Fact>
    Public Sub Due_north_side_has_azimuth_zero()
        Seed()
        ' Item 1 is the side P1 to P2 (dX 0, dY 100). This form prints whole seconds, without the
        ' decimals the general form uses.
        Run(Sub(f) Assert.Contains(" 0°00'00""", CStr(f.LBPONTOS.Items(1))))
    End Sub

    <Fact>
    Public Sub Saved_mem_file_opens_with_the_same_fields()
        Seed()
        Dim file = IO.Path.Combine(Scratch(), "lote.MEM")
        Run(Sub(f)
                ' PickFile must come before each click, because PerformClick does not return until
                ' the file dialog closes.
                PickFile(f, "SaveFileDialog1", file)
                f.CMDSALVARDADOS.PerformClick()
                f.TXTIMOVEL.Text = "outro"
                f.ComboBox2.Text = "CREA"
                f.TXTCREA.Text = ""
                f.LBPONTOS.Items.Clear()
                PickFile(f, "OpenFileDialog1", file)
                f.CMDABRIRDADOS.PerformClick()
                Assert.Equal("Sitio Boa Vista", f.TXTIMOVEL.Text)
                Assert.Equal("CAU", f.ComboBox2.Text)
                Assert.Equal("12345", f.TXTCREA.Text)
                ' TXTCOMARCA gets "Gleba 1", which was seeded under X06.
                Assert.Equal("Gleba 1", f.TXTCOMARCA.Text)
                Assert.Equal(4, f.LBPONTOS.Items.Count)
                Assert.Contains("Conf 2", CStr(f.LBPONTOS.Items(2)))
            End Sub)
        Assert.StartsWith("00**INCRA", IO.File.ReadAllText(file))
    End Sub

    <Fact>
    Public Sub Cancelled_save_writes_nothing()
        Dim file = IO.Path.Combine(Scratch(), "lote.MEM")
        ' The existing file content "x" must survive the cancelled save, which proves nothing was
        ' written.
        IO.File.WriteAllText(file, "x")
        Seed("VXARQM", file)
        Run(Sub(f)
                PickFile(f, "SaveFileDialog1", Nothing)
                f.CMDSALVARDADOS.PerformClick()
            End Sub)
        Assert.Equal("x", IO.File.ReadAllText(file))
    End Sub

    <Theory>
    <InlineData("01-Sitio Velho|02-Sitio Velho|03-Ana|04-Itu|05-SP|06-G|07-9|11-45|12-2000|13-A1|19-1|20-1|21-1|22-P9|23-100|24-0|25-336625.13|26-7400218.86|27-|28-Rio|29-|30-|31-|41-|42-|43-|44-|51-|52-|53-|54-|55-|56-|57-3|58-|59-|60-2|61-2 0|71-Rui|72-Eng|73-CFTA77|74-A1", "Sitio Velho", "CFTA", "77")>
    <InlineData("00**|01-|02-Sitio Novo|03-|04-|05-|06-|07-|08-|09-|10-|11-45|12-2000|13-A1|14-M|15-S|16-|17-|18-|19-1|20-0|51-|52-|53-|54-|55-|56-|57-3|58-|59-|60-|61-0|62-2|63-2|64-3|65-2|66-|67-|68-|69-|70-|71-|72-|73-RRT5|74-|75-|76-|77-|78-|79-|80-|81-|82-|83-|84-|85-|86-|87-|88-|89-|90-", "Sitio Novo", "RRT", "5")>
    Public Sub Older_mem_layouts_open(text As String, imovel As String, council As String, number As String)
        Seed()
        Dim file = IO.Path.Combine(Scratch(), "old.MEM")
        IO.File.WriteAllText(file, text.Replace("|", vbCrLf) & vbCrLf)
        Run(Sub(f)
                PickFile(f, "OpenFileDialog1", file)
                f.CMDABRIRDADOS.PerformClick()
                Assert.Equal(imovel, f.TXTIMOVEL.Text)
                Assert.Equal(council, f.ComboBox2.Text)
                Assert.Equal(number, f.TXTCREA.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub General_memorial_file_is_refused()
        Seed()
        Dim file = IO.Path.Combine(Scratch(), "geral.MEM")
        IO.File.WriteAllText(file, "00**GERAL" & vbCrLf & "01-X" & vbCrLf)
        Run(Sub(f)
                PickFile(f, "OpenFileDialog1", file)
                f.CMDABRIRDADOS.PerformClick()
                ' The refused file leaves the seeded name in place, and the message that explains
                ' the refusal is checked after the run.
                Assert.Equal("Sitio Boa Vista", f.TXTIMOVEL.Text)
            End Sub)
        Assert.Contains(Messages, Function(m) m.Contains("MEMORIAL GERAL"))
    End Sub

    <Fact>
    Public Sub Clear_data_blanks_the_header_and_points()
        Seed()
        Run(Sub(f) f.CMDNOVOSDADOS.PerformClick())
        ' Clearing writes an empty X02 and a vertex count of 0; it does not delete the values.
        Assert.Equal("", Reg("X02"))
        Assert.Equal(0, Reg("X20"))
    End Sub

    <Theory>
    <InlineData("CMDNOVOSPONTOS", 3)>
    <InlineData("CMDGERARMEMORIALDOCLSP", 5)>
    <InlineData("CMDINSERIRFORMATO", 6)>
    <InlineData("CMDIAG", 7)>
    <InlineData("CMDVIDEOAULA", 14)>
    <InlineData("CMDSELECIONARPOLILINHA", 20)>
    <InlineData("CMDIMPORTARPONTOS", 21)>
    <InlineData("CMDEXPORTAXLS", 31)>
    <InlineData("CMDCONFRONTANTES", 33)>
    <InlineData("CMDGERARMEMORIALRTFLSP", 55)>
    <InlineData("CMDCONSULTAI3GEO", 81)>
    <InlineData("CMDCONSULTAUMAP", 82)>
    <InlineData("CMDPLANILHAODS", 91)>
    <InlineData("CMDPLANILHAXLS", 92)>
    Public Sub Action_button_stores_its_code_and_closes(button As String, code As Integer)
        Seed()
        Run(Sub(f)
                ' Each button stores its code as an Integer in VXTIPO and hides the form.
                Click(f, button)
                Assert.False(f.Visible)
            End Sub)
        Assert.Equal(code, Reg("VXTIPO"))
    End Sub

    <Fact>
    Public Sub Action_without_property_name_stays_open()
        ' The seeded X02 is overwritten with an empty name.
        Seed("X02", "")
        Run(Sub(f)
                f.CMDQUADROANALITICO.PerformClick()
                Assert.True(f.Visible)
            End Sub)
        Assert.Contains(Messages, Function(m) m.Contains("Imovel"))
        ' Seed deletes the key, so an absent VXTIPO shows the action stored nothing.
        Assert.Null(Reg("VXTIPO"))
    End Sub

    <Fact>
    Public Sub Analytic_tables_store_geographic_scale_factor_and_sgl_values()
        Seed()
        Run(Sub(f) f.CMDQUADROANALITICO.PerformClick())
        Assert.Equal(4, Reg("VXTIPO"))
        ' Fields 11 and 12 of a record hold latitude and longitude with three decimal seconds.
        Assert.Equal("23°30'00,000"" S", Field(0, 11))
        Assert.Equal("46°36'00,000"" W", Field(0, 12))
        ' The Replace accepts the scale factor whichever decimal separator was written.
        Assert.Equal("0,99992972", Field(0, 10).Replace(".", ","))
        Assert.Equal("0°38'17""", Reg("X55"))
        Assert.Equal("100.01", Field(0, 25))
        Assert.Equal("0°38'17""", Field(0, 27))
        Assert.Equal("0.5001", Reg("X86"))
        Assert.Equal("341.45", Reg("X87"))
    End Sub

    <Fact>
    Public Sub Seconds_that_round_to_60_carry_into_the_minutes()
        ' This record 0 lies 0.01 north of the seeded P1, which brings the latitude seconds to the
        ' rounding edge. The result must still read 23°30'00,000" and not 60 seconds.
        Seed("X200", String.Join(";", {"1", "INCRM0001", "100", "", "", "", "336625.13", "7400218.87", "", "Conf 0"}.Concat(Enumerable.Repeat("1", 22))) & ";*")
        Run(Sub(f) f.CMDQUADROANALITICO.PerformClick())
        Assert.Equal("23°30'00,000"" S", Field(0, 11))
    End Sub

    <Fact>
    Public Sub Analytic_tables_store_local_plane_values()
        ' X19 0 selects the local plane values.
        Seed("X19", 0)
        Run(Sub(f) f.CMDQUADROANALITICO.PerformClick())
        Assert.Equal("100.01", Field(0, 25))
        Assert.Equal("0°00'00""", Field(0, 26))
        ' Val reads the leading number with a dot as the decimal separator, whatever the string's
        ' format.
        Assert.InRange(Val(Reg("X86")), 0.50006, 0.50008)
    End Sub

    ' --- FORMBD (the cloud data dialog), behind the licence read: no ITIPOPROT here, so the trial tenant.

    ' Clicks a database button of the memorial form and acts on the FORMBD it opens.
    Private Shared Sub BD(button As Button, act As Action(Of Form))
        Using k = Registry.CurrentUser.CreateSubKey("Software\Valnero")
            ' IDEV is set again before every open because Seed only touches the form's own key.
            k.SetValue("IDEV", "T6") ' the licence client's registration, the test's own value
        End Using
        ' This WithDialog runs inside the outer act, and its timer keeps answering the licence
        ' notices while FORMBD starts.
        WithDialog(Of FORMBD)(Sub() button.PerformClick(), act)
    End Sub

    ' A click makes the dialog the active form (EXPORTAR and VOLTAR close Form.ActiveForm). Xvfb has no window
    ' manager to do it, so the test sets the root window's _NET_ACTIVE_WINDOW, which Mono reads, as one would.
    Private Shared Sub Activated(f As Form)
        Dim d = XOpenDisplay(IntPtr.Zero), w = f.Handle
        ' The property holds one 32-bit item, the dialog's window handle. XCloseDisplay afterwards
        ' sends the request to the server.
        XChangeProperty(d, XDefaultRootWindow(d), XInternAtom(d, "_NET_ACTIVE_WINDOW", False), New IntPtr(33), 32, 0, w, 1)
        XCloseDisplay(d)
    End Sub
    Private Declare Function XOpenDisplay Lib "libX11" (name As IntPtr) As IntPtr
    Private Declare Function XDefaultRootWindow Lib "libX11" (d As IntPtr) As IntPtr
    Private Declare Function XInternAtom Lib "libX11" (d As IntPtr, name As String, onlyIfExists As Boolean) As IntPtr
    Private Declare Function XChangeProperty Lib "libX11" (d As IntPtr, w As IntPtr, prop As IntPtr, type As IntPtr, format As Integer, mode As Integer, ByRef data As IntPtr, n As Integer) As Integer
    Private Declare Function XCloseDisplay Lib "libX11" (d As IntPtr) As Integer

    Private Shared Function C(Of T As Control)(f As Form, name As String) As T
        ' The cast throws when the control found is of another type.
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    ' INCLUIR, the name (and owner), SALVAR on the imoveis tab.
    Private Shared Sub Include(bd As Form, name As String)
        C(Of Button)(bd, "BTNINCLUIR").PerformClick()
        C(Of TextBox)(bd, "TXTImovel").Text = name
        C(Of TextBox)(bd, "TXTProprietario").Text = "Dono"
        C(Of Button)(bd, "BTNSALVAR").PerformClick()
    End Sub

    Private Shared Function Listed(bd As Form, name As String) As Boolean
        ' Items.Contains compares the strings by value.
        Return C(Of ListBox)(bd, "LBXIM").Items.Contains(name)
    End Function

    <Fact>
    Public Sub Imovel_button_shows_the_trial_notice_once_and_opens_the_imoveis_tab()
        Seed()
        ' FLAGMSG is a shared field, so it is reset here to keep an earlier test's state from
        ' changing how many notices appear.
        GetType(FORMBD).Assembly.GetType("MEMORIALINCRA.ModMEMORIALINCRA").GetField("FLAGMSG").SetValue(Nothing, False)
        Dim tabs As String = Nothing, notices = 0
        Run(Sub(f)
                For i = 1 To 2
                    Messages.Clear()
                    BD(f.CMDBDIM, Sub(bd) tabs = String.Join(",", C(Of TabControl)(bd, "TabControl1").TabPages.Cast(Of TabPage).Select(Function(t) t.Name)))
                    ' Distinct counts a repeated notice once per opening, so 2 over two openings
                    ' means one notice each time.
                    notices += Messages.Distinct().Count(Function(m) m.Contains("30 DIAS") OrElse m.Contains("PARA LICENÇA ADQUIRIDA"))
                Next
            End Sub)
        ' Only the last opening's tab names are kept. Opening through the imovel button leaves
        ' TabImoveis as the single tab.
        Assert.Equal("TabImoveis", tabs)
        Assert.Equal(2, notices)
    End Sub

    <Fact>
    Public Sub Included_imovel_is_listed_again_after_reopening_and_shows_when_picked()
        Seed()
        ' A unique name keeps records saved in earlier runs from colliding with this one.
        Dim name = "Sitio " & Guid.NewGuid().ToString("N")
        Run(Sub(f)
                BD(f.CMDBDIM, Sub(bd) Include(bd, name))
                ' The nested WithDialog adds to the outer Run's Messages, so the save notice is
                ' still there after FORMBD closes.
                Assert.Contains(Messages, Function(m) m.Contains("salvo com sucesso"))
                BD(f.CMDBDIM, Sub(bd)
                                  Assert.True(Listed(bd, name))
                                  C(Of ListBox)(bd, "LBXIM").SelectedItem = name
                                  Assert.Equal("Dono", C(Of TextBox)(bd, "TXTProprietario").Text)
                              End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub Same_name_twice_is_refused()
        Seed()
        Dim name = "Sitio " & Guid.NewGuid().ToString("N")
        Run(Sub(f) BD(f.CMDBDIM, Sub(bd)
                                     Include(bd, name)
                                     Include(bd, name)
                                     ' The second Include must not add a copy. Its refusal message
                                     ' is checked after the run.
                                     Assert.Equal(1, C(Of ListBox)(bd, "LBXIM").Items.Cast(Of String).Count(Function(n) n = name))
                                 End Sub))
        Assert.Contains(Messages, Function(m) m.Contains("já existe"))
    End Sub

    <Fact>
    Public Sub Edited_imovel_is_saved_under_its_id_and_excluir_removes_it()
        Seed()
        Dim name = "Sitio " & Guid.NewGuid().ToString("N")
        Run(Sub(f) BD(f.CMDBDIM, Sub(bd)
                                     Include(bd, name)
                                     C(Of ListBox)(bd, "LBXIM").SelectedItem = name
                                     C(Of Button)(bd, "BTNEDITAR").PerformClick()
                                     C(Of TextBox)(bd, "TXTImovel").Text = name & "B"
                                     ' Saving after EDITAR replaces the old name instead of adding
                                     ' a new one.
                                     C(Of Button)(bd, "BTNSALVAR").PerformClick()
                                     Assert.False(Listed(bd, name))
                                     Assert.True(Listed(bd, name & "B"))
                                     C(Of ListBox)(bd, "LBXIM").SelectedItem = name & "B"
                                     C(Of Button)(bd, "BTNEXCLUIR").PerformClick()
                                     Assert.False(Listed(bd, name & "B"))
                                     ' With the deleted item gone, neither edit nor delete stays
                                     ' enabled.
                                     Assert.False(C(Of Button)(bd, "BTNEXCLUIR").Enabled Or C(Of Button)(bd, "BTNEDITAR").Enabled)
                                 End Sub))
    End Sub

    <Fact>
    Public Sub Importar_copies_the_memorial_form_values_in()
        Seed()
        Run(Sub(f)
                f.TXTIMOVEL.Text = "Sitio Alegre" : f.TXTPROPRIETARIO.Text = "Ana Lima" : f.TXTCPFCNPJ.Text = "12345678900"
                f.TXTRESPONSAVEL.Text = "Rui Alves"
                BD(f.CMDBDIM, Sub(bd)
                                  C(Of Button)(bd, "BTNIMP").PerformClick()
                                  ' Two text boxes are joined with a space so one assertion covers
                                  ' both values.
                                  Assert.Equal("Sitio Alegre Ana Lima", C(Of TextBox)(bd, "TXTImovel").Text & " " & C(Of TextBox)(bd, "TXTProprietario").Text)
                              End Sub)
                BD(f.CMDBDPR, Sub(bd)
                                  C(Of Button)(bd, "BTNIMP").PerformClick()
                                  Assert.Equal("Ana Lima 12345678900", C(Of TextBox)(bd, "TXTProprieta").Text & " " & C(Of TextBox)(bd, "TXTCpfcpj").Text)
                              End Sub)
                BD(f.CMDBDRT, Sub(bd)
                                  C(Of Button)(bd, "BTNIMP").PerformClick()
                                  Assert.Equal("Rui Alves", C(Of TextBox)(bd, "TXTResptec").Text)
                                  ' TXTCR gets the whole X73 value, council and number joined, not
                                  ' the number alone.
                                  Assert.Equal("CAU12345", C(Of TextBox)(bd, "TXTCR").Text)
                              End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub Exportar_fills_the_memorial_form_and_a_later_voltar_leaves_it()
        Seed()
        Dim name = "Sitio " & Guid.NewGuid().ToString("N")
        Run(Sub(f)
                BD(f.CMDBDIM, Sub(bd)
                                  Include(bd, name)
                                  C(Of ListBox)(bd, "LBXIM").SelectedItem = name
                                  ' Activated has to run before the click, because EXPORTAR acts
                                  ' on Form.ActiveForm.
                                  Activated(bd)
                                  C(Of Button)(bd, "BTNEXP").PerformClick()
                              End Sub)
                Assert.Equal(name, f.TXTIMOVEL.Text)
                Assert.Equal("Dono", f.TXTPROPRIETARIO.Text)
                f.TXTIMOVEL.Text = "Outro"
                ' VOLTAR on both the owner tab and the imovel tab must close FORMBD without
                ' copying anything, so the later edit "Outro" survives.
                For Each b In {f.CMDBDPR, f.CMDBDIM}
                    BD(b, Sub(bd)
                              Activated(bd)
                              C(Of Button)(bd, "BTNVOLTAR").PerformClick()
                              Assert.False(bd.Visible)
                          End Sub)
                Next
                Assert.Equal("Outro", f.TXTIMOVEL.Text)
                Assert.Equal("Dono", f.TXTPROPRIETARIO.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Vertices_tab_opens_empty()
        Seed()
        Run(Sub(f) BD(f.CMDBDVT, Sub(bd)
                                     Assert.Equal("TabVertices", C(Of TabControl)(bd, "TabControl1").SelectedTab.Name)
                                     ' The vertices button selects TabVertices, and its list
                                     ' starts with no items.
                                     Assert.Equal(0, C(Of ListBox)(bd, "LBXVT").Items.Count)
                                 End Sub))
    End Sub

    <Fact>
    Public Sub Video_opens_the_tutorial_in_the_browser()
        Seed()
        Run(Sub(f) BD(f.CMDBDIM, Sub(bd) C(Of Button)(bd, "BTNVIDEO").PerformClick()))
        ' Without BROWSER_LOG, the check falls back to browser.log in the working folder.
        Dim log = If(Environment.GetEnvironmentVariable("BROWSER_LOG"), "browser.log")
        Assert.True(Threading.SpinWait.SpinUntil(Function() IO.File.Exists(log) AndAlso IO.File.ReadAllText(log).Contains("https://video.example/tutorial-memorial"), 5000))
    End Sub

End Class
