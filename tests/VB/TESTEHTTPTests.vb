Imports TESTEHTTP
Imports Xunit

Public Class TESTEHTTPTests

    ' Mono's settings provider reads the entry program's .config, not the tests': take URLTESTE from ours.
    Shared Sub New()
        Dim mine = CType(Configuration.ConfigurationManager.GetSection("applicationSettings/TESTEHTTP.My.MySettings"), Configuration.ClientSettingsSection)
        Dim settings = CType(GetType(FormTESTEHTTP).Assembly.GetType("TESTEHTTP.My.MySettings").GetProperty("Default").GetValue(Nothing), Configuration.ApplicationSettingsBase)
        settings("URLTESTE") = mine.Settings.Get("URLTESTE").Value.ValueXml.InnerText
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
