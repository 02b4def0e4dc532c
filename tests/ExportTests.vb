' Export: trees as text and as .axc (behind the registration check), site information, and the
' Export settings they follow.
Public Class ExportTests
    ' Two trees with names, diameters and comments (the second with two stems), and the export columns Tag, Name, Diameter,
    ' Comments and RPR chosen on the Export settings page.
    Private Shared Sub TwoTrees()
        Dim f = Ui.F()
        ' The exports below join the tapped commy_cb(1) entry and the typed text as "Poor form.
        ' Loose bark, split.", with the typed text capitalised and ended with a full stop.
        Ui.AddTree(0, "1", Sub(e)
                               e.name_combo.Text = "Quercus robur (Oak)"
                               e.dia_combo.Text = "500"
                               e.stem_combo.Text = "1"
                               Ui.Tap(commy_cb(1))
                               e.com_tbux.Text = "loose bark, split"
                           End Sub)
        ' The group gets two names, which the exports join as "Beech; Ash" from the parts in
        ' brackets, and two diameters, 300 and 400, each added with dabut.
        Ui.AddTree(1, "1", Sub(e)
                               Ui.Tap(e.mn_cb)
                               e.name_combo.Text = "Fagus sylvatica (Beech)"
                               e.name_combo.Text = "Fraxinus excelsior (Ash)"
                               Ui.Tap(e.dia_md_cb)
                               For Each d In {"300", "400"}
                                   e.dia_combo.Text = d
                                   Ui.Tap(e.dabut)
                               Next
                           End Sub)
        f.MenuItem47.PerformClick()
        Ui.Tap(f.Button14)
        ' Each name picked in et1 and added with Button74 becomes the next export column, so the
        ' columns come out in this array's order.
        For Each c In {"Tag", "Name", "Diameter", "Comments", "RPR"}
            f.et1.SelectedItem = c
            Ui.Tap(f.Button74)
        Next
        f.taby.SelectedIndex = 0
    End Sub

    <Fact>
    Public Sub Trees_as_Text_writes_a_tab_separated_line_per_tree()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   TwoTrees()
                   f.MenuItem25.PerformClick()
                   Assert.Contains("The requested function only works with an unchanged Demo File.", Ui.shown.Last())
                   ' Behind the registration check: the export the menu makes.
                   aux_file_name = "/tmp/valbefen_t.txt"
                   ' Code 88 writes the text export to aux_file_name with one tab-separated line
                   ' per tree, each ending in CRLF. An empty comment leaves two tabs side by side,
                   ' and a 500 mm diameter gives an RPR of 6.00, twelve times 0.5 m.
                   processit(88, current_tree, pro_file_name, False)
                   Assert.Equal("1" & vbTab & "Oak" & vbTab & "500" & vbTab & "Poor form. Loose bark, split." & vbTab & "6.00" & vbCrLf &
                                "1" & vbTab & "Beech; Ash" & vbTab & "500" & vbTab & vbTab & "6.00" & vbCrLf, IO.File.ReadAllText(aux_file_name))
                   f.taby.SelectedIndex = 3
                   ' Ticking dfhl, ictt and cmd on tab 3 makes the same export start with a header
                   ' row, put the type letter before each tag, and list the group's diameters as
                   ' 300,400 where it showed 500.
                   Ui.Tap(f.dfhl)
                   Ui.Tap(f.ictt)
                   Ui.Tap(f.cmd)
                   f.taby.SelectedIndex = 0
                   processit(88, current_tree, pro_file_name, False)
                   Assert.Equal({"Tag" & vbTab & "Name" & vbTab & "Diameter" & vbTab & "Comments" & vbTab & "RPR", "T1" & vbTab & "Oak" & vbTab & "500" & vbTab & "Poor form. Loose bark, split." & vbTab & "6.00",
                                 "G1" & vbTab & "Beech; Ash" & vbTab & "300,400" & vbTab & vbTab & "6.00"}, IO.File.ReadAllLines(aux_file_name))
               End Sub)
    End Sub

    <Fact>
    Public Sub The_axc_export_writes_a_header_and_comma_separated_lines()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   TwoTrees()
                   f.exp_arb_menu.PerformClick()
                   Assert.Contains("The requested function only works with an unchanged Demo File.", Ui.shown.Last())
                   aux_file_name = "/tmp/valbefen_t.axc"
                   ' Code 8 writes the comma-separated form under a header row; a comment that
                   ' contains a comma is wrapped in double quotes, and the group's empty comment
                   ' leaves two commas together.
                   processit(8, current_tree, pro_file_name, False)
                   Assert.Equal({"Tag,Name,Diameter,Comments,RPR", "1,Oak,500,""Poor form. Loose bark, split."",6.00", "1,Beech; Ash,500,,6.00"}, IO.File.ReadAllLines(aux_file_name))
                   ' The open record is left as it was.
                   Assert.Equal("G", ar(0, 0))
               End Sub)
    End Sub

    <Fact>
    Public Sub Site_Information_writes_the_site_details()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   f.MenuItem7.PerformClick()
                   f.site_tb.Text = "Oak Lane"
                   f.job_tb.Text = "12"
                   f.taby.SelectedIndex = 0
                   ' The file answer given here is where MenuItem30 writes, one "Label: value"
                   ' line per detail; a field left empty still gets its label, as in "Date: ".
                   Ui.Answer("file", "/tmp/valbefen_s.txt")
                   f.MenuItem30.PerformClick()
                   Assert.Equal({"Date: ", "Site: Oak Lane", "Job No: 12", "Surveyor: ", "Notes: "}, IO.File.ReadAllLines("/tmp/valbefen_s.txt"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Export_settings_are_saved_with_the_settings()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   TwoTrees()
                   f.taby.SelectedIndex = 3
                   Ui.Tap(f.dfhl)
                   f.taby.SelectedIndex = 0
                   Ui.Answer("file", "/tmp/valbefen_e.aps")
                   f.MenuItem36.PerformClick()
                   Dim lines = IO.File.ReadAllLines("/tmp/valbefen_e.aps")
                   ' The settings file holds a key on one line and its value on the next;
                   ' export_display appears 5 times, the same as the five columns TwoTrees picks,
                   ' and the line after export_dfhl is True since dfhl was ticked.
                   Assert.Equal(5, lines.Count(Function(l) l = "export_display"))
                   Assert.Equal("True", lines(Array.IndexOf(lines, "export_dfhl") + 1))
               End Sub)
    End Sub
End Class
