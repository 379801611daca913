Imports TESTEHTTP
Imports Xunit

Public Class TESTEHTTPTests

    Shared Sub New()
        ' The shared constructor runs once, before the class's first test.
        UseTestSettings(GetType(FormTESTEHTTP))
    End Sub

    ' Started as its command line does (My.Application); each button's message box is answered.
    <Fact>
    Public Sub Each_button_shows_the_echoed_request()
        ' MyApplication is not public, so CreateInstance is given nonPublic True.
        Dim app = Activator.CreateInstance(GetType(FormTESTEHTTP).Assembly.GetType("TESTEHTTP.My.MyApplication"), True)
        WithDialog(Of FormTESTEHTTP)(Sub() app.Run(New String() {}),
            Sub(f)
                For Each name In {"BTTESTEHTTP", "BTTESTEHTTP1", "BTTESTEHTTP2", "BTTESTEWEB", "BTTESTEHTTP3"}
                    Dim before = Messages.Count
                    CType(f.Controls(name), Button).PerformClick()
                    ' Events are pumped until a message appears or 10 seconds pass.
                    Dim until = Now.AddSeconds(10)
                    While Messages.Count = before AndAlso Now < until
                        Application.DoEvents()
                    End While
                    ' Single demands exactly one new message per click.
                    Assert.Equal("GET /testehttp/", Messages.Skip(before).Single())
                Next
            End Sub)
    End Sub

End Class
