Imports TESTEHTTP
Imports Xunit

Public Class TESTEHTTPTests

    Shared Sub New()
        UseTestSettings(GetType(FormTESTEHTTP))
    End Sub

    <Fact>
    Public Sub Each_button_shows_the_echoed_request()
        Using f As New FormTESTEHTTP()
            f.Show()
            For Each name In {"BTTESTEHTTP", "BTTESTEHTTP1", "BTTESTEHTTP2", "BTTESTEWEB", "BTTESTEHTTP3"}
                Answering(Sub()
                              CType(f.Controls(name), Button).PerformClick()
                              Dim until = Now.AddSeconds(10)
                              While Messages.Count = 0 AndAlso Now < until
                                  Application.DoEvents()
                              End While
                          End Sub)
                Assert.Equal("GET /testehttp/", Assert.Single(Messages))
            Next
        End Using
    End Sub

End Class
