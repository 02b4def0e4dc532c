''' <summary>
''' Checks what the program does at start-up and on three List tab buttons. A fresh start on the
''' reset folder creates the comment and name lists and reports the missing preference file. It then
''' ends with the demo-mode notice before an empty tree list. With the program folder moved away,
''' the startup routine is called directly through Ui.Call_ rather than by showing the form. It must
''' report the missing directory, and Finally moves the folder back so later tests find it. The
''' About item, the legend button and the Button28 press are then checked, the last switching to tab
''' 3 and its first error page.
''' </summary>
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

    <Fact>
    Public Sub Start_without_the_program_folder_says_so_and_stops()
        Ui.Run(Sub()
                   Global.ValbeFen.My.MyProject.Forms.Form1 = Nothing
                   Ui.shown.Clear()
                   IO.Directory.Move("/Program Files/valbefen", "/Program Files/valbefen_away")
                   Try
                       ' What the form's Load runs (Mono cannot go on showing a form closed in its Load).
                       Ui.Call_("startup")
                       Assert.Equal("Error|Sys Directory not found....Aborting", Ui.shown(0))
                   Finally
                       IO.Directory.Move("/Program Files/valbefen_away", "/Program Files/valbefen")
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub About_the_legend_and_the_Site_button_answer_from_the_List_tab()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   f.MenuItem16.PerformClick()
                   Assert.StartsWith("Information|ValbeFen V2.04" & vbCrLf, Ui.shown.Last())
                   Ui.Tap(f.Button20)
                   Assert.Equal("Abbreviations.|U= Diameter Unresolved" & vbCrLf & "D= Error Disabled" & vbCrLf & "G= Data Incomplete" & vbCrLf & "X= X/Y Data missing", Ui.shown.Last())
                   Ui.Tap(f.Button28)
                   Assert.Equal(3, f.taby.SelectedIndex)
                   Assert.Equal(0, f.errtab.SelectedIndex)
               End Sub)
    End Sub
End Class
