' The Mod tab: comment lists, comment sets, names and the user drop-down fields.
Public Class ModTests
    <Fact>
    Public Sub Comments_page_marks_used_entries_and_Apply_renumbers_the_trees()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   ' The tree ticks comment box 3, so the comments page can mark that entry as
                   ' used and the renumbering can be checked after Apply.
                   Ui.AddTree(0, "1", Sub(e) Ui.Tap(commy_cb(3)))
                   f.MenuItem18.PerformClick()
                   ' Headings show with ">" and entries are indented with their index across all
                   ' groups in brackets: General holds 0 and 1, so the Roots entries go on at 2.
                   Assert.Equal({"> General", "  Good form  [0]", "  Poor form  [1]"}, f.cds_lb.Items.Cast(Of String)())
                   Ui.Tap(f.rbut)
                   ' The "*" in place of the indent marks the one entry a tree uses, box 3.
                   Assert.Equal({"> Roots", "  Root damage  [2]", "* Roots lifting paving  [3]"}, f.cds_lb.Items.Cast(Of String)())
                   Ui.Tap(f.gbut)
                   ' The list asserted after Button33 holds only the typed item and the heading,
                   ' so the page starts from three lines and ends with two.
                   f.cds_lb.SelectedIndex = 2
                   Ui.Tap(f.Button30)
                   f.cds_lb.SelectedIndex = 1
                   Ui.Tap(f.Button30)
                   f.cds_lb.SelectedIndex = 0
                   Ui.Tap(f.Button32)
                   f.etb.Text = "Test item"
                   Ui.Tap(f.Button33)
                   Assert.Equal({"  Test item", "> General"}, f.cds_lb.Items.Cast(Of String)())
                   ' Apply writes the source file with headings in the form ">General", with no
                   ' space, followed by a "#" line, and rebuilds the comment boxes from it.
                   Ui.Tap(f.Button65)
                   Assert.Equal("Update Files|Comment/Recommendation Source Files have been updated.", Ui.shown.Last())
                   Assert.Equal({"Test item", ">General", "#"}, IO.File.ReadAllLines(com_file).Take(3))
                   Assert.Equal("Test item", commy_cb(0).Text)
                   Assert.Same(f.paja_gen, commy_cb(0).Parent)
                   ' Before Apply, Roots lifting paving was index 3 (General 0 and 1, Roots 2 and
                   ' 3); General now holds one entry, so it is 0, Root damage is 1 and the ticked
                   ' entry is 1 + 1 = 2, the box the tree now shows.
                   Ui.Tap(f.ed_but)
                   Assert.True(commy_cb(2).Checked)
                   Assert.Equal("Roots lifting paving", commy_cb(2).Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Comment_sets_export_and_import_only_without_trees()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   ' The answer is queued before the press so the save dialog that the export
                   ' opens receives this name.
                   Ui.Answer("file", "/tmp/valbefen_c.atm")
                   Ui.Tap(f.exp_but)
                   Dim atm = IO.File.ReadAllLines("/tmp/valbefen_c.atm")
                   ' The export is the comment lines, one separator line, then the recommendation
                   ' lines.
                   Assert.Equal(IO.File.ReadAllLines(com_file).Concat({"thefountainofautumn"}).Concat(IO.File.ReadAllLines(rec_file)), atm)
                   ' Each section of the file being imported carries its own heading.
                   IO.File.WriteAllLines("/tmp/valbefen_c.atm", {">Mine", "Split trunk", "thefountainofautumn", ">Mine", "Brace"})
                   Ui.AddTree(0, "1")
                   Ui.Tap(f.Button69)
                   ' With a tree present the import is refused; it only goes through after
                   ' new_menu.
                   Assert.StartsWith("Load Defaults|This option is only available when NO trees are present", Ui.shown.Last())
                   f.new_menu.PerformClick()
                   Ui.Answer("file", "/tmp/valbefen_c.atm")
                   Ui.Tap(f.Button69)
                   Assert.Equal({"Split trunk"}, {commy_cb(0).Text})
                   Assert.Equal({"Brace"}, {reccy_cb(0).Text})
                   ' A backup that cannot be rewritten (held open) is not copied over the list.
                   IO.File.WriteAllLines(comm_file_bak, {"Stale"})
                   ' Opening the backup with read-only sharing makes any write to it fail while
                   ' the handle is held.
                   Using held = IO.File.Open(comm_file_bak, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
                       Ui.Tap(f.Button34)
                   End Using
                   ' When writing the backup fails, the list file keeps its imported content
                   ' rather than being replaced.
                   Assert.StartsWith("Comment Update File Error 2|", Ui.shown.Last())
                   Assert.Equal({">Mine", "Split trunk"}, IO.File.ReadAllLines(com_file))
                   Ui.Tap(f.Button34)
                   ' Only the first perm_comm_array_count slots of the array are in use, so only
                   ' those are compared with the source file.
                   Assert.Equal(IO.File.ReadAllLines(comm_file_source), perm_comm_array.Take(perm_comm_array_count))
                   Assert.Equal(IO.File.ReadAllLines(comm_file_source), IO.File.ReadAllLines(com_file))
               End Sub)
    End Sub

    <Fact>
    Public Sub Names_editor_keeps_the_list_sorted_and_saves_it_on_leaving()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   f.MenuItem11.PerformClick()
                   f.lat_tb.Text = "Pinus sylvestris"
                   f.comm_tb.Text = "Scots pine"
                   Ui.Tap(f.np_a)
                   ' The new name goes in at its sorted place, index 4, rather than at the end.
                   Assert.Equal(4, f.name_lb.Items.IndexOf("Pinus sylvestris (Scots pine)"))
                   Ui.Tap(f.np_a)
                   Assert.Equal("Error|Latin name already exists", Ui.shown.Last())
                   f.lat_tb.Text = " "
                   Ui.Tap(f.np_a)
                   Assert.Equal("Error|The Latin name box is empty or contains illegal characters", Ui.shown.Last())
                   ' Leaving the tab saves the list; the backup does not gain the new name.
                   f.taby.SelectedIndex = 0
                   Assert.Contains("Pinus sylvestris (Scots pine)", IO.File.ReadAllLines(name_file))
                   Assert.DoesNotContain("Pinus sylvestris (Scots pine)", IO.File.ReadAllLines(name_file_bak))
                   ' Import sorts what it reads.
                   IO.File.WriteAllLines("/tmp/valbefen_n.txt", {"D", "C", "B", "A", "E"})
                   f.MenuItem11.PerformClick()
                   Ui.Answer("file", "/tmp/valbefen_n.txt")
                   Ui.Tap(f.Button83)
                   Assert.Equal({"A", "B", "C", "D", "E"}, f.name_lb.Items.Cast(Of String)())
               End Sub)
    End Sub

    <Fact>
    Public Sub User_fields_take_new_menus_and_clear_a_removed_value_from_the_trees()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   Ui.AddTree(0, "1")
                   f.taby.SelectedIndex = 4
                   f.fk1.Text = "Owner"
                   ' One menu entry per line of dk1.
                   f.dk1.Text = "Council" & vbLf & "Private"
                   f.taby.SelectedIndex = 0
                   Assert.StartsWith("Modifications|You have made changes to the User Drop Down menu's.", Ui.shown.Last())
                   Assert.Equal("Owner", f.u1l.Text)
                   ' The drop-down always starts with an empty entry, so a tree can hold no value.
                   Assert.Equal({"", "Council", "Private"}, f.u1c.Items.Cast(Of String)())
                   Ui.Tap(f.ed_but)
                   f.u1c.Text = "Private"
                   f.taby.SelectedIndex = 0
                   f.taby.SelectedIndex = 4
                   IO.File.WriteAllText("/tmp/valbefen_u.apd", "")
                   ' The held handle makes the export fail with a save error; the second attempt,
                   ' after it is released, succeeds.
                   Using held = IO.File.Open("/tmp/valbefen_u.apd", IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
                       Ui.Answer("file", "/tmp/valbefen_u.apd")
                       Ui.Tap(f.Button86)
                   End Using
                   Assert.StartsWith("File Save Error|", Ui.shown.Last())
                   Ui.Answer("file", "/tmp/valbefen_u.apd")
                   Ui.Tap(f.Button86)
                   ' After the first three lines, the file gives each value on the line following
                   ' its key: the label once, then one line per entry.
                   Assert.Equal({"field_user1t", "Owner", "field_user1", "Council", "field_user1", "Private"}, IO.File.ReadAllLines("/tmp/valbefen_u.apd").Skip(3).Take(6))
                   f.dk1.Text = "Council"
                   ' "Private" is used by the tree, so removing it asks first; answering No keeps
                   ' the user on tab 4.
                   Ui.Answer("removal of a Menu Field", "No")
                   f.taby.SelectedIndex = 0
                   Assert.Equal(4, f.taby.SelectedIndex)
                   ' No answer is queued this time, so the warning gets its first button and the
                   ' removal goes ahead.
                   f.taby.SelectedIndex = 0
                   Assert.StartsWith("Warning|Your changes include the removal of a Menu Field which is also used by a tree.", Ui.shown.Last())
                   ' Reading the tree back shows its stored value was cleared along with the menu
                   ' entry.
                   processit(0, 1, pro_file_name, False)
                   Assert.Equal("", ar(36, 0))
                   Assert.Equal({"", "Council"}, f.u1c.Items.Cast(Of String)())
               End Sub)
    End Sub
End Class
