''' <summary>
''' Holds one record as an Integer Id plus twelve String properties, with no validation or logic; a
''' new instance starts with Id 0 and every string Nothing.
''' </summary>
Public Class Imovel

    Public Property Id As Integer
    Public Property cpj As String
    Public Property imovel As String
    Public Property proprieta As String
    Public Property cpfpj As String
    Public Property matricula As String
    Public Property cartorio As String
    Public Property codincra As String
    Public Property certifica As String
    Public Property municipio As String
    Public Property estado As String
    Public Property comarca As String
    Public Property atrt As String

End Class
