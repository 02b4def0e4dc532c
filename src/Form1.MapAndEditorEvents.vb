' Handles taps on the map picture box, plus the click, focus and selection events of the map menus
' and the tree editor on Form1. A tap is turned from pixels into map coordinates using view_x,
' view_y and zoom_rate. map_mode then decides what the tap does: zoom to the point, measure a
' distance, pick the nearest tree, or collect points into the shared group_plot(0, ...) buffer
' counted by group_tot(0). Menu handlers mostly set map_mode, toggle check marks or change view
' state, then call dsp_map or map_menus to redraw. Editor handlers report which field got focus,
' feed keypad characters through send_text, derive adjusted values from entered ones, and store
' the current entry in the hold_cur_ fields before switching tabs.
Option Strict Off
Option Explicit On
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Converts a tap into map coordinates and acts on it according to map_mode. Several branches
    ''' set a new mode (245, 20, 30, 310, 311, 10) so that the next tap continues the same task,
    ''' which makes this handler a state machine driven by successive taps.
    ''' </summary>
    Private Sub apb_MouseDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles apb.MouseDown
        ' Taps are ignored until a map is loaded and while draw_interrupt is nonzero.
        If map_loaded = False Then Exit Sub
        If draw_interrupt <> 0 Then Exit Sub

        press_px_x = e.X
        press_px_y = e.Y
        ' While map_running is set, a tap only records its position and sets tap_state to 2. No
        ' picking is done.
        If map_running = True Then
            tap_state = 2
            Exit Sub
        Else
            tap_state = 0
        End If

        ' ds_fact is the full width in pixels of the snap box for user circles and entities, and
        ' half of it is allowed on each side. With divi_facta 2 it is 20, so a tap must fall
        ' within 10 pixels.
        Dim ds_fact As Single = 40 / divi_facta 'point treshold
        ' cur_shape_size is the half-width in pixels of the box used to hit trees. It shrinks as
        ' zoom_rate grows but never goes below 5: blobb_size 20 at zoom_rate 8 gives 2.5, which is
        ' raised to 5.
        Dim cur_shape_size As Single = blobb_size / zoom_rate
        If cur_shape_size < 5 Then cur_shape_size = 5

        ' Pixel to map: take the offset from the box centre, scale it by zoom_rate and subtract it
        ' from the view centre. With width 200, tap x 150, zoom_rate 2 and view_x 1000: 100 - 150
        ' = -50, times 2 is -100, and 1000 - (-100) gives 1100.
        csx = apb.Width / 2 - press_px_x
        csy = apb.Height / 2 - press_px_y

        csx = csx * zoom_rate
        csy = csy * zoom_rate
        csx = view_x - csx
        csy = view_y - csy
        ' Int rounds down to a whole map unit, and the duplicate-point checks below compare these
        ' exact values.
        csx = Int(csx)
        csy = Int(csy)
        ' picked_x and picked_y keep the raw tap point, and the snapping code in the modes 1, 3
        ' and 30 branch may replace them.
        picked_x = csx
        picked_y = csy

        ' After zooming no further branch runs and map_mode is not reset here.
        If map_mode = 43 Then 'zoom to selection
            zoom_to_point(csx, csy)

        ElseIf map_mode = 244 Then 'stat
            ' First tap of a two-tap measurement: store the start point and switch to 245 so that
            ' the next tap lands in the branch below.
            picked_xx = csx
            picked_yy = csy
            map_mode = 245
            map_menus()

        ElseIf map_mode = 245 Then 'stat
            ' Straight-line distance between the two taps in map units, divided by 1000 for
            ' display and rounded to two decimals; an offset of 3000 by 4000 gives 5000, shown as
            ' 5. Yes returns to 244 for a fresh start point, and No ends measuring with mode 0.
            csx = Math.Abs(csx - picked_xx)
            csy = Math.Abs(csy - picked_yy)
            csx = ((csx ^ 2) + (csy ^ 2)) ^ 0.5
            If MsgBox("Distance= " & Math.Round(csx / 1000, 2) & "m" & vbCrLf & vbCrLf & "Do you wish to measure again?", MsgBoxStyle.YesNo, "Measure Distance") = MsgBoxResult.No Then
                map_mode = 0
                map_menus()
                Exit Sub
            End If
            map_mode = 244
            map_menus()
            Exit Sub
        ElseIf map_mode = 243 Then 'stat
            ' Measures from the current tree instead of a stored tap. processit and load_group(1)
            ' fill group_plot(1, ...), whose first point is used as the tree position. A tree
            ' outside the loaded extent load_map_x1..x2, load_map_y1..y2 ends the mode with a
            ' message.
            processit(0, current_tree, pro_file_name, False)
            load_group(1)
            If group_tot(1) <> 0 Then
                ix1 = group_plot(1, 0, 0)
                iy1 = group_plot(1, 0, 1)
                in_bounds = True
                If ix1 < load_map_x1 Then in_bounds = False
                If ix1 > load_map_x2 Then in_bounds = False
                If iy1 < load_map_y1 Then in_bounds = False
                If iy1 > load_map_y2 Then in_bounds = False
                If in_bounds = False Then
                    Call do_message(3, 8)
                    map_mode = 0
                    map_menus()
                    Exit Sub

                End If
                csx = Math.Abs(csx - group_plot(1, 0, 0))
                csy = Math.Abs(csy - group_plot(1, 0, 1))
                csx = ((csx ^ 2) + (csy ^ 2)) ^ 0.5
                ' Answering Yes keeps map_mode at 243, so each further tap measures again from the
                ' same tree.
                If MsgBox("Distance= " & Math.Round(csx / 1000, 2) & "m" & vbCrLf & vbCrLf & "Do you wish to measure again?", MsgBoxStyle.YesNo, "Measure from Tree") = MsgBoxResult.No Then
                    map_mode = 0
                    map_menus()
                    Exit Sub
                End If
            Else
                Call do_message(3, 5)
            End If
            map_menus()
            Exit Sub
        ElseIf map_mode = 0 Then 'SELECT TREEL
            ' Picks the tree nearest the tap. Every tree record is read in order from
            ' pro_file_name, and its first plotted point is converted back to pixels and tested
            ' against a box of plus or minus cur_shape_size around the tap.
            If total_trees <> 0 Then
                ' picka_left stays -1 until a tree is hit, then holds that tree's 1-based number.
                ' ent_distance is only read after the first hit has set it.
                Dim picka_left As Integer = -1

                Dim ent_distance As Single
                Dim ent_dist As Single
                ' s_rr is opened on the project file before get_headr and the per-tree
                ' get_seggy_curr calls, and it is closed once every tree has been visited.
                s_rr = New System.IO.StreamReader(pro_file_name)
                Call get_headr(1, 0, False, False)
                For gp_integer = 1 To total_trees
                    Call get_seggy_curr(0)
                    load_group(1)
                    If group_tot(1) <> 0 Then

                        ix1 = group_plot(1, 0, 0)
                        iy1 = group_plot(1, 0, 1)

                        ' Map to pixel, the inverse of the conversion above: with view_x 1000,
                        ' zoom_rate 2 and width 200, a tree at 1100 lands at (1100 - 1000) / 2 +
                        ' 100 = 150.
                        ix1 = ((ix1 - view_x) / zoom_rate)
                        iy1 = ((iy1 - view_y) / zoom_rate)

                        ix1 = ix1 + apb.Width / 2
                        iy1 = iy1 + apb.Height / 2
                        If e.X > ix1 - cur_shape_size And e.X < ix1 + cur_shape_size Then
                            If e.Y > iy1 - cur_shape_size And e.Y < iy1 + cur_shape_size Then
                                ' A later tree replaces the current pick only when it is strictly
                                ' closer, so on a tie the earlier tree in file order stays picked.
                                If picka_left <> -1 Then
                                    ent_dist = get_single_distance(ix1, iy1, e.X, e.Y)
                                    If ent_dist < ent_distance Then 'ok still closer
                                        picked_x = ix1
                                        picked_y = iy1
                                        ent_distance = ent_dist
                                        picka_left = gp_integer
                                    End If

                                Else
                                    picked_x = ix1
                                    picked_y = iy1
                                    ent_distance = get_single_distance(ix1, iy1, e.X, e.Y)
                                    picka_left = gp_integer
                                End If
                            End If
                        End If
                    End If
                Next
                s_rr.Close()
                ' current_tree changes only when a different tree was hit. The first dsp_map_trees
                ' call runs while current_tree still holds the old tree and the second runs after
                ' it holds the new one, so keep that order. Tapping the already selected tree, or
                ' no tree at all, sets tap_state to 1.
                If picka_left <> -1 Then
                    If current_tree <> picka_left Then
                        Call dsp_map_trees(0, 1, 1)
                        current_tree = picka_left
                        edi_changes = True
                        Call dsp_map_trees(0, 0, 1)
                        apb.Refresh()
                        map_menus()
                    Else
                        tap_state = 1
                    End If
                    Exit Sub
                End If
            End If
            tap_state = 1
            Exit Sub


        ElseIf map_mode = 2 Then 'DRAW MEASUREMENT LINES

            ' Mode 2 starts a new measurement line: the tap becomes point 0 of group_plot(0, ...)
            ' and mode 20 appends further points.
            picked_type = 0

            group_plot(0, 0, 0) = csx
            group_plot(0, 0, 1) = csy
            group_tot(0) = 1
            map_mode = 20
            Call dsp_map_extras(0)

        ElseIf map_mode = 20 Then 'Draw more


            ' The buffer takes at most 74 points, and a tap that would make the 75th is refused
            ' with a message.
            If group_tot(0) + 1 = 75 Then
                Call do_message(1, 9)
                Exit Sub
            End If

            ' A tap on a point already in the line is refused, comparing the truncated coordinates
            ' exactly.
            For gp_integer = 0 To group_tot(0) - 1

                If group_plot(0, gp_integer, 0) = csx And group_plot(0, gp_integer, 1) = csy Then
                    Call do_message(1, 1)
                    Exit Sub
                End If
            Next gp_integer

            picked_type = 0

            group_plot(0, group_tot(0), 0) = csx
            group_plot(0, group_tot(0), 1) = csy
            group_tot(0) += 1

            Call dsp_map_extras(0)
            Exit Sub
        Else
            ' In this branch picka_left is a Boolean flag meaning a snap target was found, unlike
            ' the Integer of the same name in the tree branch.
            Dim picka_left As Boolean = 0


            ' Modes 300 and 301 store the tap and become 310 and 311. map_mode - 310 then selects
            ' row 0 or 1 of user_circlez, and that row's column 0 divided by 1000 fills ert for
            ' editing in ent_box. For example, 301 becomes 311 and shows user_circlez(1, 0) /
            ' 1000.
            If map_mode >= 300 And map_mode <= 301 Then '310,311
                picked_xx = csx
                picked_yy = csy


                map_mode = map_mode + 10
                ert.Text = user_circlez(map_mode - 310, 0) / 1000
                ent_box.Visible = True
                ip.Enabled = True
                Exit Sub
            ElseIf map_mode = 1 Or map_mode = 3 Or map_mode = 30 Then 'select outer
                picka_left = 0
                For gp_integer = 0 To 1
                    If user_circlez(gp_integer, 3) <> 0 And user_circlez(gp_integer, 4) <> 0 Then
                        ix1 = user_circlez(gp_integer, 3)
                        iy1 = user_circlez(gp_integer, 4)
                        ix1 = ((ix1 - view_x) / zoom_rate)
                        iy1 = ((iy1 - view_y) / zoom_rate)

                        ix1 = ix1 + apb.Width / 2
                        iy1 = iy1 + apb.Height / 2
                        If e.X > ix1 - (ds_fact / 2) And e.X < ix1 + (ds_fact / 2) Then
                            If e.Y > iy1 - (ds_fact / 2) And e.Y < iy1 + (ds_fact / 2) Then
                                picked_x = user_circlez(gp_integer, 3)
                                picked_y = user_circlez(gp_integer, 4)
                                picka_left = True
                            End If
                        End If
                    End If
                Next gp_integer
                ' Entities are searched only when no user circle matched, and the nearest one
                ' within the box is kept.
                If picka_left = False Then
                    Dim ent_dist, ent_distance As Single


                    ent_distance = 0
                    If insert_count + circle_count + point_count <> 0 Then
                        ' ent_stak holds the insert, circle and point entities together in its
                        ' first insert_count + circle_count + point_count columns. Row 0 is x and
                        ' row 1 is y in map units. The nearest one inside the snap box wins.
                        For gp_integer = 0 To insert_count + circle_count + point_count - 1

                            ix1 = ent_stak(0, gp_integer)
                            iy1 = ent_stak(1, gp_integer)

                            ix1 = ((ix1 - view_x) / zoom_rate)
                            iy1 = ((iy1 - view_y) / zoom_rate)

                            ix1 = ix1 + apb.Width / 2
                            iy1 = iy1 + apb.Height / 2
                            If e.X > ix1 - (ds_fact / 2) And e.X < ix1 + (ds_fact / 2) Then
                                If e.Y > iy1 - (ds_fact / 2) And e.Y < iy1 + (ds_fact / 2) Then
                                    If picka_left Then
                                        ent_dist = get_single_distance(ix1, iy1, e.X, e.Y)
                                        If ent_dist < ent_distance Then 'ok still closer
                                            ent_distance = ent_dist
                                            ' Here picked_xx and picked_yy receive the snapped
                                            ' entity's pixel position, while picked_x and picked_y
                                            ' take its map coordinates without truncation.
                                            picked_xx = ix1
                                            picked_yy = iy1
                                            picked_x = ent_stak(0, gp_integer)
                                            picked_y = ent_stak(1, gp_integer)
                                        End If

                                    Else

                                        ent_distance = get_single_distance(ix1, iy1, e.X, e.Y)
                                        picked_xx = ix1
                                        picked_yy = iy1
                                        picked_x = ent_stak(0, gp_integer)
                                        picked_y = ent_stak(1, gp_integer)
                                        picka_left = True
                                    End If
                                End If
                            End If
                        Next gp_integer
                    End If
                End If
                ' With a snap, mode 3 starts a polygon at the snapped point, mode 30 appends it
                ' under the same 74-point and duplicate rules as line drawing, and mode 1 sets
                ' picked_type to 1 before confirm.
                If picka_left Then
                    If map_mode = 3 Then
                        picked_type = 0
                        group_plot(0, 0, 0) = picked_x
                        group_plot(0, 0, 1) = picked_y
                        group_tot(0) = 1
                        map_mode = 30
                        Call dsp_map_extras(1)
                        Exit Sub
                    ElseIf map_mode = 30 Then
                        If group_tot(0) + 1 = 75 Then
                            Call do_message(0, 0)
                            Exit Sub
                        End If
                        For gp_integer = 0 To group_tot(0) - 1
                            If group_plot(0, gp_integer, 0) = picked_x And group_plot(0, gp_integer, 1) = picked_y Then
                                Call do_message(0, 1)
                                Exit Sub
                            End If
                        Next gp_integer
                        picked_type = 0

                        group_plot(0, group_tot(0), 0) = picked_x
                        group_plot(0, group_tot(0), 1) = picked_y
                        group_tot(0) += 1
                        Call dsp_map_extras(1)
                        Exit Sub

                    ElseIf map_mode = 1 Then

                        map_mode = 10
                        picked_type = 1
                        Call confirm()


                        Exit Sub
                    End If
                End If
            End If
            ' Without a snap the raw tap is used. Mode 1 confirms with picked_type 0 while
            ' picked_x and picked_y still hold the truncated tap, and modes 3 and 30 build the
            ' polygon from csx and csy.
            If map_mode = 1 Then
                picked_type = 0
                map_mode = 10

                Call confirm()

                Exit Sub
            ElseIf map_mode = 3 Then
                picked_type = 0


                group_plot(0, 0, 0) = csx
                group_plot(0, 0, 1) = csy
                group_tot(0) = 1
                map_mode = 30
                dsp_map_extras(1)
                Exit Sub
            ElseIf map_mode = 30 Then
                If group_tot(0) + 1 = 75 Then
                    Call do_message(0, 0)
                    Exit Sub
                End If
                For gp_integer = 0 To group_tot(0) - 1
                    If group_plot(0, gp_integer, 0) = csx And group_plot(0, gp_integer, 1) = csy Then
                        Call do_message(0, 1)
                        Exit Sub
                    End If
                Next gp_integer
                picked_type = 0

                group_plot(0, group_tot(0), 0) = csx
                group_plot(0, group_tot(0), 1) = csy
                group_tot(0) += 1
                Call dsp_map_extras(1)
                Exit Sub
            End If

            ' Any mode not handled above just marks the tap with tap_state 1.
            tap_state = 1
        End If

    End Sub

    ''' <summary>
    ''' Clears the show options through clear_all_show, checks this one and redraws.
    ''' </summary>
    Private Sub show_all_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles show_all.Click
        Call clear_all_show()

        show_all.Checked = 1
        Call dsp_map()
    End Sub
    ''' <summary>
    ''' Unlike the click handlers, set_5000 checks show_5000 without calling dsp_map, so the caller
    ''' must redraw.
    ''' </summary>
    Private Sub set_5000()
        Call clear_all_show()
        show_5000.Checked = 1

    End Sub
    Private Sub show_1000_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles show_1000.Click
        Call clear_all_show()

        show_1000.Checked = 1
        Call dsp_map()
    End Sub

    ''' <summary>
    ''' Redraws only when open_plan(0) returns True.
    ''' </summary>
    Private Sub l_map_m_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l_map_m.Click
        If open_plan(0) = False Then Exit Sub
        Call dsp_map()

    End Sub
    ''' <summary>
    ''' Centres the view on the current tree's first plotted point, at the zoom that get_zoom(15000)
    ''' returns, provided that point lies inside the loaded map extent. Otherwise a message is shown
    ''' and the menus are refreshed. A tree with no points gives a different message.
    ''' </summary>
    Private Sub zoom_to_tree()

        processit(0, current_tree, pro_file_name, False)
        Call load_group(1)
        If group_tot(1) <> 0 Then
            in_bounds = True
            If group_plot(1, 0, 0) < load_map_x1 Then in_bounds = False
            If group_plot(1, 0, 0) > load_map_x2 Then in_bounds = False
            If group_plot(1, 0, 1) < load_map_y1 Then in_bounds = False
            If group_plot(1, 0, 1) > load_map_y2 Then in_bounds = False
            If in_bounds = True Then
                view_x = group_plot(1, 0, 0)
                view_y = group_plot(1, 0, 1)
                zoom_rate = get_zoom(15000)
                ' avoid is 1 only while the scroll bar values are assigned. ScrollBar.Value throws
                ' ArgumentOutOfRangeException outside Minimum..Maximum, so the bars' ranges must
                ' cover the map extent.
                avoid = 1
                vsb.Value = view_y
                hsb.Value = view_x
                avoid = 0
                Call dsp_map()
            Else
                Call do_message(3, 10)
                Call map_menus()
            End If
        Else
            Call do_message(3, 11)
        End If

    End Sub
    Private Sub ztree_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ztree.Click
        zoom_to_tree()

    End Sub
    ''' <summary>
    ''' Switching editor tabs hides ppan and refreshes the menus, and with control 10 the record
    ''' display is refreshed too.
    ''' </summary>
    Private Sub etab_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles etab.SelectedIndexChanged
        ppan.Visible = 0
        Call map_menus()
        If control = 10 Then Call redisp_com_rec()

    End Sub
    Private Sub place_name_panel()
        ' Keeps pas 5 pixels below the bottom of name_lb.
        pas.Top = name_lb.Top + name_lb.Height + 5
    End Sub
    ''' <summary>
    ''' Each editor field's GotFocus handler passes got_focus its own index. Stem, age, cat, mult,
    ''' pc, exp, typ and name all pass 0.
    ''' </summary>
    Private Sub dia_combo_GotFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles dia_combo.GotFocus
        Call got_focus(2)
    End Sub
    Private Sub stem_combo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles stem_combo.GotFocus
        Call got_focus(0)
    End Sub
    Private Sub tag_tb_GotFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles tag_tb.GotFocus
        Call got_focus(1)
    End Sub
    Private Sub age_combo_GotFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles age_combo.GotFocus
        Call got_focus(0)
    End Sub

    ''' <summary>
    ''' The keypad buttons forward one character each through send_text. Button15 gives 1, Button3
    ''' to Button10 give 2 to 9, Button11 gives 0, Button12 gives ".", Button1 gives "&lt;" and
    ''' Button13 gives "c".
    ''' </summary>
    Private Sub Button3_Click_2(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Call send_text("2")
    End Sub

    Private Sub Button4_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        Call send_text("3")
    End Sub

    Private Sub Button5_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        Call send_text("4")
    End Sub

    Private Sub Button6_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click
        Call send_text("5")
    End Sub

    Private Sub Button7_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Click
        Call send_text("6")
    End Sub

    Private Sub Button8_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button8.Click
        Call send_text("7")
    End Sub

    Private Sub Button9_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click
        Call send_text("8")
    End Sub

    Private Sub Button10_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button10.Click
        Call send_text("9")
    End Sub

    Private Sub Button11_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button11.Click
        Call send_text("0")
    End Sub

    Private Sub Button12_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button12.Click
        Call send_text(".")
    End Sub

    Private Sub Button1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call send_text("<")
    End Sub

    Private Sub hgt_combo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles hgt_combo.GotFocus
        Call got_focus(3)
    End Sub
    ''' <summary>
    ''' The height is normalised with get_snum when the field loses focus, and again on
    ''' SelectedValueChanged.
    ''' </summary>
    Private Sub hgt_combo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles hgt_combo.LostFocus
        hgt_combo.Text = get_snum(hgt_combo.Text)
    End Sub
    Private Sub lhgt_combo_GotFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles lhgt_combo.GotFocus
        Call got_focus(4)
    End Sub

    Private Sub Button13_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button13.Click
        Call send_text("c")
    End Sub
    Private Sub n_combo_GotFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles n_combo.GotFocus
        Call got_focus(5)
    End Sub
    Private Sub s_combo_GotFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles s_combo.GotFocus
        Call got_focus(6)
    End Sub
    Private Sub e_combo_GotFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles e_combo.GotFocus
        Call got_focus(7)
    End Sub
    Private Sub w_combo_GotFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles w_combo.GotFocus
        Call got_focus(8)
    End Sub
    Private Sub ne_combo_GotFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ne_combo.GotFocus
        Call got_focus(9)
    End Sub
    Private Sub nw_combo_GotFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles nw_combo.GotFocus
        Call got_focus(10)
    End Sub
    Private Sub se_combo_GotFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles se_combo.GotFocus
        Call got_focus(11)
    End Sub
    Private Sub sw_combo_GotFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles sw_combo.GotFocus
        Call got_focus(12)
    End Sub
    Private Sub tpo_tb_GotFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles tpo_tb.GotFocus
        Call got_focus(13)
    End Sub

    Private Sub y_tb_GotFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles y_tb.GotFocus
        Call got_focus(15)
    End Sub
    Private Sub x_tb_GotFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles x_tb.GotFocus
        Call got_focus(14)
    End Sub

    Private Sub uhgt_combo_GotFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles uhgt_combo.GotFocus
        Call got_focus(16)
    End Sub
    Private Sub Button15_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button15.Click
        Call send_text("1")
    End Sub

    ''' <summary>
    ''' Refused with a message unless a type letter is chosen. The tag is the type letter followed
    ''' by tag_tb, so type "A" and tag "12" give "A12". mxy index 1 gives "B" and any other index
    ''' gives "M". control is set to 25 before taby switches to tab 1.
    ''' </summary>
    Private Sub plot_but_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles plot_but.Click
        If get_type_letter() = "" Then
            Call do_message(3, 22)
            Exit Sub
        End If

        hold_cur_type = get_type_letter()
        hold_cur_tag = hold_cur_type & tag_tb.Text
        hold_cur_name = name_combo.Text
        hold_cur_cat = cat_combo.Text
        hold_cur_mxy = "M"
        If mxy_combo.SelectedIndex = 1 Then hold_cur_mxy = "B"

        control = 25
        taby.SelectedIndex = 1

    End Sub
    Private Sub cat_combo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cat_combo.GotFocus
        Call got_focus(0)

    End Sub

    Private Sub map_showc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles map_showc.Click
        ' Setting Checked to 0 or 1 relies on Option Strict Off converting the integer to Boolean.
        ' The item toggles and the map is redrawn.
        If map_showc.Checked = 0 Then
            map_showc.Checked = 1
        Else
            map_showc.Checked = 0
        End If
        Call dsp_map()
    End Sub

    Private Sub map_showr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles map_showr.Click
        ' map_shown and map_showh are unchecked whichever way map_showr toggles.
        If map_showr.Checked = 0 Then
            map_showr.Checked = 1
        Else
            map_showr.Checked = 0
        End If
        map_shown.Checked = 0
        map_showh.Checked = 0
        Call dsp_map()
    End Sub

    Private Sub Button18_Click_2(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button18.Click
        ' Fills the height from calc_height, returns to editor tab 0, and scrolls edi_t so that
        ' hgt_combo sits 10 pixels below the top before it takes focus.
        ip.Enabled = 0
        hgt_combo.Text = calc_height()
        etab.SelectedIndex = 0
        Dim nepa As New Point
        nepa.Y = hgt_combo.Top - 10
        nepa.X = 0

        edi_t.AutoScrollPosition = nepa
        tp = hgt_combo.Focus

    End Sub

    Private Sub Button19_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button19.Click
        ' The return value of calc_height is discarded here.
        Call calc_height()

    End Sub

    Private Sub ue_com_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ue_com.GotFocus
        Call got_focus(19)
    End Sub

    Private Sub une_com_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles une_com.GotFocus
        Call got_focus(21)

    End Sub

    Private Sub unw_com_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles unw_com.GotFocus
        Call got_focus(22)
    End Sub

    Private Sub use_com_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles use_com.GotFocus
        Call got_focus(23)
    End Sub

    Private Sub usw_com_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles usw_com.GotFocus
        Call got_focus(24)
    End Sub

    Private Sub un_com_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles un_com.GotFocus
        Call got_focus(17)
    End Sub

    Private Sub us_com_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles us_com.GotFocus
        Call got_focus(18)
    End Sub

    Private Sub uw_com_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles uw_com.GotFocus
        Call got_focus(20)
    End Sub
    Private Sub mult_com_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mult_com.GotFocus
        Call got_focus(0)

    End Sub
    Private Sub mult_com_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mult_com.SelectedIndexChanged


        ' Each upper value is the base direction value plus the mult_com value. Val gives 0 for
        ' text that does not start with a number, so n_combo "3.5" with mult_com "1.5" puts 5 in
        ' un_com.
        Dim ds As Single = Val(n_combo.Text)
        ds = ds + Val(mult_com.Text)
        un_com.Text = ds

        ds = Val(s_combo.Text)
        ds = ds + Val(mult_com.Text)
        us_com.Text = ds

        ds = Val(e_combo.Text)
        ds = ds + Val(mult_com.Text)
        ue_com.Text = ds

        ds = Val(w_combo.Text)
        ds = ds + Val(mult_com.Text)
        uw_com.Text = ds

    End Sub

    Private Sub mult_com2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mult_com2.SelectedIndexChanged
        ' Same calculation for the four diagonal fields, adding mult_com2.
        Dim ds As Single = Val(ne_combo.Text)
        ds = ds + Val(mult_com2.Text)
        une_com.Text = ds

        ds = Val(nw_combo.Text)
        ds = ds + Val(mult_com2.Text)
        unw_com.Text = ds

        ds = Val(se_combo.Text)
        ds = ds + Val(mult_com2.Text)
        use_com.Text = ds

        ds = Val(sw_combo.Text)
        ds = ds + Val(mult_com2.Text)
        usw_com.Text = ds


    End Sub
    Private Sub plot_but2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles plot_but2.Click
        If get_type_letter() = "" Then
            Call do_message(3, 22)
            Exit Sub
        End If
        ' Works like plot_but, but control is 26, or 27 when mxy index 1 selects "B".
        control = 26
        hold_cur_type = get_type_letter()
        hold_cur_tag = hold_cur_type & tag_tb.Text
        hold_cur_name = name_combo.Text
        hold_cur_cat = cat_combo.Text
        hold_cur_mxy = "M"
        If mxy_combo.SelectedIndex = 1 Then
            hold_cur_mxy = "B"
            control = 27
        End If

        taby.SelectedIndex = 1

    End Sub

    Private Sub typ_combo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles typ_combo.GotFocus
        Call got_focus(0)
    End Sub

    Private Sub typ_combo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles typ_combo.SelectedIndexChanged
        ' Only indexes 0 to 8 enable nxt_but, and nothing here disables it again.
        If typ_combo.SelectedIndex >= 0 And typ_combo.SelectedIndex < 9 Then nxt_but.Enabled = 1
    End Sub

    Private Sub nxt_but_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles nxt_but.Click
        ' The next tag number is gp_integer + 1, read after processit(7, ...) runs for the chosen
        ' type. Str puts a leading space before positive numbers and Trim removes it, so 12 yields
        ' "13".
        Call processit(7, typ_combo.SelectedIndex, pro_file_name, False)
        Ar(1, 0) = Trim(Str(gp_integer + 1))
        tag_tb.Text = Ar(1, 0)

    End Sub

    Private Sub shgt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles shgt.Click
        ' shgt toggles and the list is redrawn through dsp_lista.
        If shgt.Checked Then
            shgt.Checked = 0
        Else
            shgt.Checked = 1
        End If
        Call dsp_lista()

    End Sub

    Private Sub hgt_combo_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hgt_combo.SelectedValueChanged
        hgt_combo.Text = get_snum(hgt_combo.Text)

    End Sub

    Private Sub hgt_combo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hgt_combo.TextChanged

    End Sub

    Private Sub uhgt_combo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles uhgt_combo.LostFocus
        uhgt_combo.Text = get_snum(uhgt_combo.Text)
    End Sub

    Private Sub czscreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles czscreen.Click
        ' The next map tap is handled by the mode 43 branch of apb_MouseDown1, which zooms to that
        ' point.
        map_mode = 43
        Call map_menus()

    End Sub

    Private Sub map_showuc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles map_showuc.Click
        If map_showuc.Checked = 0 Then
            map_showuc.Checked = 1
        Else
            map_showuc.Checked = 0
        End If
        Call dsp_map()
    End Sub

    Private Sub Button17_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button17.Click

        ' Copies the text of com_tbux to the clipboard.
        Clipboard.SetDataObject(com_tbux.Text)

    End Sub

    Private Sub Button23_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button23.Click
        Dim iData As IDataObject
        iData = Clipboard.GetDataObject()
        ' Clipboard contents are appended only when text is present, and other formats are
        ' ignored.
        If iData.GetDataPresent(DataFormats.Text) Then


            com_tbux.Text = com_tbux.Text & iData.GetData(DataFormats.Text)

        End If
    End Sub

    Private Sub Button24_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button24.Click
        If MsgBox("Clear All Text?", MsgBoxStyle.YesNo, "TextBox") = MsgBoxResult.Yes Then
            com_tbux.Text = ""
        End If
    End Sub

    Private Sub pc_combo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles pc_combo.GotFocus
        Call got_focus(0)
    End Sub

    Private Sub exp_combo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles exp_combo.GotFocus
        Call got_focus(0)
    End Sub

    ''' <summary>
    ''' Returns the text after the last "\" or "/". A path with neither gives "", and so does a
    ''' path ending in one.
    ''' </summary>
    Friend Function get_filename(ByVal aq As String) As String
        ' Scans every character and keeps the position of the last separator, with Mid counting
        ' from 1. For "C:\maps\a.dxf", posta ends at 8 and Right takes the last 13 - 8 = 5
        ' characters, "a.dxf".
        Dim a, posta As Short
        posta = -1
        For a = 1 To Len(aq)

            If Mid(aq, a, 1) = "\" Or Mid(aq, a, 1) = "/" Then posta = a
        Next a
        If posta = -1 Then
            get_filename = ""
            Exit Function
        End If

        get_filename = Microsoft.VisualBasic.Right(aq, Len(aq) - posta)

    End Function

    Private Sub MenuItem14_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        tp = ""
        ' The map name comes from get_filename on map_link_path, and the CAD unit line is added
        ' only when map_link_flag is set.
        tp = tp & "Name: " & get_filename(map_link_path) & vbCrLf & vbCrLf
        tp = tp & "Left: " & Math.Round(load_map_x1, 3) & vbCrLf
        tp = tp & "Right: " & Math.Round(load_map_x2, 3) & vbCrLf
        tp = tp & "Top: " & Math.Round(load_map_y1, 3) & vbCrLf
        tp = tp & "Bot: " & Math.Round(load_map_y2, 3) & vbCrLf
        tp = tp & "Entities: " & ent_stak_total & vbCrLf
        If map_link_flag Then
            tp = tp & "CAD Unit= " & map_link_unit & "mm" & vbCrLf
        End If
        MsgBox(tp, MsgBoxStyle.Information, "Map Details")
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        ' Unloading needs confirmation. Setting map_loaded to False also makes map taps exit at
        ' once.
        If do_mboxx(12, 1) = False Then Exit Sub
        ' The plan entities, extent and link are cleared before dsp_map redraws.
        map_loaded = False
        clear_plan_entities()
        clr_map_extent()
        clr_link_map()
        store_stat = False
        Call dsp_map()
    End Sub

    Private Sub Button20_Click_4(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button20.Click
        ' Fixed legend of the status letters.
        tp = "U= Diameter Unresolved" & vbCrLf
        tp = tp & "D= Error Disabled" & vbCrLf
        tp = tp & "G= Data Incomplete" & vbCrLf
        tp = tp & "X= X/Y Data missing"
        MsgBox(tp, MsgBoxStyle.Information, "Abbreviations.")

    End Sub

    Private Sub mn_cb_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mn_cb.CheckStateChanged
        ' ignore_changes suppresses the handler while the check box is set in code.
        If ignore_changes = True Then Exit Sub
        ' layout_editor runs before upd_name_count.
        Call layout_editor()
        Call upd_name_count()
    End Sub

    Private Sub name_combo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles name_combo.GotFocus
        Call got_focus(0)
    End Sub

    Private Sub name_combo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles name_combo.SelectedIndexChanged
        ' The list_separator entry only clears the box and is never added to the list.
        If name_combo.Text = list_separator Then
            name_combo.Text = ""
            Exit Sub
        End If
        ' add_to_lb receives the mn_cb check state along with the name.
        Call add_to_lb(name_combo.Text, mn_cb.Checked)

    End Sub

    Private Sub rem_butt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rem_butt.Click

        ' Removal is refused while one item or fewer is left, so this button never empties
        ' name_lib. The count is refreshed either way.
        If name_lib.Items.Count > 1 Then
            If name_lib.SelectedIndex >= 0 Then name_lib.Items.RemoveAt(name_lib.SelectedIndex)
        End If
        Call upd_name_count()
    End Sub

    Private Sub Button26_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button26.Click
        ' from_edit is set to 2 before the tabs change, so any handler fired by the tab switch
        ' already sees it.
        from_edit = 2
        modd_tab.SelectedIndex = 1
        taby.SelectedIndex = 4
    End Sub
End Class
