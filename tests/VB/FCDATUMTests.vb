Imports FCDATUM
Imports Teigha.DatabaseServices
Imports Xunit

Public Class FCDATUMTests

    <Fact>
    Public Sub FCGEOUTM_converts_geographic_to_utm()
        Dim r = Lisp(Of ResultBuffer, TypedValue)(AddressOf New ClassFCDATUM().FCGEOUTM, 3S, -23.5, -46.6)
        Assert.Equal(7400218.86, CDbl(r(0)), 2)
        Assert.Equal(336625.13, CDbl(r(1)), 2)
    End Sub

End Class
