' Draws the trees of the project file onto the map panel and runs the map form's menu state, list
' selection, demo-mode messages and file save and load. dsp_map_trees opens pro_file_name into the
' shared reader s_rr, reads the header with get_headr, then calls get_seggy_curr once per tree and
' passes each tree's fields (ar) and plotted points (group_plot, group_tot) to the drawing
' helpers. Those helpers turn map coordinates into panel pixels through view_x, view_y, zoom_rate
' and the shared pen gp_pen. map_menus derives the enabled state of every button and menu from
' map_running, map_loaded, map_mode and control. The save and load handlers check getarune and
' getaruner before they show their dialogs.
Option Strict Off
Option Explicit On
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns a bearing in degrees into an x/y offset and stores it in the shared pixel_x and
    ''' pixel_y, not in a return value. The quadrant picks which of north, east, south and west
    ''' scales each axis. For example, with sank 45, north 1000 and east 2000, pixel_x is sin 45° ×
    ''' 2000 ≈ 1414 and pixel_y is cos 45° × 1000 ≈ 707.
    ''' </summary>
    Friend Sub get_spread_point(ByVal sank As Single)
        If sank < 91 Then
            ' sank times one_degree is the radian angle that Math.Sin and Math.Cos expect. Past 90
            ' degrees the cosine turns negative, so the sign of the y offset comes from the
            ' trigonometry and not from the radius.
            pixel_x = Math.Sin(sank * one_degree) * east
            pixel_y = Math.Cos(sank * one_degree) * north
        ElseIf sank < 181 Then
            pixel_x = Math.Sin(sank * one_degree) * east
            pixel_y = Math.Cos(sank * one_degree) * south
        ElseIf sank < 271 Then
            pixel_x = Math.Sin(sank * one_degree) * west
            pixel_y = Math.Cos(sank * one_degree) * south
        Else
            pixel_x = Math.Sin(sank * one_degree) * west
            pixel_y = Math.Cos(sank * one_degree) * north
        End If
    End Sub
    ''' <summary>
    ''' Returns True when at least one tree was loaded or drawn. When sup is set, a first pass draws
    ''' spreads and radii beneath everything else. A second pass then draws the markers and labels
    ''' on top. conly limits both passes to current_tree, and bog switches the current tree's label
    ''' to the plain black-on-white colours.
    ''' </summary>
    Private Function dsp_map_trees(ByVal sup As Boolean, ByVal bog As Boolean, ByVal conly As Boolean) As Boolean
        Dim goout, tx2 As Boolean
        goout = False
        ' With no trees, the function returns False without opening the file.
        If total_trees = 0 Then
            dsp_map_trees = goout
            Exit Function
        End If
        tx2 = False
        ' In map modes 20 and 30 the group being edited (dsp_group index 0) is drawn first, so the
        ' trees are drawn over it.
        If map_mode = 20 Or map_mode = 30 Then
            dsp_group(0, 0, False, bog)
        End If
        If sup = True Then
            If map_showuc.Checked = True Or map_showc.Checked = True Or map_showr.Checked = True Then
                ' Each pass opens a new reader and reads the header again, so the per-tree calls
                ' start from the first tree once more. The reader is closed at the end of the
                ' pass.
                s_rr = New System.IO.StreamReader(pro_file_name)
                get_headr(1, 0, False, False)
                For gp_integer = 1 To total_trees
                    Call get_seggy_curr(0)

                    tx2 = True
                    If conly = True Then
                        If gp_integer <> current_tree Then tx2 = False
                    End If
                    If tx2 = True Then
                        load_group(1)
                        goout = True
                        ' Spreads are drawn only for single-point groups whose first field is "T".
                        ' Multi-point groups are left to the second pass.
                        If group_tot(1) = 1 Then
                            If ar(0, 0) = "T" Then
                                ix1 = group_plot(1, 0, 0)
                                iy1 = group_plot(1, 0, 1)
                                in_bounds = True
                                ' A point outside smap_x1..smap_x2 or smap_y1..smap_y2 is skipped
                                ' entirely.
                                If ix1 < smap_x1 Then in_bounds = False
                                If ix1 > smap_x2 Then in_bounds = False
                                If iy1 < smap_y1 Then in_bounds = False
                                If iy1 > smap_y2 Then in_bounds = False
                                If in_bounds = True Then
                                    If ar(10, 0) <> "" Then
                                        If map_showc.Checked = True Then
                                            ' The spread value is scaled by 1000 and truncated, so
                                            ' "4.5" becomes 4500 map units. This is the same scale
                                            ' that the radius label later divides back out to show
                                            ' metres.
                                            north = Int(Val(ar(10, 0)) * 1000)
                                            ' When only the north value is filled in, the spread
                                            ' is drawn as a circle and the other three radii are
                                            ' copied from north. Otherwise the four separate
                                            ' values go to dsp_spread. Both branches set all four
                                            ' radii, which the cross arms below need.
                                            If ar(11, 0) = "" And ar(12, 0) = "" And ar(13, 0) = "" Then
                                                do_a_circla(ix1, iy1, north, Drawing.Color.Green, Int(3 / divi_facta))
                                                south = north
                                                east = north
                                                west = north
                                            Else
                                                south = Int(Val(ar(11, 0)) * 1000)
                                                east = Int(Val(ar(12, 0)) * 1000)
                                                west = Int(Val(ar(13, 0)) * 1000)
                                                dsp_spread(ix1, iy1, Drawing.Color.Green)
                                            End If
                                            ' North is drawn toward smaller y and south toward
                                            ' larger y, so each arm length matches its own radius.
                                            do_a_line(ix1, iy1, ix1, iy1 - north, Drawing.Color.Green, 2 / divi_facta)
                                            do_a_line(ix1, iy1, ix1 + east, iy1, Drawing.Color.Green, 2 / divi_facta)
                                            do_a_line(ix1, iy1, ix1, iy1 + south, Drawing.Color.Green, 2 / divi_facta)
                                            do_a_line(ix1, iy1, ix1 - west, iy1, Drawing.Color.Green, 2 / divi_facta)
                                        End If
                                        ' The second spread, from fields 18 to 21, follows the
                                        ' same rules in maroon but gets no cross arms.
                                        If ar(18, 0) <> "" Then
                                            If map_showuc.Checked = True Then
                                                north = Int(Val(ar(18, 0)) * 1000)
                                                If ar(19, 0) = "" And ar(20, 0) = "" And ar(21, 0) = "" Then
                                                    do_a_circla(ix1, iy1, north, Drawing.Color.Maroon, Int(3 / divi_facta))
                                                    south = north
                                                    east = north
                                                    west = north
                                                Else
                                                    south = Int(Val(ar(19, 0)) * 1000)
                                                    east = Int(Val(ar(20, 0)) * 1000)
                                                    west = Int(Val(ar(21, 0)) * 1000)
                                                    dsp_spread(ix1, iy1, Drawing.Color.Maroon)
                                                End If
                                            End If
                                        End If
                                        If map_showr.Checked = True Then
                                            ' The radius circle is drawn only after the spread, so
                                            ' it sits on top of it.
                                            ix2 = get_tpz_radius(True)
                                            ' A zero from get_tpz_radius means there is no radius to
                                            ' draw.
                                            If ix2 <> 0 Then
                                                do_a_circla(ix1, iy1, ix2, Drawing.Color.Magenta, 2 / divi_facta)
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next gp_integer
                s_rr.Close()
            End If
        End If
        s_rr = New System.IO.StreamReader(pro_file_name)
        get_headr(1, 0, False, False)
        For gp_integer = 1 To total_trees

            Call get_seggy_curr(0)
            ' For the current tree, hold_tree_details is called with 0 before drawing and again
            ' with 1 once the tree is found inside the view.
            If current_tree = gp_integer Then hold_tree_details(False, 0)
            tx2 = True
            If conly = True Then
                If gp_integer <> current_tree Then tx2 = False
            End If
            If tx2 = True Then
                ' do_strip is reset to True for every tree before its label is drawn.
                do_strip = True
                load_group(1)
                If group_tot(1) = 1 Then
                    ix1 = group_plot(1, 0, 0)
                    iy1 = group_plot(1, 0, 1)
                    in_bounds = True
                    If ix1 < smap_x1 Then in_bounds = False
                    If ix1 > smap_x2 Then in_bounds = False
                    If iy1 < smap_y1 Then in_bounds = False
                    If iy1 > smap_y2 Then in_bounds = False
                    If in_bounds = True Then
                        goout = True
                        ' In moderation 0 every tree gets a circle coloured by its category. sfo
                        ' chooses between the filled call and the outlined call.
                        If moderation = 0 Then
                            If sfo.Checked = True Then
                                do_af_fcircle(ix1, iy1, (blobb_size / zoom_rate), get_cat_colour(ar(8, 0)))
                            Else
                                ' The outlined circle takes its width from the shared gp_pen,
                                ' which is set here and not put back afterwards.
                                gp_pen.Width = Int(5 / divi_facta)
                                do_af_cat_circle(ix1, iy1, (blobb_size / zoom_rate), get_cat_colour(ar(8, 0)))
                            End If
                        End If
                        ' In moderation 1 only categories starting with "A" or "Z" get a symbol: a
                        ' green triangle or a blue square. The doubled codes "AA" and "ZZ" add a
                        ' second shape with the same centre and size.
                        If moderation = 1 Then
                            If Len(ar(8, 0)) > 0 Then
                                If Mid(ar(8, 0), 1, 1) = "A" Then
                                    do_af_triangle(ix1, iy1, (tri_size / zoom_rate), Drawing.Color.Green)
                                    If ar(8, 0) = "AA" Then do_afl_triangle(ix1, iy1, (tri_size / zoom_rate), Drawing.Color.Green)
                                ElseIf Mid(ar(8, 0), 1, 1) = "Z" Then
                                    do_af_square(ix1, iy1, (tri_size / zoom_rate), Drawing.Color.Blue)
                                    If ar(8, 0) = "ZZ" Then do_afl_square(ix1, iy1, (tri_size / zoom_rate), Drawing.Color.Blue)
                                End If
                            End If
                        End If
                        ' The current tree's label is red on a black strip and every other label
                        ' is black on white. With bog set, the current tree uses the
                        ' black-on-white colours too.
                        If gp_integer = current_tree Then
                            hold_tree_details(False, 1)
                            mode_col = Drawing.Color.Red
                            mode_strip = Drawing.Color.Black
                            do_strip = True
                            If bog = True Then
                                mode_col = Drawing.Color.Black
                                mode_strip = Drawing.Color.White
                            End If
                        Else
                            mode_col = Drawing.Color.Black
                            mode_strip = Drawing.Color.White
                        End If
                        do_a_text(ix1, iy1, (ar(0, 0) + ar(1, 0)), mode_col, mode_strip, do_strip, 0)
                        If map_shown.Checked = True Then
                            mode_col = Drawing.Color.DarkOrange
                            ' Field 2 is shown only when it has at least four characters, and only
                            ' its first four are shown.
                            If Len(ar(2, 0)) > 3 Then
                                do_a_text(ix1, iy1, Mid(ar(2, 0), 1, 4), mode_col, mode_strip, True, 22 / divi_facta)

                            End If
                        End If
                        If map_showh.Checked = True Then
                            mode_col = Drawing.Color.DarkOrange
                            If ar(4, 0) <> "" Then
                                do_a_text(ix1, iy1, ar(4, 0) + "m", mode_col, mode_strip, True, 22 / divi_facta)
                            End If
                        End If
                        If map_showr.Checked = True Then
                            mode_col = Drawing.Color.DarkOrange
                            ix2 = get_tpz_radius(True)
                            If ix2 <> 0 Then
                                ' The radius is converted back to metres with two decimals, so
                                ' 2340 is shown as "2.34m".
                                do_a_text(ix1, iy1, ((Math.Round(ix2 / 1000, 2)) & "m"), mode_col, mode_strip, True, 22 / divi_facta)
                            End If
                        End If
                    End If
                End If
                ' Groups of more than one point skip the view-bounds test. An ar(27,0) of "B"
                ' selects the first dsp_group argument.
                If group_tot(1) > 1 Then
                    goout = True
                    If ar(27, 0) = "B" Then
                        If gp_integer = current_tree Then
                            Call dsp_group(1, 1, True, bog)
                        Else
                            Call dsp_group(1, 1, False, bog)
                        End If
                    Else
                        If gp_integer = current_tree Then
                            Call dsp_group(0, 1, True, bog)
                        Else
                            Call dsp_group(0, 1, False, bog)
                        End If
                    End If
                End If
            End If
        Next gp_integer
        s_rr.Close()
        dsp_map_trees = goout

    End Function
    Private Sub do_a_line(ByVal mx1 As Double, ByVal my1 As Double, ByVal mx2 As Double, ByVal my2 As Double, ByVal col As System.Drawing.Color, ByVal fik As Byte)
        ' Converts map coordinates to panel pixels. The view position is subtracted, the result is
        ' divided by zoom_rate and half the panel size is added. For example, mx1 5000, view_x
        ' 4000, zoom_rate 10 and width 600 give x1 = 1000 / 10 + 300 = 400.
        x1 = (mx1 - view_x) / zoom_rate
        y1 = (my1 - view_y) / zoom_rate
        x1 = x1 + apb.Width / 2
        y1 = y1 + apb.Height / 2
        x2 = (mx2 - view_x) / zoom_rate
        y2 = (my2 - view_y) / zoom_rate
        x2 = x2 + apb.Width / 2
        y2 = y2 + apb.Height / 2
        ' fik is a Byte, so the width each caller computes is rounded to a whole number from 0 to
        ' 255 when it is passed in.
        gp_pen.Width = fik
        gp_pen.Color = col
        apb_gra.DrawLine(gp_pen, CInt(x1), CInt(y1), CInt(x2), CInt(y2))
        ' The shared pen width is reset to 1 so that later drawing calls start from a known width.
        gp_pen.Width = 1
    End Sub
    Private Function get_cat_colour(ByVal dr As String) As System.Drawing.Color
        ' Only the first letter counts, so "AB" and "A" are both green. An empty category or an
        ' unlisted letter gives dark magenta.
        If dr = "" Then Return Drawing.Color.DarkMagenta
        If Mid(dr, 1, 1) = "A" Then Return Drawing.Color.Green
        If Mid(dr, 1, 1) = "B" Then Return Drawing.Color.Blue
        If Mid(dr, 1, 1) = "C" Then Return Drawing.Color.Gray
        If Mid(dr, 1, 1) = "U" Then Return Drawing.Color.Red
        Return Drawing.Color.DarkMagenta
    End Function
    ''' <summary>
    ''' Enables everything, then disables by state in priority order: map running, no map, map mode,
    ''' then control. Every exit path calls dsp_map_menu and dsp_map_label, so new exits need both
    ''' calls.
    ''' </summary>
    Private Sub map_menus()
        Dim k As Short

        ' Slots 0 to 8 of map_but_s are enabled first. map_close and map_ok are then cleared and
        ' are turned back on only by the map-mode checks below.
        For k = 0 To 8
            map_but_s(k) = True
        Next k
        map_but_s(map_close) = False
        map_but_s(map_ok) = False
        vsb.Enabled = True
        hsb.Enabled = True
        list_menu.Enabled = True
        map_menu.Enabled = True
        file_menu.Enabled = True
        exp_menu.Enabled = True
        tool_menu.Enabled = True
        czscreen.Enabled = True
        ztree.Enabled = True
        l_map_m.Enabled = True
        za_menu.Enabled = True
        sv_menu.Enabled = True
        zs_menu.Enabled = False
        eshow.Enabled = True
        map_showh.Enabled = True
        map_showr.Enabled = True
        map_shown.Enabled = True
        map_showc.Enabled = True
        map_showuc.Enabled = True
        If store_stat = True Then zs_menu.Enabled = True
        If map_running = True Then
            ' While a map is running only slots 0 to 6 are cleared, so slots 7 and 8 keep the
            ' enabled state set above.
            For k = 0 To 6
                map_but_s(k) = False
            Next k
            map_menu.Enabled = False
            exp_menu.Enabled = False
            list_menu.Enabled = False
            file_menu.Enabled = False
            tool_menu.Enabled = False
            Call dsp_map_menu()
            Call dsp_map_label()
            Exit Sub
        End If
        ' With no map loaded this branch does not exit. The map-mode and control checks below
        ' still run and can change the menus further.
        If map_loaded = False Then
            For k = 0 To 8
                map_but_s(k) = False
            Next k
            vsb.Enabled = False
            hsb.Enabled = False
            czscreen.Enabled = False
            ztree.Enabled = False
            eshow.Enabled = False
            za_menu.Enabled = False
            sv_menu.Enabled = False
            zs_menu.Enabled = False
            map_showr.Enabled = False
            map_showh.Enabled = False
            map_showc.Enabled = False
            map_shown.Enabled = False
            map_showuc.Enabled = False
        End If


        If map_mode <> 0 Then
            map_but_s(map_add) = False
            map_but_s(map_add_mo) = False
            map_but_s(map_add_bl) = False
            map_but_s(map_rep) = False
            If map_mode = 20 Then
                ' In mode 20, OK needs at least two points and Close needs at least three. Mode 30
                ' only offers OK, from two points up.
                If group_tot(0) > 1 Then map_but_s(map_ok) = True
                If group_tot(0) > 2 Then map_but_s(map_close) = True
            End If
            If map_mode = 30 Then
                If group_tot(0) > 1 Then map_but_s(map_ok) = True
            End If
            map_but_s(map_cancel) = True
            map_menu.Enabled = False
            exp_menu.Enabled = False
            list_menu.Enabled = False
            file_menu.Enabled = False
            tool_menu.Enabled = False
            Call dsp_map_menu()
            Call dsp_map_label()
            Exit Sub
        End If

        map_but_s(map_cancel) = False
        ' With no held current tree there is nothing to replace, and ztree is disabled as well.
        If hold_cur_total = 0 Then
            map_but_s(map_rep) = False
            ztree.Enabled = False
        End If
        ' The four menus are switched off here and control 0 switches them back on. Any other
        ' control value keeps them off.
        tool_menu.Enabled = False
        file_menu.Enabled = False
        list_menu.Enabled = False
        exp_menu.Enabled = False
        If control = 0 Then
            map_menu.Enabled = False
            file_menu.Enabled = True
            list_menu.Enabled = True
            tool_menu.Enabled = True
            exp_menu.Enabled = True
            Call dsp_map_menu()
            Call dsp_map_label()
            Exit Sub
        End If
        If total_trees = 0 Then
            list_menu.Enabled = False
            exp_menu.Enabled = False
            If control = 1 Then file_menu.Enabled = False
            If control = 0 Then map_menu.Enabled = False

            Call dsp_map_menu()
            Call dsp_map_label()
            Exit Sub
        End If
        If control <> 1 Then map_menu.Enabled = False
        Call dsp_map_menu()
        Call dsp_map_label()
    End Sub
    


    Private Sub ed_but_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ed_but.Click


        ' The edit tab opens only when both getarune and getaruner return True, or when
        ' chk_list(0) returns True. Otherwise message 2 is shown.
        If getarune() = False Or getaruner() = False Then
            If chk_list(0) = False Then
                Call runic(2)
                Exit Sub
            End If
        End If

        control = 11
        taby.SelectedIndex = 2

    End Sub

    Private Sub new_but_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles new_but.Click


        ' autosave runs before anything else, even when the demo check then refuses the action.
        autosave()
        ' An empty project skips the demo check. make_first runs and the tab opens with control
        ' 12, not 13.
        If total_trees = 0 Then
            Call make_first(0)
            control = 12
            taby.SelectedIndex = 2
            Exit Sub
        End If

        If getarune() = False Or getaruner() = False Then
            If chk_list(0) = False Then
                Call runic(0)
                Exit Sub

            End If
        End If
        control = 13
        taby.SelectedIndex = 2

        Exit Sub
    End Sub

    Private Sub alb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles alb.SelectedIndexChanged


        ' List indexes start at 0 and tree numbers start at 1. Selecting the tree that is already
        ' current does nothing, so update_map is not set again.
        If current_tree <> (alb.SelectedIndex + 1) Then
            current_tree = alb.SelectedIndex + 1

            Call dsp_count_label()

            update_map = True
            hold_tree_details(True, 0)
        End If

    End Sub
    Private Sub dsp_count_label()

        ' Shows the current tree number, the total and the file name, for example "3/12   "
        ' followed by the file name. Refresh forces the label to repaint at once.
        main_lab.Text = current_tree & "/" & total_trees & "   " & main_file_name
        main_lab.Refresh()
    End Sub
    Private Sub runic(ByVal fc As Byte)
        ' fc picks one of three messages. Any value other than 0, 1 or 2 shows nothing.
        If fc = 0 Then MsgBox("ValbeFen is currently in Demo Mode." & vbNewLine & vbNewLine & "The requested function has been disabled.", MsgBoxStyle.Exclamation, "Demo Mode")
        If fc = 1 Then MsgBox("ValbeFen is currently in Demo Mode." & vbNewLine & vbNewLine & "The requested function only works with an unchanged Demo File.", MsgBoxStyle.Exclamation, "Demo Mode")
        If fc = 2 Then MsgBox("ValbeFen is currently in Demo Mode." & vbNewLine & vbNewLine & "You have too many trees modified, please reload the demo file to use the Edit Function.", MsgBoxStyle.Exclamation, "Demo Mode")
        Exit Sub
    End Sub


    Private Sub save_menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save_menu.Click

        Call filesave()
    End Sub
    Private Sub filesave()
        If getarune() = False Or getaruner() = False Then
            Call runic(0)
            Exit Sub
        End If
        ' The dialog starts with the current file name filled in and offers only the .aqs filter.
        sd.FileName = main_file_name
        sd.FilterIndex = 1
        sd.Filter = "ValbeFen Files (*.aqs)|*.aqs"
        If sd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                ' The target is deleted first. A failed delete is only reported, and the copy
                ' below still runs with overwrite enabled.
                IO.File.Delete(sd.FileName)
            Catch sax As Exception
                MsgBox(Err.Description, MsgBoxStyle.Information, "File Delete Error")
            End Try
            Try
                ' The working file pro_file_name is copied to the chosen path. main_file_name and
                ' changes are updated only when the copy succeeds.
                System.IO.File.Copy(pro_file_name, sd.FileName, True)
                main_file_name = sd.FileName
                changes = False
            Catch fjf As Exception
                MsgBox(Err.Description, MsgBoxStyle.Information, "File Save Error")
            End Try
        End If

        ' The label is refreshed even when the dialog was cancelled.
        Call dsp_count_label()

    End Sub

    ''' <summary>
    ''' True means stop. False is returned when there are no unsaved changes or when the user
    ''' answers Yes to discarding them, since the function value is never set on those paths.
    ''' </summary>
    Private Function chk_changes() As Boolean
        If changes = False Then Exit Function
        If MsgBox("You will lose changes to the schedule! Do you wish to proceed and lose changes?", MsgBoxStyle.YesNo, "Warning") = MsgBoxResult.Yes Then Exit Function
        chk_changes = True
    End Function

    Private Sub load_menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles load_menu.Click

        ' Unsaved changes the user chooses to keep stop the load before the demo check and the
        ' dialog.
        If chk_changes() = True Then Exit Sub
        If getarune() = False Or getaruner() = False Then
            Call runic(0)
            Exit Sub
        End If
        od.FileName = main_file_name
        od.FilterIndex = 1
        od.Filter = "ValbeFen Files (*.aqs)|*.aqs"
        If od.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' Cleared once a file is chosen, so cancelling the dialog keeps the changes flagged.
        changes = False
        ' The chosen file is loaded and the tree list is then rebuilt from it.
        Call loadit(od.FileName)
        Call dsp_lista()
    End Sub
    Private Function chk_file_id() As Byte
        ' A result of 0 from processit is treated as a successful read. last_read_id must then
        ' equal file_idd or old_file_id. Any other outcome shows a message and returns 1, and a
        ' match returns 0.
        If processit(34, 0, pro_file_name, False) = 0 Then
            If last_read_id = file_idd Or last_read_id = old_file_id Then
                chk_file_id = 0
            Else
                Call do_message(3, 17)
                chk_file_id = 1
                Exit Function
            End If
        Else
            Call do_message(3, 18)
            chk_file_id = 1
            Exit Function
        End If

    End Function


End Class
