' The editor: adding and editing trees, its pages and buttons, and the checks on leaving it.
Public Class EditorTests
    <Fact>
    Public Sub Add_stores_the_first_tree_and_appends_further_ones()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   ' Tapping new_but moves taby to page 2, where the new tree is edited; the
                   ' following assertion depends on that page switch.
                   Ui.Tap(f.new_but)
                   Assert.Equal(2, f.taby.SelectedIndex)
                   f.typ_combo.SelectedIndex = 0
                   f.tag_tb.Text = "1"
                   ' Ticking dis_cb skips the checks made on leaving the editor, so a tree with
                   ' only a type and a tag can be stored.
                   Ui.Tap(f.dis_cb)
                   ' Moving taby back to page 0 is what leaves the editor and stores the tree; no
                   ' separate save button is tapped.
                   f.taby.SelectedIndex = 0
                   Assert.Equal({"T1 [DG] - "}, Ui.Rows())
                   ' The label reads position over total: 1/1 after the first tree and 2/2 after
                   ' the second, so the newly added tree becomes the current one.
                   Assert.Equal("1/1   ", f.main_lab.Text)
                   ' The first argument of AddTree is the type index: index 2 gives rows starting
                   ' with S and the Stump text, while index 0 gives T.
                   Ui.AddTree(2, "1")
                   Assert.Equal({"T1 [DG] - ", "S1 [D] - Stump"}, Ui.Rows())
                   Assert.Equal("2/2   ", f.main_lab.Text)
                   ' changes is set once a tree has been stored; the last test clears it to show
                   ' that an unchanged tree leaves it False.
                   Assert.True(changes)
                   ' A new tree left empty is not stored, and keeps no type from the last one.
                   Ui.Tap(f.new_but)
                   f.taby.SelectedIndex = 0
                   Assert.Equal(0, f.taby.SelectedIndex)
                   ' total_trees stays 2, so the empty third tree was not counted, and taby
                   ' reached page 0 instead of being held on the editor page.
                   Assert.Equal(2, total_trees)
               End Sub)
    End Sub

    <Fact>
    Public Sub Edit_loads_the_current_tree_and_stores_the_changes()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   Ui.AddTree(0, "1", Sub(e) e.hgt_combo.Text = "10")
                   Ui.AddTree(0, "2", Sub(e) e.hgt_combo.Text = "12")
                   ' Selecting row 1 of alb makes the second tree current, so ed_but loads tag 2
                   ' and height 12 rather than the first tree's values.
                   f.alb.SelectedIndex = 1
                   Ui.Tap(f.ed_but)
                   Assert.Equal("2", f.tag_tb.Text)
                   Assert.Equal("12", f.hgt_combo.Text)
                   f.hgt_combo.Text = "14"
                   f.n_combo.Text = "3"
                   ' Tapping ncb copies the north value 3 into the south, east and west boxes.
                   Ui.Tap(f.ncb)
                   Assert.Equal({"3", "3", "3"}, {f.s_combo.Text, f.e_combo.Text, f.w_combo.Text})
                   f.taby.SelectedIndex = 0
                   ' Once shgt is clicked, rows include the height, so the stored 14 shows as 14m.
                   f.shgt.PerformClick()
                   Assert.Equal("T2 [DG] - 14m - ", Ui.Rows()(1))
                   Ui.Tap(f.ed_but)
                   ' Reopening still shows 3 in w_combo, so values copied by ncb are stored like
                   ' typed ones.
                   Assert.Equal("3", f.w_combo.Text)
                   f.taby.SelectedIndex = 0
                   ' Demo mode lets the editor open while at most two trees differ from its table.
                   Ui.AddTree(0, "3", Sub(e) e.hgt_combo.Text = "8")
                   ' The third tree's height also differs, which takes the count past two, so
                   ' ed_but shows the message and taby stays on page 0.
                   Ui.Tap(f.ed_but)
                   Assert.Contains("too many trees modified", Ui.shown.Last())
                   Assert.Equal(0, f.taby.SelectedIndex)
               End Sub)
    End Sub

    <Fact>
    Public Sub Name_library_keeps_several_names_and_adds_unknown_ones_to_the_list()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   Ui.AddTree(0, "1", Sub(e)
                                          ' With mn_cb ticked, name_combo keeps each name set into
                                          ' it, and tn_lab counts them.
                                          Ui.Tap(e.mn_cb)
                                          e.name_combo.Text = "Quercus robur (Oak)"
                                          e.name_combo.Text = "Fagus sylvatica (Beech)"
                                          Assert.Equal("Total Names: 2", e.tn_lab.Text)
                                      End Sub)
                   ' In the row, the stored names are joined by a comma with no space, in the
                   ' order they were entered.
                   Assert.Equal("T1 [DG] - Quercus robur (Oak),Fagus sylvatica (Beech)", Ui.Rows()(0))
                   Ui.Tap(f.ed_but)
                   ' On editing, the names return to name_lib in the same order.
                   Assert.Equal({"Quercus robur (Oak)", "Fagus sylvatica (Beech)"}, f.name_lib.Items.Cast(Of String)())
                   f.taby.SelectedIndex = 0
                   ' A name the list lacks (here from a restored survey) joins the list on loading.
                   Dim lines = IO.File.ReadAllLines(pro_file_name)
                   ' The line at index Length − 44 is overwritten with a name the list does not
                   ' yet hold.
                   lines(lines.Length - 46 + 2) = "Taxus baccata (Yew)"
                   IO.File.WriteAllLines("/tmp/valbefen_n.aqs", lines)
                   ' Start is given an action that copies the rewritten file to aq_source.aqq
                   ' under sys, so the survey is loaded from it.
                   Ui.Start(Sub() IO.File.Copy("/tmp/valbefen_n.aqs", Ui.sys & "aq_source.aqq"))
                   f = Ui.F()
                   Ui.Tap(f.ed_but)
                   Assert.Equal("Taxus baccata (Yew)", f.name_combo.Text)
                   ' Loading the tree both shows the unknown name and writes it into aq_names.cxy.
                   Assert.Contains("Taxus baccata (Yew)", IO.File.ReadAllLines(Ui.sys & "aq_names.cxy"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Diameter_and_stems_give_the_combined_diameter_and_RPA()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   Ui.AddTree(0, "1", Sub(e)
                                          e.dia_combo.Text = "300"
                                          e.stem_combo.Text = "2"
                                          ' Two equal stems combine as √(300² + 300²) ≈ 424.3,
                                          ' shown as 424.
                                          Assert.Equal("424", e.dia_total.Text)
                                          ' With dia_md_cb ticked, each dabut tap adds the current
                                          ' dia_combo value to dia_md_lb, as the reload check
                                          ' shows.
                                          Ui.Tap(e.dia_md_cb)
                                          e.dia_combo.Text = "300"
                                          Ui.Tap(e.dabut)
                                          e.dia_combo.Text = "400"
                                          Ui.Tap(e.dabut)
                                          ' Two entries set stem_combo to 2, and the total is
                                          ' √(300² + 400²) = 500.
                                          Assert.Equal("2", e.stem_combo.Text)
                                          Assert.Equal("500", e.dia_total.Text)
                                      End Sub)
                   ' After stpr is clicked, rows show 6m here, which is 12 times the 500 mm total
                   ' expressed in metres.
                   f.stpr.PerformClick()
                   Assert.Equal("T1 [DG] - 6m - ", Ui.Rows()(0))
                   Ui.Tap(f.ed_but)
                   ' Reloading restores the mode and both entries, in the order they were added.
                   Assert.True(f.dia_md_cb.Checked)
                   Assert.Equal({"300", "400"}, f.dia_md_lb.Items.Cast(Of String)())
                   Ui.Tap(f.dia_md_cb)
                   f.dia_combo.Text = "300"
                   ' With dia_ov_cb ticked, the total is the typed diameter itself, 300.
                   Ui.Tap(f.dia_ov_cb)
                   Assert.Equal("300", f.dia_total.Text)
                   Ui.Tap(f.dia_ov_cb)
                   Ui.Tap(f.dia_ur_cb)
                   ' With dia_ur_cb ticked, the total becomes the text error; the tree is still
                   ' stored, and its row shows 0m and an added U in the bracket.
                   Assert.Equal("error", f.dia_total.Text)
                   f.taby.SelectedIndex = 0
                   Assert.Equal("T1 [DUG] - 0m - ", Ui.Rows()(0))
               End Sub)
    End Sub

    <Fact>
    Public Sub Heights_the_height_calculator_and_FSB_are_stored()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   Ui.AddTree(0, "1", Sub(e)
                                          ' Button19 puts a height into dd_lab, and Button18
                                          ' copies it into hgt_combo with a leading space, which
                                          ' is gone when the value is reloaded.
                                          Ui.Tap(e.Button19)
                                          Assert.Equal("Tree Hgt: 9.9m", e.dd_lab.Text)
                                          Ui.Tap(e.Button18)
                                          Assert.Equal(" 9.9", e.hgt_combo.Text)
                                          e.hgt_combo.Text = "12"
                                          ' phbut turns the typed 12 into 12.5.
                                          Ui.Tap(e.phbut)
                                          Assert.Equal(" 12.5", e.hgt_combo.Text)
                                          ' uhgt_but copies the height into uhgt_combo, so both
                                          ' read 12.5 on reload.
                                          Ui.Tap(e.uhgt_but)
                                          e.lhgt_combo.Text = "2"
                                          ' fsbd_combo index 3 is stored and comes back as the
                                          ' text S.
                                          e.fsbd_combo.SelectedIndex = 3
                                          e.fsb_combo.Text = "4"
                                      End Sub)
                   Ui.Tap(f.ed_but)
                   Assert.Equal({"12.5", "12.5", "2", "S", "4"}, {f.hgt_combo.Text, f.uhgt_combo.Text, f.lhgt_combo.Text, f.fsbd_combo.Text, f.fsb_combo.Text})
               End Sub)
    End Sub

    <Fact>
    Public Sub Flags_comments_and_free_text_are_summed_up_and_stored()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   Ui.AddTree(0, "1", Sub(e)
                                          ' The flags, the comment ticks and the free text sit on
                                          ' separate etab pages, and returning to page 0 rebuilds
                                          ' comm_tb_x from all of them.
                                          e.etab.SelectedIndex = 1
                                          e.acb4.CheckState = CheckState.Checked
                                          e.etab.SelectedIndex = 2
                                          Ui.Tap(commy_cb(0))
                                          e.com_tbux.Text = "loose bark"
                                          e.etab.SelectedIndex = 0
                                          ' The free text appears capitalised and ends with a full
                                          ' stop, and the stored com_tbux keeps that form.
                                          Assert.Equal("Works urgent. " & vbCrLf & "Good form. Loose bark." & vbCrLf & vbCrLf & "Recommendations:" & vbCrLf & vbCrLf, e.comm_tb_x.Text)
                                          ' Left from the Rec page: its ticks are taken in too.
                                          e.etab.SelectedIndex = 3
                                          Ui.Tap(reccy_cb(1))
                                      End Sub)
                   Ui.Tap(f.ed_but)
                   Assert.True(f.acb4.Checked)
                   ' The ticks from pages 2 and 3 come back even though the tree was stored while
                   ' page 3 was showing.
                   Assert.True(commy_cb(0).Checked)
                   Assert.True(reccy_cb(1).Checked)
                   Assert.Equal("Loose bark.", f.com_tbux.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Number_pad_and_number_store_fill_the_focused_box()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   Ui.Tap(f.new_but)
                   ' Focusing a box through OnGotFocus shows num_pan and colours the box orange,
                   ' which marks it as the box the pad writes to.
                   Ui.Tap(f.hgt_combo, "OnGotFocus")
                   Assert.True(f.num_pan.Visible)
                   Assert.Equal(Drawing.Color.Orange, f.hgt_combo.BackColor)
                   ' These four taps build 12.5 in the focused box.
                   For Each b In {f.Button15, f.Button3, f.Button12, f.Button6}
                       Ui.Tap(b)
                   Next
                   Assert.Equal("12.5", f.hgt_combo.Text)
                   ' Button1 removes the last character, and Button13 empties the box.
                   Ui.Tap(f.Button1)
                   Assert.Equal("12.", f.hgt_combo.Text)
                   Ui.Tap(f.Button13)
                   Assert.Equal("", f.hgt_combo.Text)
                   ' Button45 opens ppan; pp_b1 then puts pp_tb1's text into the focused box and
                   ' closes ppan.
                   Ui.Tap(f.Button45)
                   Assert.True(f.ppan.Visible)
                   f.pp_tb1.Text = "7.5"
                   Ui.Tap(f.pp_b1)
                   Assert.Equal("7.5", f.hgt_combo.Text)
                   Assert.False(f.ppan.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub Leaving_the_editor_checks_the_fields_unless_Disable_is_ticked()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   Ui.Tap(f.new_but)
                   f.taby.SelectedIndex = 0
                   ' Messages are recorded as title, a bar, then text; the missing type is
                   ' reported first, and taby is sent back to page 2.
                   Assert.Equal("Error|You must define the type (tree, group etc)", Ui.shown.Last())
                   Assert.Equal(2, f.taby.SelectedIndex)
                   f.typ_combo.SelectedIndex = 0
                   f.tag_tb.Text = "1"
                   ListTests.Complete(f, "Quercus robur (Oak)")
                   f.hgt_combo.Text = "5"
                   f.lhgt_combo.Text = "8"
                   f.taby.SelectedIndex = 0
                   ' A height of 5 below the lower height of 8 fails and again holds taby on page
                   ' 2.
                   Assert.Equal("Error|Height value must be greater than lower height value.", Ui.shown.Last())
                   Assert.Equal(2, f.taby.SelectedIndex)
                   f.lhgt_combo.Text = "3"
                   f.stem_combo.Text = "MS"
                   ' The checks run on moving to any page, not only page 0; pages 1 and 4 trigger
                   ' them here.
                   f.taby.SelectedIndex = 1
                   Assert.Equal("Diameter/Stems Error|MS use illegal. Use OvR to use diameter as Mean value.", Ui.shown.Last())
                   f.stem_combo.Text = "0"
                   f.taby.SelectedIndex = 4
                   ' A stem count of 0 leaves the stem and diameter pair unresolved.
                   Assert.Equal("Diameter/Stems Error|Stem/Diameter combination unresolved.", Ui.shown.Last())
                   f.stem_combo.Text = "1"
                   ' North must lie from 0 to 30, so 31 fails; 3a then fails the numerals-only
                   ' rule with a different message title.
                   f.n_combo.Text = "31"
                   f.taby.SelectedIndex = 0
                   Assert.Equal("Error in Value|Error in North" & vbCrLf & "Value must be in range (0 to 30)", Ui.shown.Last())
                   f.n_combo.Text = "3a"
                   f.taby.SelectedIndex = 0
                   Assert.Equal("Error in Edit Data|Error in North Characters must be positive and numerals only.", Ui.shown.Last())
                   f.n_combo.Text = "3"
                   ' Age index 0 counts as no text present.
                   f.age_combo.SelectedIndex = 0
                   f.taby.SelectedIndex = 0
                   Assert.StartsWith("Error in Edit Data|Error in Age , no text is present.", Ui.shown.Last())
                   Assert.Equal(0, total_trees - 1)
                   ' With dis_cb ticked, the same invalid fields no longer stop leaving, and the
                   ' tree is stored under its name.
                   Ui.Tap(f.dis_cb)
                   f.taby.SelectedIndex = 0
                   Assert.Equal(0, f.taby.SelectedIndex)
                   Assert.Equal("T1 [DG] - Quercus robur (Oak)", Ui.Rows()(0))
               End Sub)
    End Sub

    <Fact>
    Public Sub Every_editor_field_comes_back_as_it_was_stored()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   ' u2c is given the entries "" and "Council" so that Council exists in its list
                   ' when set below.
                   f.u2c.Items.AddRange({"", "Council"})
                   ' The sixteen boxes get 1 to 16 in this order, and the reload check compares
                   ' them one for one.
                   Dim boxes = {f.n_combo, f.s_combo, f.e_combo, f.w_combo, f.ne_combo, f.nw_combo, f.se_combo, f.sw_combo,
                                f.un_com, f.us_com, f.ue_com, f.uw_com, f.une_com, f.unw_com, f.use_com, f.usw_com}
                   Ui.AddTree(1, "4", Sub(e)
                                          For i = 0 To 15
                                              boxes(i).Text = CStr(i + 1)
                                          Next
                                          e.age_combo.SelectedIndex = 6
                                          e.cat_combo.Text = "C2"
                                          e.pc_combo.SelectedIndex = 2
                                          e.exp_combo.SelectedIndex = 3
                                          e.br_combo.SelectedIndex = 4
                                          e.den_combo.SelectedIndex = 5
                                          e.tpo_tb.Text = "TPO 12"
                                          e.u2c.Text = "Council"
                                          e.fsbd_combo.SelectedIndex = 8
                                          e.fsb_combo.Text = "2.5"
                                          e.x_tb.Text = "1500.5"
                                          e.y_tb.Text = "2500"
                                      End Sub)
                   ' The ar entries asserted next are read after processit has run over
                   ' pro_file_name with these arguments.
                   processit(0, 1, pro_file_name, False)
                   Assert.Equal({"G", "4", "V", "C2", "F", "20+", "3", "5", "TPO 12", "Council", "82.5", "1500.5,2500", "M", "YS###"},
                                {ar(0, 0), ar(1, 0), ar(3, 0), ar(8, 0), ar(28, 0), ar(29, 0), ar(41, 0), ar(43, 0), ar(30, 0), ar(37, 0), ar(44, 0), ar(26, 0), ar(27, 0), ar(42, 0)})
                   Ui.Tap(f.ed_but)
                   ' Each box comes back with its own number, so no two direction fields are
                   ' swapped between storing and loading.
                   Assert.Equal(Enumerable.Range(1, 16).Select(Function(i) CStr(i)), boxes.Select(Function(b) b.Text))
                   Assert.Equal({1, 6, 2, 3, 4, 5, 8}, {f.typ_combo.SelectedIndex, f.age_combo.SelectedIndex, f.pc_combo.SelectedIndex, f.exp_combo.SelectedIndex, f.br_combo.SelectedIndex, f.den_combo.SelectedIndex, f.fsbd_combo.SelectedIndex})
                   Assert.Equal({"C2", "TPO 12", "Council", "2.5", "1500.5", "2500"}, {f.cat_combo.Text, f.tpo_tb.Text, f.u2c.Text, f.fsb_combo.Text, f.x_tb.Text, f.y_tb.Text})
                   ' Unchanged, the tree is not written again.
                   changes = False
                   f.taby.SelectedIndex = 0
                   ' changes stays False, which is how a reload without edits is told apart from a
                   ' modified tree.
                   Assert.False(changes)
               End Sub)
    End Sub
End Class
