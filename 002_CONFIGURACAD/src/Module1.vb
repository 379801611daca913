''' <summary>
''' Holds two program-wide strings; Form5 reads NOMEPROG to choose its compatibility text.
''' </summary>
Module Module1
    Public NOMEPROG As String
    Public PRG As String
End Module
