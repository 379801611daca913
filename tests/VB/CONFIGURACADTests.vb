Imports CONFIGURACAD
Imports Xunit

''' <summary>
''' CONFIGURACAD is started with different command-line arguments, and the tests check the text its
''' Form5 shows.
''' </summary>
Public Class CONFIGURACADTests

    ' Starts the program as its command line does (My.Application with the given arguments) and acts on Form5.
    Private Shared Sub Start(args() As String, act As Action(Of Form5))
        ' My.MyApplication is not public, so it is found by name and created through its
        ' non-public constructor (the True argument).
        Dim app = Activator.CreateInstance(GetType(Form5).Assembly.GetType("CONFIGURACAD.My.MyApplication"), True)
        ' app is typed as Object, so Run(args) is resolved late, at run time.
        WithDialog(Of Form5)(Sub() app.Run(args), act)
    End Sub

    Private Shared Function Label(f As Form5, name As String) As String
        ' Controls(name) finds only direct children, so the labels must sit on Form5 itself.
        Return f.Controls(name).Text
    End Function

    <Fact>
    Public Sub Edition_argument_selects_its_compatibility_list_and_OK_ends()
        Start({"TOPOCAD2000V20"}, Sub(f)
                                      Assert.StartsWith("TOPOCAD2000V20 Compatível com:" & vbCrLf & "AutoCAD e AutoCAD C3D: 2007, 2010 ao 2026", Label(f, "LBLCONFIGURA1"))
                                      CType(f.Controls("BTN5"), Button).PerformClick()
                                      ' BTN5 must hide or close the form, which shows here as
                                      ' Visible turning False.
                                      Assert.False(f.Visible)
                                  End Sub)
    End Sub

    <Fact>
    Public Sub Older_edition_shows_list_without_name_and_the_licence_terms()
        Start({"TOPOCAD2000V10"}, Sub(f)
                                      ' The V10 list has no edition name in front of it and ends
                                      ' at 2016, while the V20 list starts with its edition name.
                                      Assert.StartsWith("Compatível com:" & vbCrLf & "AutoCAD e AutoCAD C3D: 2007 ao 2016", Label(f, "LBLCONFIGURA1"))
                                      Assert.Contains("em até 3 (três) micros", Label(f, "LBLCONFIGURA2"))
                                      Assert.EndsWith("Licença vitalícia para versão adquirida.", Label(f, "LBLCONFIGURA2"))
                                  End Sub)
    End Sub

    <Fact>
    Public Sub Without_edition_the_list_is_blank()
        ' With no arguments the label is empty, not a default list.
        Start({}, Sub(f) Assert.Equal("", Label(f, "LBLCONFIGURA1")))
    End Sub

End Class
