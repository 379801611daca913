Imports System.Threading
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' What the tests share: the call of a LISP function as CadHost makes it, and the handling of a modal
' dialog that a command opens (the test acts on the form while ShowDialog runs, then it closes).
Public Module Host

    ' Calls a LISP function with its arguments as CadHost does (String -> Text 5005, Short -> Int16 5003, Double 5001).
    Public Function Lisp(Of TBuffer As New, TValue)(lispFunction As Func(Of TBuffer, Object), ParamArray args() As Object) As Object()
        Dim buffer As Object = New TBuffer()
        For Each arg In args
            Dim code As Integer = If(TypeOf arg Is String, 5005, If(TypeOf arg Is Short, 5003, 5001))
            buffer.Add(CType(Activator.CreateInstance(GetType(TValue), code, arg), TValue))
        Next
        Dim result = lispFunction(buffer)
        If result Is Nothing Then Return Nothing
        If TypeOf result Is String Then Return New Object() {result}
        Return CType(result.AsArray(), IEnumerable).Cast(Of Object).Select(Function(v) v.Value).ToArray()
    End Function

    ' Texts of the message boxes answered during the last WithDialog or Answering (nested calls add to it).
    Public Messages As New List(Of String)
    Private ReadOnly Answered As New HashSet(Of Form)
    Private Depth As Integer

    Private Sub Enter()
        If Depth = 0 Then Messages.Clear() : Answered.Clear()
        Depth += 1
    End Sub

    ' Runs start (which shows a modal form of type T) and, once the form is shown, act on it.
    ' The form is closed afterwards if act left it open. Message boxes are answered as in Answering.
    Public Sub WithDialog(Of T As Form)(start As Action, act As Action(Of T), Optional answer As DialogResult = DialogResult.None)
        Dim failure As Exception = Nothing
        Dim done = False
        Enter()
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                AnswerMessageBoxes(answer)
                Dim form = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible)
                If done OrElse form Is Nothing Then Return
                done = True
                ' act runs outside Tick, so that the timer goes on answering the message boxes act shows.
                form.BeginInvoke(Sub()
                                     Try
                                         act(form)
                                     Catch e As Exception
                                         failure = e
                                     End Try
                                     If form.Visible Then form.Close()
                                 End Sub)
            End Sub
        timer.Start()
        Try
            start()
        Finally
            timer.Dispose()
            Depth -= 1
        End Try
        If failure IsNot Nothing Then Throw New Exception("in the dialog: " & failure.Message, failure)
    End Sub

    ' Runs start, answering each message box it shows (its first button, or answer) and keeping its text in Messages.
    Public Function Answering(start As Action, Optional answer As DialogResult = DialogResult.None) As List(Of String)
        Enter()
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub() AnswerMessageBoxes(answer)
        timer.Start()
        Try
            start()
        Finally
            timer.Dispose()
            Depth -= 1
        End Try
        Return Messages
    End Function

    Private Sub AnswerMessageBoxes(answer As DialogResult)
        Dim boxType = GetType(MessageBox).GetNestedType("MessageBoxForm", Reflection.BindingFlags.NonPublic)
        For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType() Is boxType AndAlso f.Visible AndAlso Answered.Add(f)).ToList()
            Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
            Messages.Add(CStr(boxType.GetField("msgbox_text", flags).GetValue(box)))
            If answer = DialogResult.None Then
                CType(boxType.GetField("buttons", flags).GetValue(box), Button())(0).PerformClick()
            Else
                box.DialogResult = answer
            End If
        Next
    End Sub

    ' A scratch folder for one test's files.
    Public Function Scratch() As String
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "cadtests", Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Return folder
    End Function

End Module
