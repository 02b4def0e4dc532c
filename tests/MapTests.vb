' The Map tab: plans, views, circles, measuring, the Show options, and trees placed, picked and
' moved on the map.
Public Class MapTests
    ' The test plan loaded through Map > Load AQF Plan, with trees at the given points, then the
    ' Map tab.
    Private Shared Sub PlanAndTrees(ParamArray ByVal xy() As Integer)
        Dim f = Ui.F()
        Ui.Answer("file", Ui.Plan())
        f.l_map_m.PerformClick()
        ' Each x, y pair becomes a type-0 tree tagged in order, 1 for the first pair and 2 for the
        ' second, with spread 3, diameter 500, one stem and height 12; with no pairs, only the
        ' plan is loaded.
        For i = 0 To xy.Length - 1 Step 2
            ' A VB lambda captures the loop variable itself, which keeps changing, so copying i
            ' into k keeps each lambda on its own pair even if it runs after the loop moves on.
            Dim k = i
            Ui.AddTree(0, CStr(i \ 2 + 1), Sub(e)
                                                 e.x_tb.Text = CStr(xy(k))
                                                 e.y_tb.Text = CStr(xy(k + 1))
                                                 e.n_combo.Text = "3"
                                                 e.dia_combo.Text = "500"
                                                 e.stem_combo.Text = "1"
                                                 e.hgt_combo.Text = "12"
                                             End Sub)
        Next
        ' Tab 1 is the map, where each test's taps land.
        f.taby.SelectedIndex = 1
    End Sub

    ' Taps on the map at the given points, then presses toolbar button tool to finish.
    Private Shared Sub Taps(ByVal tool As Integer, ParamArray ByVal xy() As Integer)
        ' Points come in x, y pairs, and the final toolbar press ends the plot; the tests below
        ' end a multiple-object plot with 1 and a boundary with 2.
        For i = 0 To xy.Length - 1 Step 2
            Ui.MapTap(xy(i), xy(i + 1))
        Next
        Ui.Tool(tool)
    End Sub

    Private Shared Function Record(ByVal n As Integer) As String()
        ' Code 0 loads record n into column 0 of ar, and the 46 fields are copied out; field 26
        ' holds the position as comma-separated numbers, and field 27 marks a boundary with B.
        processit(0, CShort(n), pro_file_name, False)
        Return Enumerable.Range(0, 46).Select(Function(i) ar(i, 0)).ToArray()
    End Function

    <Fact>
    Public Sub Load_AQF_Plan_reads_a_plan_and_refuses_another_format()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   Ui.Answer("file", Ui.Plan())
                   f.l_map_m.PerformClick()
                   ' The test plan spans 0 to 20000 across and 0 to 15000 down; the horizontal
                   ' scroll bar takes the x range, and zoom_rate is plan units per pixel, 20000
                   ' over the picture width.
                   Assert.True(map_loaded)
                   Assert.Equal({0.0, 20000.0, 0.0, 15000.0}, {load_map_x1, load_map_x2, load_map_y1, load_map_y2})
                   Assert.Equal({0, 20000}, {f.hsb.Minimum, f.hsb.Maximum})
                   Assert.Equal(20000 / f.apb.Width, zoom_rate, 3)
                   Assert.Equal("/tmp/valbefen_p.aqf", map_link_path)
                   IO.File.WriteAllText("/tmp/valbefen_x.aqf", "not a plan")
                   ' With a map already loaded, the second load first asks to overwrite it; the
                   ' text file then fails as a plan, which gives the last three messages in this
                   ' order.
                   Ui.Answer("file", "/tmp/valbefen_x.aqf")
                   f.l_map_m.PerformClick()
                   Assert.Equal({"Load Map|Select Yes to overwrite the existing map?", "Error - Can not load file|File is of incorrect format", "Error|Map File not found or of wrong format."}, Ui.shown.Skip(Ui.shown.Count - 3))
               End Sub)
    End Sub

    <Fact>
    Public Sub Load_Demo_Plan_loads_the_shipped_plan()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   f.MenuItem23.PerformClick()
                   Assert.True(map_loaded)
                   Assert.Equal({0.0, 20000.0, 0.0, 15000.0}, {load_map_x1, load_map_x2, load_map_y1, load_map_y2})
                   Assert.Equal(Ui.sys & "valbefen_plan.aqf", map_link_path)
                   ' With the shipped plan moved away, the demo load fails with the not-found
                   ' message; Finally moves the plan back even if the click throws, so later tests
                   ' still find it.
                   IO.File.Move(Ui.sys & "valbefen_plan.aqf", "/tmp/valbefen_plan.aqf")
                   Try
                       f.MenuItem23.PerformClick()
                   Finally
                       IO.File.Move("/tmp/valbefen_plan.aqf", Ui.sys & "valbefen_plan.aqf")
                   End Try
                   Assert.Equal("Error|Map File not found or of wrong format.", Ui.shown.Last())
               End Sub)
    End Sub

    <Fact>
    Public Sub The_plan_linked_in_a_restored_survey_loads_again()
        Ui.Run(Sub()
                   ' demo4_valbefen.aqs, put in place as the left-over survey, links the shipped
                   ' plan, so the start asks about the linked map and loads it.
                   Ui.Start(Sub() IO.File.Copy(Ui.sys & "demo4_valbefen.aqs", Ui.sys & "aq_source.aqq"))
                   Assert.Contains("Load Map|A map is linked with the selected file, do you wish to continue and load this map?", Ui.shown)
                   Assert.True(map_loaded)
                   Assert.Equal(Ui.sys & "valbefen_plan.aqf", map_link_path)
               End Sub)
    End Sub

    <Fact>
    Public Sub Details_describe_the_plan_and_Clear_Plan_drops_it()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   PlanAndTrees(10000, 7500)
                   ' The details give the plan's name, its extents and entity count, and 1mm as
                   ' the CAD unit; MenuItem8 then unloads the map, empties map_link_path and puts
                   ' the load prompt in mil.
                   f.MenuItem14.PerformClick()
                   Assert.Equal("Map Details|Name: valbefen_p.aqf" & vbCrLf & vbCrLf & "Left: 0" & vbCrLf & "Right: 20000" & vbCrLf & "Top: 0" & vbCrLf & "Bot: 15000" & vbCrLf & "Entities: 6" & vbCrLf & "CAD Unit= 1mm" & vbCrLf, Ui.shown.Last())
                   f.MenuItem8.PerformClick()
                   Assert.False(map_loaded)
                   Assert.Equal("Select Map>Load to Load a Map File", f.mil.Text)
                   Assert.Equal("", map_link_path)
               End Sub)
    End Sub

    <Fact>
    Public Sub Zoom_and_pan_move_the_view()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   PlanAndTrees(5000, 5000, 3000, 3000)
                   f.alb.SelectedIndex = 0
                   ' Zooming to tree 1 centres the view on it at 5000, 5000, with 15000 plan units
                   ' across the picture.
                   f.ztree.PerformClick()
                   Assert.Equal({5000.0F, 5000.0F}, {view_x, view_y})
                   Assert.Equal(15000 / f.apb.Width, zoom_rate, 3)
                   ' sv_menu saves the view; Zoom All centres on the plan's middle, 10000, 7500,
                   ' and zs_menu brings back the saved centre and zoom.
                   f.sv_menu.PerformClick()
                   f.za_menu.PerformClick()
                   Assert.Equal({10000.0F, 7500.0F}, {view_x, view_y})
                   f.zs_menu.PerformClick()
                   Assert.Equal({5000.0F, 5000.0F}, {view_x, view_y})
                   Assert.Equal(15000 / f.apb.Width, zoom_rate, 3)
                   ' Tool 7 divides zoom_rate by 1.4 and tool 8 multiplies it back.
                   Ui.Tool(7)
                   Assert.Equal(15000 / f.apb.Width / 1.4, zoom_rate, 3)
                   Ui.Tool(8)
                   Assert.Equal(15000 / f.apb.Width, zoom_rate, 3)
                   ' Moving the horizontal scroll bar sets view_x to its value.
                   f.hsb.Value = 12000
                   Assert.Equal(12000.0F, view_x)
                   ' A drag of 40 pixels to the left moves the view 40 pixels' worth to the left.
                   Ui.Mouse(f.apb, "OnMouseDown", 100, 100)
                   Ui.Mouse(f.apb, "OnMouseUp", 60, 100)
                   ' The comparison is to whole units, since 40 times zoom_rate need not be a
                   ' whole number.
                   Assert.Equal(12000 - 40 * zoom_rate, view_x, 0)
                   ' After czscreen, a tap centres the view on the tapped point and divides
                   ' zoom_rate by 7.
                   f.czscreen.PerformClick()
                   Dim before = zoom_rate
                   Ui.MapTap(10000, 6000)
                   Ui.Near(10000, view_x)
                   Ui.Near(6000, view_y)
                   Assert.Equal(before / 7, zoom_rate, 3)
                   ' A tree without X/Y cannot be zoomed to.
                   Ui.AddTree(0, "3")
                   f.zam_but.PerformClick()
                   Ui.Tap(f.zam_but)
                   Assert.Equal("Error|Can not Zoom, tree does not have X/Y values!", Ui.shown.Last())
               End Sub)
    End Sub

    <Fact>
    Public Sub A_pan_or_a_Pick_and_Zoom_past_the_plan_stops_at_its_edge()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   PlanAndTrees()
                   f.za_menu.PerformClick()
                   ' At Zoom All 210 pixels are more than the plan's width.
                   Ui.Mouse(f.apb, "OnMouseDown", 10, 100)
                   Ui.Mouse(f.apb, "OnMouseUp", 220, 100)
                   ' The drag would carry view_x past the plan, so it is held at 20000, the right
                   ' edge, while view_y stays at the middle, 7500.
                   Assert.Equal({20000.0F, 7500.0F}, {view_x, view_y})
                   f.czscreen.PerformClick()
                   ' A tap 500 above the plan's top centres x at 15000 but holds view_y at 0, with
                   ' the vertical scroll bar at its minimum.
                   Ui.MapTap(15000, -500)
                   Ui.Near(15000, view_x)
                   Assert.Equal(0.0F, view_y)
                   Assert.Equal(f.vsb.Minimum, f.vsb.Value)
               End Sub)
    End Sub

    <Fact>
    Public Sub User_circles_are_placed_crossed_and_cleared()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   PlanAndTrees()
                   f.MenuItem34.PerformClick()
                   Ui.MapTap(8000, 7000)
                   Assert.True(f.ent_box.Visible)
                   ' After MenuItem34, a tap opens ent_box for the radius; 300 is refused as
                   ' outside 1 to 250, and 5 is stored as 5000 in user_circlez(0, 0), with the
                   ' centre x, 8000, in user_circlez(0, 1).
                   f.ert.Text = "300"
                   Ui.Tap(f.Button78)
                   Assert.Equal("Error in Value|Error in Number String." & vbCrLf & "Value must be in range (1 to 250)", Ui.shown.Last())
                   f.ert.Text = "5"
                   Ui.Tap(f.Button78)
                   Assert.Equal(5000.0, user_circlez(0, 0))
                   Ui.Near(8000, user_circlez(0, 1))
                   f.MenuItem37.PerformClick()
                   Ui.MapTap(14000, 7000)
                   f.ert.Text = "5"
                   Ui.Tap(f.Button78)
                   ' The two circles cross: the crossings become snap points.
                   Ui.Near(11000, user_circlez(0, 3))
                   Assert.NotEqual(0.0, user_circlez(1, 3))
                   f.MenuItem40.PerformClick()
                   ' MenuItem40 brings view_x to about 8000, the first circle's centre, and
                   ' MenuItem41 then sets both radii to 0.
                   Ui.Near(8000, view_x)
                   f.MenuItem41.PerformClick()
                   Assert.Equal({0.0, 0.0}, {user_circlez(0, 0), user_circlez(1, 0)})
               End Sub)
    End Sub

    <Fact>
    Public Sub Measure_gives_the_distance_between_points_and_from_a_tree()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   PlanAndTrees(10000, 7500)
                   f.MenuItem29.PerformClick()
                   Ui.MapTap(1000, 1000)
                   ' Worked example: the taps are 3000 across and 4000 down, 5000 plan units
                   ' apart, shown as 5 with the 1mm CAD unit; Mid from character 28 starts just
                   ' after "Measure Distance|Distance= ".
                   Ui.Answer("Distance=", "No")
                   Ui.MapTap(4000, 5000)
                   Dim m = Ui.shown.Last()
                   Assert.StartsWith("Measure Distance|Distance= ", m)
                   Assert.Equal(5, Val(Mid(m, 28)), 0)
                   f.MenuItem28.PerformClick()
                   Ui.Answer("Distance=", "No")
                   ' Tree 1 is at 10000, 7500, so a tap at 13000, 11500 is again 3000 by 4000, or
                   ' 5; Val skips the extra leading space that the longer title leaves at
                   ' character 28.
                   Ui.MapTap(13000, 11500)
                   m = Ui.shown.Last()
                   Assert.StartsWith("Measure from Tree|Distance= ", m)
                   Assert.Equal(5, Val(Mid(m, 28)), 0)
               End Sub)
    End Sub

    <Fact>
    Public Sub Show_options_draw_canopy_and_RPA_and_keep_the_texts_apart()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   PlanAndTrees(10000, 7500)
                   f.ztree.PerformClick()
                   ' count checks every pixel of apb_image by its ARGB value, so only exact colour
                   ' matches, alpha included, are counted.
                   Dim count = Function(c As Drawing.Color) As Integer
                                   Dim n = 0
                                   For x = 0 To apb_image.Width - 1
                                       For y = 0 To apb_image.Height - 1
                                           If apb_image.GetPixel(x, y).ToArgb() = c.ToArgb() Then n += 1
                                       Next
                                   Next
                                   Return n
                               End Function
                   Assert.Equal(0, count(Drawing.Color.Green))
                   ' map_showc adds green to the picture, and map_showr adds magenta.
                   f.map_showc.PerformClick()
                   Assert.NotEqual(0, count(Drawing.Color.Green))
                   Assert.Equal(0, count(Drawing.Color.Magenta))
                   f.map_showr.PerformClick()
                   Assert.NotEqual(0, count(Drawing.Color.Magenta))
                   ' map_showh and map_showr exclude each other, and so do show_1000 and show_all.
                   f.map_showh.PerformClick()
                   Assert.False(f.map_showr.Checked)
                   Assert.True(f.map_showh.Checked)
                   f.show_1000.PerformClick()
                   Assert.True(f.show_1000.Checked)
                   Assert.False(f.show_all.Checked)
               End Sub)
    End Sub

    <Fact>
    Public Sub A_tap_on_a_tree_makes_it_current()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   PlanAndTrees(5000, 5000, 15000, 4000)
                   ' Tapping tree 2's position makes it current, names it in mil and selects its
                   ' row, index 1, on the list.
                   Ui.MapTap(15000, 4000)
                   Assert.Equal(2, current_tree)
                   Assert.StartsWith("Current Item: T2", f.mil.Text)
                   f.taby.SelectedIndex = 0
                   Assert.Equal(1, f.alb.SelectedIndex)
               End Sub)
    End Sub

    <Fact>
    Public Sub The_toolbar_adds_single_multiple_and_boundary_items()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   PlanAndTrees()
                   ' Tool 3 plots a single point: the tap asks to use it and opens the editor on
                   ' tab 2 with x near 7000, and once type, tag and dis_cb are set, record 1 reads
                   ' T1.
                   Ui.Tool(3)
                   Ui.MapTap(7000, 7000)
                   Assert.Contains("Add X/Y Position|Freehand Plot." & vbCrLf & "Use this X/Y position?", Ui.shown)
                   Assert.Equal(2, f.taby.SelectedIndex)
                   Ui.Near(7000, Val(f.x_tb.Text))
                   f.typ_combo.SelectedIndex = 0
                   f.tag_tb.Text = "1"
                   Ui.Tap(f.dis_cb)
                   f.taby.SelectedIndex = 1
                   Assert.Equal("T1", Record(1)(0) & Record(1)(1))
                   Ui.Tool(4)
                   ' Three taps ended by tool 1 store the group's position as 6 comma-separated
                   ' numbers, an x and a y for each tap.
                   Taps(1, 3000, 3000, 4000, 3000, 5000, 3000)
                   Assert.Equal("Add Multiple Objects|Keep Plotted Objects?", Ui.shown.Last())
                   Assert.Equal("Multiple X/Y", f.x_tb.Text)
                   f.typ_combo.SelectedIndex = 1
                   f.tag_tb.Text = "1"
                   Ui.Tap(f.dis_cb)
                   f.taby.SelectedIndex = 1
                   Assert.Equal(6, Split(Record(2)(26), ",").Length)
                   Ui.Tool(5)
                   ' Three taps ended by tool 2 give a boundary whose field 26 holds 8 numbers,
                   ' one pair more than the taps, and whose field 27 is B; type index 7 lists as K
                   ' and Small Tree.
                   Taps(2, 3000, 12000, 6000, 12000, 6000, 14000)
                   Assert.Equal("Add New Boundary|Use Selected Boundary?", Ui.shown.Last())
                   Assert.Equal("Boundary Line", f.x_tb.Text)
                   f.typ_combo.SelectedIndex = 7
                   f.tag_tb.Text = "1"
                   Ui.Tap(f.dis_cb)
                   f.taby.SelectedIndex = 0
                   Assert.Equal({"T1 [DG] - ", "G1 [DG] - Group - ", "K1 [D] - Small Tree"}, Ui.Rows())
                   Assert.Equal("B", Record(3)(27))
                   Assert.Equal(8, Split(Record(3)(26), ",").Length)
               End Sub)
    End Sub

    <Fact>
    Public Sub Reposition_moves_the_current_item()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   PlanAndTrees(5000, 5000)
                   ' changes is cleared first, so the assert below shows that the repositioning
                   ' itself set it.
                   changes = False
                   Ui.Tool(6)
                   ' Tool 6 moves the current item, tree 1, to the tapped point: field 26 then
                   ' starts with the new x and y, and the editor's x box shows the same stored x.
                   Ui.MapTap(8000, 6000)
                   Assert.Equal("Reposition X/Y Position|Freehand Plot." & vbCrLf & "Use this X/Y position?", Ui.shown.Last())
                   Dim xy = Split(Record(1)(26), ",")
                   Ui.Near(8000, Val(xy(0)))
                   Ui.Near(6000, Val(xy(1)))
                   Assert.True(changes)
                   f.taby.SelectedIndex = 2
                   Assert.Equal(xy(0), f.x_tb.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub The_editor_plots_a_point_and_a_boundary_on_the_map()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   PlanAndTrees()
                   f.taby.SelectedIndex = 0
                   Ui.Tap(f.new_but)
                   ' Plot is refused without a type; once a type is set it switches to the map
                   ' tab, and the tap sends it back to the editor, tab 2, with x filled in.
                   Ui.Tap(f.plot_but)
                   Assert.Equal("Error|You must define the type (tree, group etc)", Ui.shown.Last())
                   f.typ_combo.SelectedIndex = 0
                   f.tag_tb.Text = "1"
                   Ui.Tap(f.plot_but)
                   Assert.Equal(1, f.taby.SelectedIndex)
                   Ui.MapTap(6000, 6000)
                   Assert.Equal("Plot Position|Freehand Plot." & vbCrLf & "Use this X/Y position?", Ui.shown.Last())
                   Assert.Equal(2, f.taby.SelectedIndex)
                   Ui.Near(6000, Val(f.x_tb.Text))
                   ' plot_but2 with two taps and tool 1 gives Multiple X/Y; with mxy_combo at
                   ' index 1, the same button with three taps and tool 2 gives a boundary, stored
                   ' as B with 8 numbers.
                   Ui.Tap(f.plot_but2)
                   Taps(1, 3000, 3000, 4000, 3000)
                   Assert.Matches("^Plot Objects: .*\|Use Plotted Objects\?$", Ui.shown.Last())
                   Assert.Equal("Multiple X/Y", f.x_tb.Text)
                   f.mxy_combo.SelectedIndex = 1
                   Ui.Tap(f.plot_but2)
                   Taps(2, 3000, 12000, 6000, 12000, 6000, 14000)
                   Assert.Matches("^Plot Boundary: .*\|Use Selected Boundary\?$", Ui.shown.Last())
                   Assert.Equal("Boundary Line", f.x_tb.Text)
                   Ui.Tap(f.dis_cb)
                   f.taby.SelectedIndex = 0
                   Assert.Equal("B", Record(1)(27))
                   Assert.Equal(8, Split(Record(1)(26), ",").Length)
               End Sub)
    End Sub
End Class
