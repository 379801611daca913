' Exposes three LISP-callable functions that convert between shapefiles and plain text files, with
' the shapefile library doing the reading and writing. FSHPIMP reads a shapefile and writes its
' type, records, fields, parts and vertices to a text file with the same base name, echoing most
' of it to the editor. FSHPEXP and FSHPEXPX go the other way: they read a text file whose first
' line names the shape type and whose later lines hold fixed-width coordinates. Text comparison
' mode makes the type-name cases and the "**" separator test case-insensitive.
Option Compare Text

Imports Microsoft.Win32
Imports Teigha.Runtime
Imports Teigha.DatabaseServices
Imports IntelliCAD.ApplicationServices
Imports IntelliCAD.EditorInput

Public Class ClassFARQSHP
    Implements IExtensionApplication

    ''' <summary>
    ''' Both fields are set when the instance is created, so every message goes to the editor of the
    ''' document that was active at that moment.
    ''' </summary>
    Dim doc As Document = Core.Application.DocumentManager.MdiActiveDocument
    Dim ed As Editor = doc.Editor

    Private Sub Initialize() Implements IExtensionApplication.Initialize
    End Sub

    Private Sub Terminate() Implements IExtensionApplication.Terminate
    End Sub

    ''' <summary>
    ''' Returns "OK", or "ERRO" if reading fails inside the Try; either way the shape is disposed
    ''' and text file 1 is closed afterwards.
    ''' </summary>
    <LispFunction("FSHPIMP")>
    Public Function FSHPIMP(rbfArgs As ResultBuffer) As String

        Dim lvain As Array = rbfArgs.AsArray()
        Dim auxa = lvain.GetValue(0)
        Dim pla, Pln As String
        Dim ctr As Integer

        Dim STP As String
        Dim DPC As String
        Dim VCX As String
        Dim VCY As String
        Dim VCZ As String
        Dim RET As String = "OK"

        ' The first argument is the shapefile path; a missing argument yields an empty TypedValue
        ' whose Value is Nothing.
        Pln = CType(If(auxa Is Nothing, (New TypedValue), auxa), TypedValue).Value

        Dim shape As New ArcShapeFileDLL.ShapeFiles

        ' Drops the last four characters and appends ".TXT", so "C:\d\rio.shp" becomes
        ' "C:\d\rio.TXT"; an existing file of that name is overwritten.
        Dim SARQ As String = Mid(Pln, 1, Len(Pln) - 4) + ".TXT"
        FileOpen(1, SARQ, OpenMode.Output)

        Try
            shape.ReadDataOnMove = ArcShapeFileDLL.ShapeFiles.eReadMode.rmExtractAutoDetect
            shape.OpenShape(Pln)
            ed.WriteMessage(vbCrLf + "* SHAPE TIPO;" + shape.ShapeType.ToString())
            ed.WriteMessage(vbCrLf + "* REGISTROS;" + shape.RecordCount.ToString())
            PrintLine(1, "* SHAPE TIPO;" + shape.ShapeType.ToString())
            PrintLine(1, "* REGISTROS;" + shape.RecordCount.ToString())

            ' Records are visited from 1 to RecordCount, and MoveNext at the end of each pass
            ' advances the library's current record, so the fields and parts read below belong to
            ' record ctr.
            For ctr = 1 To shape.RecordCount
                PrintLine(1, "** REGISTRO;" + ctr.ToString())
                ed.WriteMessage(vbCrLf + "** REGISTRO;" + ctr.ToString())
                ' These are the current record's fields; a Nothing value is listed as "*".
                For Each CAMO As ArcShapeFileDLL.ShapeField In shape.ShapeFields
                    STP = CAMO.FieldName
                    If CAMO.Value Is Nothing Then
                        DPC = "*"
                    Else
                        DPC = CAMO.Value.ToString()
                    End If
                    PrintLine(1, "** " & STP & ";" & DPC)
                    ed.WriteMessage(vbCrLf + "** " & STP & ";" & DPC)
                Next

                PrintLine(1, "** PARTES;" + shape.Parts.Count.ToString())
                ed.WriteMessage(vbCrLf + "** PARTES;" + shape.Parts.Count.ToString())

                For z = 1 To shape.Parts.Count
                    PrintLine(1, "** PARTE;" + z.ToString())
                    ' The vertex count is inclusive of both ends, e.g. Begins 5 and Ends 9 give 5
                    ' points.
                    PrintLine(1, "** PONTOS;" + (shape.Parts.Item(z).Ends - shape.Parts.Item(z).Begins + 1).ToString())
                    ed.WriteMessage(vbCrLf + "** PARTE;" + z.ToString())
                    ed.WriteMessage(vbCrLf + "** PONTOS;" + (shape.Parts.Item(z).Ends - shape.Parts.Item(z).Begins + 1).ToString())

                    ' Part vertices are written only to the file, not echoed to the editor, as
                    ' lines like "*** 00012;x;y;z;03"; a DBNull part number is written as "00".
                    For i As Integer = shape.Parts.Item(z).Begins To shape.Parts.Item(z).Ends
                        VCX = shape.Vertices(i).X_Cord.ToString()
                        VCY = shape.Vertices(i).Y_Cord.ToString()
                        VCZ = shape.Vertices(i).Z_Cord.ToString()

                        pla = If(IsDBNull(shape.Vertices(i).PartNo) = True, "00",
                                shape.Vertices(i).PartNo.ToString("00"))

                        PrintLine(1, "*** " + i.ToString("00000") + ";" + VCX + ";" + VCY + ";" + VCZ + ";" + pla)

                    Next

                Next

                shape.MoveNext()
            Next
        Catch ex As Exception
            RET = "ERRO"
            ed.WriteMessage(vbCrLf + "* ERRO;" + ex.Message)
        End Try

        shape.Dispose()
        FileClose(1)

        Return RET

    End Function

    ''' <summary>
    ''' Builds a single shape from every coordinate line, writes it to a .SHP file with the text
    ''' file's base name, and returns "OK" after a confirmation box, or "ERRO" for an unknown type
    ''' name.
    ''' </summary>
    <LispFunction("FSHPEXP")>
    Function FSHPEXP(rbfArgs As ResultBuffer) As String

        Dim lvain As Array = rbfArgs.AsArray()
        Dim auxa = lvain.GetValue(0)
        Dim oSarq_imp, Pln As String

        Dim linha, shapeTypeName, oSNome As String
        Dim newx, newy As Double

        Pln = CType(If(auxa Is Nothing, (New TypedValue), auxa), TypedValue).Value

        Dim arcshape As New ArcShapeFileDLL.ShapeFiles

        oSarq_imp = Mid(Pln, 1, Len(Pln) - 4) + ".SHP"
        FileOpen(3, Pln, OpenMode.Input)
        Try
        linha = LineInput(3)
        ' The type name is everything after the first character, so "*shpPolyLine" gives
        ' "shpPolyLine".
        shapeTypeName = Mid(linha, 2)
        Dim shapedest As New ArcShapeFileDLL.ShapeFiles

        Select Case shapeTypeName

            Case "shpPolygon"
                shapedest.OpenShape(oSarq_imp, ArcShapeFileDLL.ShapeFiles.eNew.neNew, ArcShapeFileDLL.ShapeFiles.eShapeType.shpPolygon)
            Case "shpPolyLine"
                shapedest.OpenShape(oSarq_imp, ArcShapeFileDLL.ShapeFiles.eNew.neNew, ArcShapeFileDLL.ShapeFiles.eShapeType.shpPolyLine)
            Case "shpPoint"
                shapedest.OpenShape(oSarq_imp, ArcShapeFileDLL.ShapeFiles.eNew.neNew, ArcShapeFileDLL.ShapeFiles.eShapeType.shpPoint)
            Case Else
                MsgBox("ERRO")
                ' Returning here still runs the Finally block, so the input file is closed.
                Return "ERRO"
        End Select

        Dim cam As ArcShapeFileDLL.ShapeField
        ' Three fixed attribute columns are defined and then committed by AppendFieldDefs before
        ' any values are assigned.
        cam = shapedest.ShapeFields.CreateField("TextField", ArcShapeFileDLL.ShapeFiles.eFieldType.ftString, 10)
        cam = shapedest.ShapeFields.CreateField("NumField", ArcShapeFileDLL.ShapeFiles.eFieldType.ftNumber, 5, 2)
        cam = shapedest.ShapeFields.CreateField("DateField", ArcShapeFileDLL.ShapeFiles.eFieldType.ftDate)
        shapedest.AppendFieldDefs()

        shapedest.ShapeFields(1).Value = "NUM" + CStr(Chr(189))
        shapedest.ShapeFields(2).Value = 1.23
        shapedest.ShapeFields(3).Value = Now

        While Not EOF(3)

            ' Each line is fixed-width: characters 1 to 10 are a name, 11 to 30 are X, and 31 to
            ' 50 are Y; Val reads the leading number and gives 0 for text that is not numeric.
            linha = LineInput(3)
            oSNome = Mid(linha, 1, 10)
            newx = Val(Mid(linha, 11, 20))
            newy = Val(Mid(linha, 31, 20))

            Dim ver As ArcShapeFileDLL.Vertice = shapedest.Vertices.AddVertice(newx, newy)
        End While

        ' All vertices read in the loop go into this one CreateShape call.
        shapedest.CreateShape()
        shapedest = Nothing

        Finally
            FileClose(3)
        End Try

        MsgBox(oSarq_imp & vbCrLf & vbCrLf & "CRIADO COM SUCESSO!", vbOKOnly)

        Return "OK"

    End Function

    ''' <summary>
    ''' Like FSHPEXP, but the text may hold several shapes, each ended by a "**" line, and it also
    ''' accepts shpPointZ with a Z column.
    ''' </summary>
    <LispFunction("FSHPEXPX")>
    Function FSHPEXPX(rbfArgs As ResultBuffer) As String

        Dim sourceArray As Array = rbfArgs.AsArray()
        Dim auxa = sourceArray.GetValue(0)
        Dim oSarq_imp, Pln As String

        Dim linha, shapeTypeName, oSNome As String
        Dim newx, newy, newz As Double

        Pln = CType(If(auxa Is Nothing, (New TypedValue), auxa), TypedValue).Value

        oSarq_imp = Mid(Pln, 1, Len(Pln) - 4) + ".SHP"
        Dim shapedest As New ArcShapeFileDLL.ShapeFiles
        Dim shape As New ArcShapeFileDLL.ShapeFiles

        FileOpen(3, Pln, OpenMode.Input)
        Try
        linha = LineInput(3)
        shapeTypeName = Mid(linha, 2)

        Select Case shapeTypeName
            Case "shpPolygon"
                MsgBox("Shape Poligono")
                shape.OpenShape(oSarq_imp, ArcShapeFileDLL.ShapeFiles.eNew.neNew, ArcShapeFileDLL.ShapeFiles.eShapeType.shpPolygon)
            Case "shpPolyLine"
                MsgBox("Shape PoliLine")
                shape.OpenShape(oSarq_imp, ArcShapeFileDLL.ShapeFiles.eNew.neNew, ArcShapeFileDLL.ShapeFiles.eShapeType.shpPolyLine)
            Case "shpPoint"
                MsgBox("Shape Ponto")
                shape.OpenShape(oSarq_imp, ArcShapeFileDLL.ShapeFiles.eNew.neNew, ArcShapeFileDLL.ShapeFiles.eShapeType.shpPoint)
            Case "shpPointZ"
                MsgBox("Shape Ponto")
                shape.OpenShape(oSarq_imp, ArcShapeFileDLL.ShapeFiles.eNew.neNew, ArcShapeFileDLL.ShapeFiles.eShapeType.shpPointZ)
            Case Else
                MsgBox("ERRO")
                Return "ERRO"
        End Select

        Dim cam As ArcShapeFileDLL.ShapeField
        cam = shape.ShapeFields.CreateField("TextField", ArcShapeFileDLL.ShapeFiles.eFieldType.ftString, 10)
        cam = shape.ShapeFields.CreateField("NumField", ArcShapeFileDLL.ShapeFiles.eFieldType.ftNumber, 5, 2)
        cam = shape.ShapeFields.CreateField("DateField", ArcShapeFileDLL.ShapeFiles.eFieldType.ftDate)
        shape.AppendFieldDefs()

        While Not EOF(3)

            ' Attribute values are set again before each shape, so every created shape carries the
            ' same three values.
            shape.ShapeFields(1).Value = "NUM" + CStr(Chr(189))
            shape.ShapeFields(2).Value = 1.23
            shape.ShapeFields(3).Value = Now

            linha = LineInput(3)

            ' Reads coordinate lines until the "**" separator, so each group must be closed by one
            ' before the file ends.
            While linha <> "**"

                oSNome = Mid(linha, 1, 10)
                ' CDbl raises an error on non-numeric text, where FSHPEXP's Val would return 0.
                newx = CDbl(Mid(linha, 11, 20))
                newy = CDbl(Mid(linha, 31, 20))

                If shapeTypeName = "shpPointZ" Then
                    ' The Z value is read from characters 51 to 70, only for shpPointZ input.
                    newz = CDbl(Mid(linha, 51, 20))
                    Dim verZ As ArcShapeFileDLL.Vertice = shape.Vertices.AddVertice(newx, newy, newz)
                Else
                    Dim ver As ArcShapeFileDLL.Vertice = shape.Vertices.AddVertice(newx, newy)
                End If

                linha = LineInput(3)
            End While

            ' Each group between separators becomes one shape in the output file.
            shape.CreateShape()
        End While

        shape = Nothing

        Finally
            FileClose(3)
        End Try

        MsgBox(oSarq_imp & vbCrLf & vbCrLf & "CRIADO COM SUCESSO!", vbOKOnly)

        Return "OK"

    End Function

End Class

Namespace My
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.6.0.0"),
 Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
Partial Friend NotInheritable Class MySettings
    Inherits Global.System.Configuration.ApplicationSettingsBase

    ''' <summary>
    ''' The settings instance is wrapped by Synchronized so the shared default can be used from
    ''' several threads.
    ''' </summary>
    Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

    Public Shared ReadOnly Property [Default] As MySettings
        Get
            Return defaultInstance
        End Get
    End Property
End Class
End Namespace
