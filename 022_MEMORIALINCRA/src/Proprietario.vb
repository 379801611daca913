''' <summary>
''' Plain data holder of an integer Id and eight auto-implemented string properties; nothing
''' validates them, so unset strings stay Nothing and Id stays 0.
''' </summary>
Public Class Proprietario
    Property Id As Integer
    Property cpj As String
    Property proprieta As String
    Property identifica As String
    Property endereco As String
    Property cpfpj As String
    Property conjuge As String
    Property conjudenti As String
    Property conjucpf As String
End Class
