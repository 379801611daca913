''' <summary>
''' Plain data holder of an integer Id and five unvalidated string properties that default to
''' Nothing.
''' </summary>
Public Class ResponsavelTecnico
    Property Id As Integer
    Property cpj As String
    Property respetec As String
    Property titulo As String

    Property xcr As String
    Property ncr As String
End Class
