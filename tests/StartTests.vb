Public Class StartTests
    <Fact>
    Public Sub Start_seeds_the_lists_and_shows_an_empty_list_in_demo_mode()
        Ui.Run(Sub()
                   Ui.Start()
                   Assert.True(IO.File.Exists(Ui.sys & "aq_com.cxy") AndAlso IO.File.Exists(Ui.sys & "aq_names.cxy"))
                   Assert.Contains(Ui.shown, Function(m) m.Contains("Preference File not found!"))
                   Assert.Equal("ValbeFen|Unregistered Version" & vbCrLf & "Demonstration Mode Only", Ui.shown.Last())
                   Assert.Equal("ValbeFen V2.04", Ui.F().Text)
                   Assert.Empty(Ui.Rows())
               End Sub)
    End Sub
End Class
