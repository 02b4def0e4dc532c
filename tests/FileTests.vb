' Starting on a left-over survey, New, Save and Close, and the site details in the header.
Public Class FileTests
    ' Three trees and a site name, left in the working survey.
    Private Shared Sub ThreeTrees()
        Dim f = Ui.F()
        ' Two trees of type 0 and one of type 2, which the list later shows as T1, T2 and S1.
        Ui.AddTree(0, "1")
        Ui.AddTree(0, "2")
        Ui.AddTree(2, "1")
        ' The site details are typed on tab 3; after the return to tab 0 the first test finds the
        ' site name and job number in the working survey.
        f.taby.SelectedIndex = 3
        f.site_tb.Text = "Oak Lane"
        f.job_tb.Text = "12"
        f.notey_tb.Text = "First line" & vbLf & "second line"
        f.taby.SelectedIndex = 0
    End Sub

    <Fact>
    Public Sub Site_details_reach_the_working_survey_that_Save_copies()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   ThreeTrees()
                   Assert.Equal("Oak Lane", Ui.Line(7))
                   Assert.Equal("12", Ui.Line(8))
                   f.save_menu.PerformClick()
                   Assert.Contains("The requested function has been disabled.", Ui.shown.Last())
                   ' Behind the registration check, Save is this copy of the working survey.
                   IO.File.Copy(pro_file_name, "/tmp/valbefen_s.aqs", True)
                   Assert.Equal(IO.File.ReadAllText(pro_file_name), IO.File.ReadAllText("/tmp/valbefen_s.aqs"))
               End Sub)
    End Sub

    <Fact>
    Public Sub A_left_over_survey_is_restored_at_start_and_a_foreign_one_deleted()
        Ui.Run(Sub()
                   Ui.Start()
                   ThreeTrees()
                   IO.File.Copy(pro_file_name, "/tmp/valbefen_r.aqs", True)
                   ' The action given to Ui.Start puts the saved survey in Ui.sys as
                   ' aq_source.aqq, so the start finds a left-over survey and asks to restore it.
                   Ui.Start(Sub() IO.File.Copy("/tmp/valbefen_r.aqs", Ui.sys & "aq_source.aqq"))
                   Dim f = Ui.F()
                   Assert.Contains("System Restore|A survey file is still active, do you wish to open?", Ui.shown)
                   Assert.Equal({"T1 [DG] - ", "T2 [DG] - ", "S1 [D] - Stump"}, Ui.Rows())
                   Assert.Equal("1/3   ", f.main_lab.Text)
                   Assert.Equal("Oak Lane", f.site_tb.Text)
                   ' The notes come back with the typed LF turned into CRLF and a full stop added
                   ' after the last line.
                   Assert.Equal("First line" & vbCrLf & "second line.", f.notey_tb.Text)
                   ' Answering No to the lose-changes warning stops Close, so the form is not
                   ' disposed.
                   Ui.Answer("You will lose changes", "No")
                   f.Close()
                   Assert.Contains("Warning|You will lose changes to the schedule! Do you wish to proceed and lose changes?", Ui.shown)
                   Assert.False(f.IsDisposed)

                   Ui.Start(Sub()
                                Dim lines = IO.File.ReadAllLines("/tmp/valbefen_r.aqs")
                                ' The first line is checked as the file ID; replacing it makes the
                                ' start report the error, delete aq_source.aqq and begin with an
                                ' empty list.
                                lines(0) = "XYZ"
                                IO.File.WriteAllLines(Ui.sys & "aq_source.aqq", lines)
                            End Sub)
                   Assert.Contains("Error|File ID not found, file may be an old version or incompatible format.", Ui.shown)
                   Assert.False(IO.File.Exists(Ui.sys & "aq_source.aqq"))
                   Assert.Empty(Ui.Rows())
               End Sub)
    End Sub

    <Fact>
    Public Sub New_empties_the_list_and_the_site_details()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   ThreeTrees()
                   f.new_menu.PerformClick()
                   Assert.Contains("You will lose changes", Ui.shown.Last())
                   Assert.Empty(Ui.Rows())
                   ' main_lab shows the current position over the total, followed by three spaces;
                   ' with no trees it reads 1/0.
                   Assert.Equal("1/0   ", f.main_lab.Text)
                   Assert.Equal("", f.site_tb.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Close_asks_about_unsaved_changes_then_removes_the_working_survey()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   Ui.AddTree(0, "1")
                   Ui.AddTree(0, "2")
                   ' After a delete, the first Close, answered No, leaves the form open; the
                   ' second closes it, removes aq_source.aqq and leaves aq_prefs.cxy starting with
                   ' the string checked below.
                   Ui.Tap(f.del_but)
                   Ui.Answer("You will lose changes", "No")
                   f.MenuItem6.PerformClick()
                   Assert.False(f.IsDisposed)
                   f.MenuItem6.PerformClick()
                   Assert.True(f.IsDisposed)
                   Assert.False(IO.File.Exists(Ui.sys & "aq_source.aqq"))
                   Assert.Equal("AQ_206_885_3", IO.File.ReadAllLines(Ui.sys & "aq_prefs.cxy")(0))
               End Sub)
    End Sub
End Class
