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

    ' Runs start while a timer calls tick every 100 ms; nested runs add to the same Messages.
    Private Sub Running(start As Action, tick As Action)
        If Depth = 0 Then Messages.Clear() : Answered.Clear()
        Depth += 1
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub() tick()
        timer.Start()
        Try
            start()
        Finally
            timer.Dispose()
            Depth -= 1
        End Try
    End Sub

    ' Runs start (which shows a modal form of type T) and, once the form is shown, act on it; fails if it is never shown.
    ' The form is closed afterwards if act left it open. Message boxes are answered as in Answering.
    Public Sub WithDialog(Of T As Form)(start As Action, act As Action(Of T), Optional answer As DialogResult = DialogResult.None)
        Dim failure As Exception = Nothing
        Dim done = False
        Running(start,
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
            End Sub)
        If failure IsNot Nothing Then Throw New Exception("in the dialog: " & failure.Message, failure)
        If Not done Then Throw New Exception(GetType(T).Name & " was not shown")
    End Sub

    ' Runs start, answering each message box it shows (its first button, or answer) and keeping its text in Messages.
    Public Function Answering(start As Action, Optional answer As DialogResult = DialogResult.None) As List(Of String)
        Running(start, Sub() AnswerMessageBoxes(answer))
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

    ' Mono's settings provider reads the entry program's .config, not the tests': copies the part's section of
    ' the tests' config (its server URLs at the stand-in) into the part's My.Settings, and returns them.
    Public Function UseTestSettings(part As Type) As Configuration.ApplicationSettingsBase
        Dim type = part.Assembly.GetTypes().First(Function(t) t.FullName.EndsWith(".My.MySettings"))
        Dim settings = CType(type.GetProperty("Default").GetValue(Nothing), Configuration.ApplicationSettingsBase)
        Dim section = CType(Configuration.ConfigurationManager.GetSection("applicationSettings/" & type.FullName), Configuration.ClientSettingsSection)
        For Each setting As Configuration.SettingElement In section.Settings
            settings(setting.Name) = setting.Value.ValueXml.InnerText
        Next
        Return settings
    End Function

    ' A scratch folder for one test's files.
    Public Function Scratch() As String
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "cadtests", Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Return folder
    End Function

End Module
