Imports CONVUTMGEO
Imports Microsoft.Win32
Imports Xunit

''' <summary>
''' The conversion form is driven through its controls, and the tests check the registry values it
''' leaves behind.
''' </summary>
Public Class CONVUTMGEOTests

    ' The install leaves the MICREG key; the form reads the action code and point from it.
    Private Shared Sub Run(act As Action(Of FormCONVGEOUTM), Optional tipo As Integer = 0)
        ' Software\Valnero is MICREG. VXTIPO 1 with a stored point makes the form open in UTM
        ' mode.
        Dim k = Registry.CurrentUser.CreateSubKey("Software\Valnero")
        ' The value is stored as a DWord, so it reads back as an Integer for the comparisons.
        k.SetValue("VXTIPO", tipo, RegistryValueKind.DWord)
        k.SetValue("VXUTMX", "500000.000")
        WithDialog(Of FormCONVGEOUTM)(AddressOf New ClassCONVUTMGEO().NewCmd, act)
    End Sub

    Private Shared Sub Geo(f As FormCONVGEOUTM, lag As String)
        ' Only the latitude degrees vary. Geo(f,"23") is 23°30'00" and 46°36'00".
        f.TXTLAG.Text = lag : f.TXTLAM.Text = "30" : f.TXTLAS.Text = "0"
        f.TXTLOG.Text = "46" : f.TXTLOM.Text = "36" : f.TXTLOS.Text = "0"
        f.CMDCALCULA.PerformClick()
    End Sub

    Private Shared Function Utm(f As FormCONVGEOUTM, x As String) As String
        ' Index 1 of ComboBox1 selects UTM to geographic. Geo leaves it at 0.
        f.ComboBox1.SelectedIndex = 1
        f.TXTUTMX.Text = x : f.TXTUTMY.Text = "7400218.860"
        f.CMDCALCULA.PerformClick()
        ' The six geographic boxes are joined with spaces, for example "23 30 00.000 46 36
        ' 00.000".
        Return String.Join(" ", f.TXTLAG.Text, f.TXTLAM.Text, f.TXTLAS.Text, f.TXTLOG.Text, f.TXTLOM.Text, f.TXTLOS.Text)
    End Function

    <Fact>
    Public Sub Geographic_to_utm()
        Run(Sub(f)
                Geo(f, "23")
                ' 23°30' and 46°36' give E 336625.132 and N 7400218.860. This is the pair Utm
                ' starts from, so the two directions check each other.
                Assert.Equal("336625.132 7400218.860", f.TXTUTMX.Text & " " & f.TXTUTMY.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Utm_to_geographic_with_convergence_and_scale_factor()
        Run(Sub(f)
                Assert.Equal("23 30 00.000 46 36 00.000", Utm(f, "336625.132"))
                ' RTCONV holds the convergence and the scale factor of the point.
                Assert.Contains("+0°38'16.795""", f.RTCONV.Text)
                Assert.Contains("0.99992786", f.RTCONV.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Zone_follows_the_central_meridian()
        Run(Sub(f)
                f.ComboBox7.SelectedIndex = 1
                Assert.Equal("24", f.TXTFUSO.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Marking_a_point_stores_it_for_the_drawing()
        Run(Sub(f)
                Geo(f, "23")
                ' BTMARCAPT writes VXTIPO 3 and the UTM point to the key.
                f.BTMARCAPT.PerformClick()
            End Sub)
        Dim k = Registry.CurrentUser.OpenSubKey("Software\Valnero")
        Assert.Equal(3, k.GetValue("VXTIPO"))
        Assert.Equal("336625.132", k.GetValue("VXUTMX"))
    End Sub

    <Fact>
    Public Sub Marking_after_utm_to_geographic_stores_the_typed_point()
        Run(Sub(f)
                Geo(f, "0")
                f.ComboBox1.SelectedIndex = 1
                f.ComboBox7.Text = "51"
                f.TXTUTMX.Text = "673978.127" : f.TXTUTMY.Text = "7186309.486"
                f.CMDCALCULA.PerformClick()
                f.BTMARCAPT.PerformClick()
            End Sub)
        Dim k = Registry.CurrentUser.OpenSubKey("Software\Valnero")
        Assert.Equal(3, k.GetValue("VXTIPO"))
        ' After a UTM-to-geographic calculation, the stored point is the typed E and N, not the
        ' point from the earlier Geo call.
        Assert.Equal("673978.127 7186309.486", k.GetValue("VXUTMX") & " " & k.GetValue("VXUTMY"))
    End Sub

    <Fact>
    Public Sub Stored_point_reopens_in_utm_mode_and_exit_clears_it()
        Run(Sub(f)
                Assert.Equal(1, f.ComboBox1.SelectedIndex)
                Assert.Equal("500000.000", f.TXTUTMX.Text)
                ' CMDSAIR resets VXTIPO to 0, so the stored point does not reopen next time.
                f.CMDSAIR.PerformClick()
            End Sub, 1)
        Assert.Equal(0, Registry.CurrentUser.OpenSubKey("Software\Valnero").GetValue("VXTIPO"))
    End Sub

    <Fact>
    Public Sub Zero_degree_latitude_keeps_its_minutes()
        Run(Sub(f)
                Geo(f, "0")
                ' The 30 minutes survive at 0° latitude: 10,000,000 - 9,944,713 is about 55.3 km,
                ' which is half a degree south.
                Assert.Equal("321943.497 9944713.263", f.TXTUTMX.Text & " " & f.TXTUTMY.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Seconds_of_60_carry_into_the_minutes()
        ' Using E 336625.14 instead of 336625.132 puts the longitude at 46°35'59.9997". That
        ' rounds to 60.000 s and must carry into 36' 00.000.
        Run(Sub(f) Assert.EndsWith("46 36 00.000", Utm(f, "336625.14")))
    End Sub

End Class
