Imports System.IO
Imports ARQSHP
Imports Teigha.DatabaseServices
Imports Xunit

''' <summary>
''' Text files are exported through ClassFARQSHP and read back through FSHPIMP, and the tests
''' compare the text that comes back.
''' </summary>
Public Class ARQSHPTests

    Private ReadOnly shp As New ClassFARQSHP()
    ''' <summary>
    ''' Each test instance gets its own scratch folder, so the files of one test never meet those of
    ''' another.
    ''' </summary>
    Private ReadOnly dir As String = Scratch()
    ''' <summary>
    ''' This keeps what the last Export call returned, because Export itself hands back only the
    ''' .shp path.
    ''' </summary>
    Private Returned As Object()

    ' Runs a function on a text file of the given lines (fixed columns: name 1-10, X 11-30, Y 31-50, Z 51-70).
    Private Function Export(f As Func(Of ResultBuffer, String), ParamArray lines() As String) As String
        File.WriteAllLines(Path.Combine(dir, "a.txt"), lines)
        ' The result is captured inside the lambda so that tests can check it for ERRO.
        Answering(Sub() Returned = Lisp(Of ResultBuffer, TypedValue)(f, Path.Combine(dir, "a.txt")))
        ' The .shp path is built beside a.txt. It is not read from the function's result.
        Return Path.Combine(dir, "a.shp")
    End Function

    Private Function Import(shpFile As String) As String()
        Lisp(Of ResultBuffer, TypedValue)(AddressOf shp.FSHPIMP, shpFile)
        ' Only header lines ("* ") and vertex lines ("*** ") of the a.TXT that FSHPIMP writes are
        ' compared.
        Return File.ReadAllLines(Path.Combine(dir, "a.TXT")).Where(Function(l) l.StartsWith("*** ") OrElse l.StartsWith("* ")).ToArray()
    End Function

    Private Shared Function Row(name As String, ParamArray xyz() As String) As String
        ' The name is padded to 10 characters and each coordinate to 20. For example,
        ' Row("P1","1","2") is "P1" plus 8 spaces, "1" plus 19 and "2" plus 19.
        Return name.PadRight(10) & String.Concat(xyz.Select(Function(v) v.PadRight(20)))
    End Function

    <Fact>
    Public Sub FSHPEXPX_records_come_back_through_FSHPIMP()
        Dim shpFile = Export(AddressOf shp.FSHPEXPX, "*shpPolyLine", Row("P1", "350000.5", "7450000.25"), Row("P2", "350010", "7450010"),
                             Row("P3", "350020", "7450005"), "**", Row("P4", "1", "2"), Row("P5", "3", "4"), Row("P6", "5", "6.5"), "**")
        ' Each "**" closes one record, so two blocks give REGISTROS;2 and numbering restarts at
        ' 00001 in each. A missing Z comes back as 0.
        Assert.Equal({"* SHAPE TIPO;shpPolyLine", "* REGISTROS;2",
                      "*** 00001;350000.5;7450000.25;0;01", "*** 00002;350010;7450010;0;01", "*** 00003;350020;7450005;0;01",
                      "*** 00001;1;2;0;01", "*** 00002;3;4;0;01", "*** 00003;5;6.5;0;01"}, Import(shpFile))
    End Sub

    <Fact>
    Public Sub FSHPEXPX_PointZ_keeps_the_elevation()
        Dim shpFile = Export(AddressOf shp.FSHPEXPX, "*shpPointZ", Row("P1", "10", "20", "812.75"), "**", Row("P2", "11", "21", "790.5"), "**")
        Assert.Equal({"*** 00001;10;20;812.75;01", "*** 00001;11;21;790.5;01"}, Import(shpFile).Skip(2))
    End Sub

    <Fact>
    Public Sub FSHPEXP_polygon_keeps_every_vertex()
        Dim shpFile = Export(AddressOf shp.FSHPEXP, "*shpPolygon", Row("A", "0", "0"), Row("B", "10", "0"), Row("C", "10", "10"), Row("D", "0", "10"))
        ' The four corners come back as five points in the order A, D, C, B, A: the ring is closed
        ' by repeating the first vertex and its order is reversed.
        Assert.Equal({"* SHAPE TIPO;shpPolygon", "* REGISTROS;1", "*** 00001;0;0;0;01", "*** 00002;0;10;0;01",
                      "*** 00003;10;10;0;01", "*** 00004;10;0;0;01", "*** 00005;0;0;0;01"}, Import(shpFile))
    End Sub

    <Fact>
    Public Sub FSHPIMP_reports_a_shapefile_it_cannot_read()
        ' A missing file gives a single ERRO value, not an exception.
        Assert.Equal({"ERRO"}, Lisp(Of ResultBuffer, TypedValue)(AddressOf shp.FSHPIMP, Path.Combine(dir, "none.shp")))
    End Sub

    ' An unknown type or a block without its closing "**" fails the call, and the text file is closed for the next one.
    <Fact>
    Public Sub A_failed_export_leaves_the_next_one_working()
        Export(AddressOf shp.FSHPEXP, "*shpMultiPatch", Row("A", "0", "0"))
        Assert.Equal({"ERRO"}, Returned)
        Assert.Equal({"ERRO"}, Messages)
        Export(AddressOf shp.FSHPEXPX, "*shpCircle", Row("A", "0", "0"), "**")
        Assert.Equal({"ERRO"}, Returned)
        ' A block left open with FSHPEXPX throws instead of returning ERRO. The export after it
        ' must still work.
        Assert.ThrowsAny(Of Exception)(Sub() Export(AddressOf shp.FSHPEXPX, "*shpPoint", Row("P1", "1", "2")))
        Dim shpFile = Export(AddressOf shp.FSHPEXPX, "*shpPoint", Row("P1", "1", "2"), "**")
        Assert.Equal({"*** 00001;1;2;0;01"}, Import(shpFile).Skip(2))
    End Sub

End Class
