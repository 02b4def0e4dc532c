' The List tab and the survey engine under it (processit reads and writes).
Public Class ListTests
    ' A tree with every field the default settings show and check.
    Friend Shared Sub Complete(ByVal f As Form1, ByVal name As String)
        ' dis_cb is unticked and every field below is filled; a tree saved this way lists with no
        ' flags between tag and name, where a tree added with defaults shows [DG].
        f.dis_cb.Checked = False
        f.name_combo.Text = name
        f.age_combo.Text = "M"
        f.dia_combo.Text = "500"
        f.stem_combo.Text = "1"
        f.hgt_combo.Text = "12"
        f.lhgt_combo.Text = "3"
        f.uhgt_combo.Text = "18"
        f.cat_combo.Text = "A1"
        f.exp_combo.Text = "20+"
        ' The four n, s, e and w boxes and their four u counterparts all get 3.
        For Each c In {f.n_combo, f.s_combo, f.e_combo, f.w_combo, f.un_com, f.us_com, f.ue_com, f.uw_com}
            c.Text = "3"
        Next
    End Sub

    <Fact>
    Public Sub List_shows_each_tree_with_its_flags_and_selection_sets_the_current_tree()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   Ui.AddTree(0, "1", Sub(e) Complete(e, "Quercus robur (Oak)"))
                   ' Age is no longer checked on leaving the editor, so T2 is stored without it.
                   f.taby.SelectedIndex = 3
                   f.rb22.Checked = False
                   f.taby.SelectedIndex = 0
                   Ui.AddTree(0, "2", Sub(e)
                                          Complete(e, "Fraxinus excelsior (Ash)")
                                          ' Index 0 leaves T2's age empty, and the list still
                                          ' marks it with G.
                                          e.age_combo.SelectedIndex = 0
                                      End Sub)
                   Ui.AddTree(2, "1", Sub(e) e.dis_cb.Checked = False)
                   ' A stump with dis_cb unticked lists with no flags and with Stump where a name
                   ' would be.
                   Assert.Equal({"T1  - Quercus robur (Oak)", "T2 [G] - Fraxinus excelsior (Ash)", "S1  - Stump"}, Ui.Rows())
                   ' Choosing row 1 makes tree 2 current: main_lab shows 2/3 and hold_cur_name
                   ' takes its name.
                   f.alb.SelectedIndex = 1
                   Assert.Equal("2/3   ", f.main_lab.Text)
                   Assert.Equal("Fraxinus excelsior (Ash)", hold_cur_name)
               End Sub)
    End Sub

    <Fact>
    Public Sub Delete_removes_the_selected_tree_and_keeps_the_last_row_selected()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   Ui.AddTree(0, "1")
                   Ui.AddTree(0, "2")
                   Ui.AddTree(0, "3")
                   f.alb.SelectedIndex = 1
                   ' With row 1 chosen, Delete removes T2, and T3 moves up beside T1.
                   Ui.Tap(f.del_but)
                   Assert.Equal({"T1 [DG] - ", "T3 [DG] - "}, Ui.Rows())
                   Assert.Equal(2, total_trees)
                   f.alb.SelectedIndex = 1
                   ' Deleting the last row moves the selection to the new last row, index 0, with
                   ' main_lab at 1/1; every delete asks for confirmation first.
                   Ui.Tap(f.del_but)
                   Assert.Equal({"T1 [DG] - "}, Ui.Rows())
                   Assert.Equal(0, f.alb.SelectedIndex)
                   Assert.Equal("1/1   ", f.main_lab.Text)
                   Assert.Contains("Delete Tree|Do you wish to delete this tree?", Ui.shown)
               End Sub)
    End Sub

    <Fact>
    Public Sub Store_then_Paste_fills_a_new_tree_with_the_stored_one()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   Ui.AddTree(0, "1", Sub(e)
                                          e.name_combo.Text = "Quercus robur (Oak)"
                                          e.soe_but.Checked = False
                                      End Sub)
                   ' cop_but stores the current tree; after new_but, the paste button names it by
                   ' type letter, tag and the first six characters of its name, "Quercu" from
                   ' "Quercus robur (Oak)".
                   Ui.Tap(f.cop_but)
                   Ui.Tap(f.new_but)
                   Assert.Equal("Paste: T1 Quercu", f.pa_but.Text)
                   ' Pasting copies the name but leaves the tag empty, and nxt_but then gives the
                   ' next free tag, 2.
                   Ui.Tap(f.pa_but)
                   Assert.Equal("Quercus robur (Oak)", f.name_lib.Items(0))
                   Assert.Equal("", f.tag_tb.Text)
                   Ui.Tap(f.nxt_but)
                   f.taby.SelectedIndex = 0
                   Assert.Equal({"T1 [DG] - Quercus robur (Oak)", "T2 [DG] - Quercus robur (Oak)"}, Ui.Rows())
               End Sub)
    End Sub

    <Fact>
    Public Sub Next_tag_is_one_above_the_highest_tag_of_the_type()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   Ui.Tap(f.new_but)
                   f.typ_combo.SelectedIndex = 0
                   ' On an empty survey nxt_but gives tag 1.
                   Ui.Tap(f.nxt_but)
                   Assert.Equal("1", f.tag_tb.Text)
                   f.dis_cb.Checked = True
                   f.taby.SelectedIndex = 0
                   Ui.AddTree(0, "2")
                   Ui.AddTree(1, "1")
                   Ui.AddTree(0, "", Sub(e)
                                         ' The highest type-0 tag is 2, so nxt_but gives 3; after
                                         ' the switch to type 1, whose only tag is 1, it gives 2,
                                         ' and the tree is stored as G2.
                                         Ui.Tap(e.nxt_but)
                                         Assert.Equal("3", e.tag_tb.Text)
                                         e.typ_combo.SelectedIndex = 1
                                         Ui.Tap(e.nxt_but)
                                         Assert.Equal("2", e.tag_tb.Text)
                                     End Sub)
                   Assert.Equal("G2 [DG] - Group - ", Ui.Rows()(3))
               End Sub)
    End Sub

    <Fact>
    Public Sub List_toggles_show_height_category_and_RPA_before_the_names()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   Ui.AddTree(0, "1", Sub(e) Complete(e, "Quercus robur (Oak)"))
                   ' Each toggle puts one item before the name: height 12m, category A1, and an
                   ' RPA radius of 6m for a 500 mm diameter.
                   f.shgt.PerformClick()
                   f.sc.PerformClick()
                   f.stpr.PerformClick()
                   Assert.Equal("T1  - 12m - A1 - 6m - Quercus robur (Oak)", Ui.Rows()(0))
                   Ui.EditTree()
                   ' At 2000 mm the radius reads 15m rather than the 24m that twelve times the
                   ' diameter would give, so large diameters are capped.
                   f.dia_combo.Text = "2000"
                   f.taby.SelectedIndex = 0
                   Assert.Equal("T1  - 12m - A1 - 15m - Quercus robur (Oak)", Ui.Rows()(0))
               End Sub)
    End Sub
End Class
