' Defines three plain data classes made only of auto-implemented properties, with no methods,
' validation or references between them.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.GraphicsSystem
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.Windows


''' <summary>
''' Every String property starts as Nothing and Id as 0 until a caller sets it, and nothing checks
''' format or emptiness.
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

''' <summary>
''' Has proprieta and cpfpj properties with the same names as in Imovel, but neither class refers to
''' the other.
''' </summary>
Public Class Proprietario
    Public Property Id As Integer
    Public Property cpj As String
    Public Property proprieta As String
    Public Property identifica As String
    Public Property endereco As String
    Public Property cpfpj As String
    Public Property conjuge As String
    Public Property conjudenti As String
    Public Property conjucpf As String

End Class


''' <summary>
''' Like the other two classes, it carries Id and cpj, and nothing here enforces uniqueness.
''' </summary>
Public Class ResponsavelTecnico
    Public Property Id As Integer
    Public Property cpj As String
    Public Property respetec As String
    Public Property titulo As String
    Public Property xcr As String
    Public Property ncr As String

End Class
