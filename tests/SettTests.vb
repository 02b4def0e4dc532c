' The Sett tab (errors, display) and File > Settings.
Public Class SettTests
    <Fact>
    Public Sub Settings_load_save_and_default_replace_the_lists()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   ' The current list is kept to compare with what a later load restores.
                   Dim saved = f.aft.Items.Cast(Of String)().ToArray()
                   Ui.Answer("file", "/tmp/valbefen_s.aps")
                   ' MenuItem36 writes the current settings, with rs1m at 12 and the full list, to
                   ' the answered file; the changes below come after the save.
                   f.MenuItem36.PerformClick()
                   f.rs1m.Value = 10
                   Ui.Tap(f.Button76)
                   ' Button76 empties the list, so any items seen after a load must come from the
                   ' file.
                   Assert.Equal(0, f.aft.Items.Count)
                   ' Loading twice yields the same counts, so a load replaces the lists instead of
                   ' appending to them.
                   For i = 1 To 2
                       Ui.Answer("file", "/tmp/valbefen_s.aps")
                       f.MenuItem35.PerformClick()
                       Assert.Equal(12D, f.rs1m.Value)
                       Assert.Equal(saved, f.aft.Items.Cast(Of String)())
                       Assert.Equal(29, f.et2.Items.Count)
                   Next
                   Ui.Tap(f.Button76)
                   ' The defaults replace the list with the fixed set of eight items.
                   f.MenuItem38.PerformClick()
                   Assert.Equal({"NESW Canopy", "Age", "Diameter", "Height", "Ult-Height", "Low-Height", "Category", "Life Exp"}, f.aft.Items.Cast(Of String)())
               End Sub)
    End Sub

    <Fact>
    Public Sub Error_settings_decide_which_fields_the_editor_checks()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   f.MenuItem19.PerformClick()
                   ' rb22 decides how Age is handled: in this state the label is orange, and a
                   ' tree left with Age at index 0 is still saved, flagged [G] (Data Incomplete).
                   Ui.Tap(f.rb22)
                   f.taby.SelectedIndex = 0
                   Ui.Tap(f.new_but)
                   Assert.Equal(Drawing.Color.Orange, f.age_lab.ForeColor)
                   f.typ_combo.SelectedIndex = 0
                   f.tag_tb.Text = "1"
                   ListTests.Complete(f, "Quercus robur (Oak)")
                   f.age_combo.SelectedIndex = 0
                   f.taby.SelectedIndex = 0
                   Assert.Equal({"T1 [G] - Quercus robur (Oak)"}, Ui.Rows())
                   f.MenuItem19.PerformClick()
                   ' Tapping rb22 again turns the label black, and leaving the editor with the
                   ' same Age now gives an error instead.
                   Ui.Tap(f.rb22)
                   f.taby.SelectedIndex = 0
                   Ui.Tap(f.ed_but)
                   Assert.Equal(Drawing.Color.Black, f.age_lab.ForeColor)
                   f.taby.SelectedIndex = 0
                   Assert.StartsWith("Error in Edit Data|Error in Age , no text is present.", Ui.shown.Last())
                   ' Ticking the tree's Disable box lets the editor be left despite the Age error.
                   Ui.Tap(f.dis_cb)
                   f.taby.SelectedIndex = 0
                   f.Close()
                   ' Closing the form writes the preferences; each value sits on the line after
                   ' its key.
                   Dim prefs = IO.File.ReadAllLines(Ui.sys & "aq_prefs.cxy")
                   Assert.Equal("True", prefs(Array.IndexOf(prefs, "field_error_2") + 1))
               End Sub)
    End Sub

    <Fact>
    Public Sub Display_settings_shape_the_editor_the_list_and_the_map()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   Ui.AddTree(0, "1", Sub(e) ListTests.Complete(e, "Quercus robur (Oak)"))
                   f.stpr.PerformClick()
                   ' stpr puts the height into the row.
                   Assert.Equal("T1  - 6m - Quercus robur (Oak)", Ui.Rows()(0))
                   f.MenuItem45.PerformClick()
                   f.rs1m.Value = 10
                   f.catti.SelectedIndex = 1
                   ' Map colour choice 3 is kept in plan_colour.
                   f.map_cok.SelectedIndex = 3
                   Ui.Tap(f.pref_tab_order)
                   Ui.Tap(f.pref_tab_np)
                   f.aft.SelectedItem = "Age"
                   Ui.Tap(f.Button67)
                   f.taby.SelectedIndex = 0
                   ' Changing the Category Mode warns when the settings page is left.
                   Assert.Equal("Warning|Changing the Category Mode may result in any existing category selections being incorrectly defined.", Ui.shown.Last())
                   Assert.Equal(3, plan_colour)
                   Assert.Equal({"AA", "A", "Z", "ZZ"}, f.cat_combo.Items.Cast(Of String)())
                   Ui.Tap(f.ed_but)
                   Assert.False(f.name_panel.Visible)
                   Assert.False(f.age_combo.Visible)
                   ' Not NESW: the S row stays above the E row, whatever the name panel does.
                   Assert.Equal({org_s_top, org_e_top}, {CShort(f.s_combo.Top), CShort(f.e_combo.Top)})
                   f.age_combo.SelectedIndex = 0
                   f.cat_combo.SelectedIndex = 1
                   f.taby.SelectedIndex = 0
                   Assert.Equal("T1  - 5m - Quercus robur (Oak)", Ui.Rows()(0))
                   f.MenuItem45.PerformClick()
                   ' Tapping pref_tab_order again swaps the S and E rows when the editor tab is
                   ' shown.
                   Ui.Tap(f.pref_tab_order)
                   f.taby.SelectedIndex = 2
                   Assert.Equal({org_e_top, org_s_top}, {CShort(f.s_combo.Top), CShort(f.e_combo.Top)})
               End Sub)
    End Sub
End Class
