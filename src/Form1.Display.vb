' Draws the map canvas and fills the tree list and the status label. dsp_map is the redraw loop:
' it sets the visible map rectangle from the scroll bars and zoom, then draws trees, plan entities
' and trees again. dsp_plan_entities converts map coordinates to pixels with the helpers below and
' calls chk_draw_stop after each shape. That call can end a pass early when draw_interrupt is set
' or the threshold count is reached. Shared fields such as view_x, zoom_rate, gp_integer2, ar,
' group_plot and ent_stak carry state between these routines, so the call order matters.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms.Orientation
Imports System
Imports ValbeFen.main_sec
Imports System.Drawing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps a one-letter item type to its display name; any other letter, including an empty
    ''' string, gives an empty string.
    ''' </summary>
    Private Function get_type_name(ByVal bt As String) As String
        get_type_name = ""
        If bt = "S" Then get_type_name = "Stump"
        If bt = "M" Then get_type_name = "Missing"
        If bt = "R" Then get_type_name = "Reference"
        If bt = "B" Then get_type_name = "Shrubbery"
        If bt = "W" Then get_type_name = "Woodland"
        If bt = "K" Then get_type_name = "Small Tree"
        If bt = "H" Then get_type_name = "Hedgerow"
        If bt = "T" Then get_type_name = "Tree"
        If bt = "G" Then get_type_name = "Group"
    End Function
    ''' <summary>
    ''' map_running is set before map_menus runs and cleared before the last map_menus call, so the
    ''' menus can reflect whether drawing is in progress.
    ''' </summary>
    Private Sub dsp_map() 'Display Map Routine - Main Section
        ' Guards against re-entry, since chk_draw_stop pumps events while drawing and a handler could
        ' call dsp_map again.
        If map_running = True Then Exit Sub
        ' Caps how many shapes chk_draw_stop lets through before it ends a pass; 99999999 is used
        ' when neither limit option is checked.
        threshold = 99999999
        If show_1000.Checked = True Then threshold = 1000
        If show_5000.Checked = True Then threshold = 5000
        ' Set to 1 so that the While loop below runs at least once.
        draw_interrupt = 1
        map_running = True
        map_menus()
        ' Loops until a pass finishes without draw_interrupt being set again during drawing; each
        ' restart reads the scroll bars anew so the latest view is drawn.
        While draw_interrupt = 1
            apb_gra.Clear(Color.White)

            ' Cleared before drawing; a handler running inside chk_draw_stop may set it to 1
            ' again, which makes this loop redraw.
            draw_interrupt = 0
            view_x = hsb.Value
            view_y = vsb.Value
            ' The visible map rectangle is the canvas size scaled by zoom_rate and centred on the
            ' scroll position; for example, a 400-pixel-wide canvas at zoom_rate 10 centred on x
            ' 5000 gives smap_x1 3000 and smap_x2 7000.
            smap_x1 = view_x - apb.Width / 2 * zoom_rate 'change canvas display
            smap_y1 = view_y - apb.Height / 2 * zoom_rate
            smap_x2 = view_x + apb.Width / 2 * zoom_rate
            smap_y2 = view_y + apb.Height / 2 * zoom_rate
            If map_loaded = True Then
                If dsp_map_trees(True, False, False) = True Then apb.Refresh()
                dsp_plan_entities(0)
                ' The second tree pass is skipped if the entity pass was interrupted, because the
                ' loop is about to start again from a clean canvas.
                If draw_interrupt = 0 Then dsp_map_trees(False, False, False)
            End If
            apb.Refresh()
        End While
        draw_interrupt = 0
        map_running = False
        map_menus()
    End Sub

    ''' <summary>
    ''' Returns True when the file has no trees; otherwise it checks each tree's getak value against
    ''' the 80 entries dum(0) to dum(79). With hol = 1 the file must hold exactly 80 trees and every
    ''' one must match. With hol = 0 it needs fewer than 83 trees and at most 2 that do not match;
    ''' for example, 82 trees with 80 matches passes, while 82 with 79 fails.
    ''' </summary>
    Private Function chk_list(ByVal hol As Byte) As Boolean
        'hol 0=includes hol, 1=condidional hol
        Dim mungas() As Byte
        Dim dyu As Integer
        Dim get_algorta As Integer
        If total_trees = 0 Then
            chk_list = True
            Exit Function
        End If
        If hol = 1 And total_trees <> 80 Then
            chk_list = False
            Exit Function
        End If
        If hol = 0 And total_trees >= 83 Then
            chk_list = False
            Exit Function
        End If
        ' The array is indexed from 1 to total_trees to follow the tree numbering, so element 0 is
        ' never used.
        ReDim mungas(total_trees)
        s_rr = New IO.StreamReader(pro_file_name)
        ' The header has to be read before the loop so that each get_seggy_curr call reads the
        ' next tree record in order.
        get_headr(1, 0, False, False)
        For dyu = 1 To total_trees
            mungas(dyu) = 0
            get_seggy_curr(0)
            get_algorta = getak()
            For thj As Short = 0 To 79
                If dum(thj) = get_algorta Then mungas(dyu) = 1
            Next thj
        Next dyu
        s_rr.Close()
        ' The variable is reused here to count the trees that matched.
        get_algorta = 0
        For dyu = 1 To total_trees
            If mungas(dyu) = 1 Then get_algorta += 1
        Next dyu
        If hol = 0 And total_trees - get_algorta >= 3 Then
            chk_list = False 'return false
            Exit Function
        End If
        If hol = 1 And get_algorta <> 80 Then
            chk_list = False 'return false
            Exit Function
        End If
        chk_list = True
    End Function

    ''' <summary>
    ''' Rebuilds the list only while the first tab is selected; map_menus runs in either case.
    ''' </summary>
    Private Sub dsp_lista() 'Display Tree List
        If taby.SelectedIndex = 0 Then
            set_field_shown()
            If alb.Items.Count <> 0 Then alb.Items.Clear()
            If total_trees <> 0 Then
                ' Reads the project file from start to end, header first, so list position n - 1
                ' holds tree n.
                s_rr = New IO.StreamReader(pro_file_name)
                get_headr(1, 0, False, False)
                For moox = 1 To total_trees
                    get_seggy_curr(0)
                    ' The flag bracket collects D, U and any missing marks; a bracket that stays
                    ' as a lone "[" is removed, so a tree with only the D flag shows "[D]" and an
                    ' unflagged tree shows nothing.
                    cp = "["
                    If get_flag_char(ar(42, 0), 1) = "Y" Then cp = cp & "D"
                    If get_flag_char(ar(42, 0), 2) = "U" Then cp = cp & "U"
                    load_group(0) 'no current
                    bt = ar(0, 0)
                    tp = bt & ar(1, 0) & " "
                    ' Tree and group rows may add height, category and the get_tpz_text value,
                    ' each according to its check box, and always end with the name; every other
                    ' type shows only its type name.
                    If bt = "T" Or bt = "G" Then
                        missing_code = get_missing_code(0)
                        cp = cp & missing_marks(missing_code)
                        If cp <> "[" Then cp = cp & "]" Else cp = ""
                        tp = tp & cp
                        If bt = "G" Then tp = tp & " - Group"
                        If shgt.Checked = True Then
                            ' An empty height field is shown as "0m", so the column always has a
                            ' value.
                            If ar(4, 0) <> "" Then tp = tp & " - " & ar(4, 0) & "m" Else tp = tp & " - 0m"
                        End If
                        If sc.Checked = True Then tp = tp & " - " & ar(8, 0)
                        If stpr.Checked = True Then tp = tp & " - " & get_tpz_text()
                        tp = tp & " - " & ar(2, 0)
                    Else
                        missing_code = get_missing_code(1)
                        cp = cp & missing_marks(missing_code)
                        If cp <> "[" Then cp = cp & "]" Else cp = ""
                        tp = tp & cp & " - " & get_type_name(bt)
                    End If
                    alb.Items.Add(tp)
                    ' Records the current tree's details while its record is still loaded in
                    ' ar(...,0), which avoids a second pass over the file.
                    If current_tree = moox Then hold_tree_details(False, 0)
                Next moox
                s_rr.Close()
                ' The list index starts at 0 and tree numbers start at 1, which is why 1 is
                ' subtracted.
                If alb.Items.Count <> 0 Then alb.SelectedIndex = current_tree - 1
            End If
            set_list_buttons()
            dsp_count_label()
            Refresh()
        End If
        map_menus()
    End Sub
    ''' <summary>
    ''' Saves the text and checked codes before the summary is redrawn, so the summary shows the
    ''' latest edits.
    ''' </summary>
    Private Sub redisp_com_rec()
        save_com_rec_text()
        save_checked_codes()
        dsp_com_rec_summary()
    End Sub

    ''' <summary>
    ''' When biz is True the current tree is processed again into ar and group 0, and bun is forced
    ''' to 0. Otherwise it copies whatever record ar(...,0) holds at that moment, and takes the
    ''' group count from group_tot(bun).
    ''' </summary>
    Private Sub hold_tree_details(ByVal biz As Boolean, ByVal bun As Byte)
        'biz means currently selected
        'might have to reprocess
        If biz = True Then
            processit(0, current_tree, pro_file_name, 0)
            load_group(0)
            bun = 0
        End If
        hold_cur_total = group_tot(bun)
        hold_cur_type = ar(0, 0)
        hold_cur_tag = ar(0, 0) & ar(1, 0)
        hold_cur_name = ar(2, 0)
        hold_cur_cat = ar(8, 0)
        hold_cur_mxy = ar(27, 0)
    End Sub
    ''' <summary>
    ''' Draws the group links only in map modes 20 and 30: wot 0 chains the points in order and wot
    ''' 1 joins each point to the first. In the other modes the canvas is only refreshed.
    ''' </summary>
    Private Sub dsp_map_extras(ByVal wot As Short)
        If map_loaded = False Then Exit Sub
        map_menus()
        If wot = 0 Then
            If map_mode = 20 Or map_mode = 30 Then
                dsp_group(1, 0, 0, 0)

            End If
            apb.Refresh()
            Exit Sub
        End If
        If wot = 1 Then
            If map_mode = 20 Or map_mode = 30 Then
                dsp_group(0, 0, 0, 0)
            End If
            apb.Refresh()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' The centre is moved back by the radius in map units, and then the diameter (twice the
    ''' radius) is scaled to pixels with a 2-pixel minimum. For example, radius 200 at zoom_rate 10
    ''' gives a 40-pixel circle with a cross through its middle.
    ''' </summary>
    Private Sub do_cent_circle(ByVal mx1 As Double, ByVal my1 As Double _
     , ByVal mx2 As Single, ByVal col As Color, ByVal fik As Byte)
        mx1 -= mx2
        my1 -= mx2
        mx2 *= 2
        mx2 = mx2 / zoom_rate
        If mx2 < 2 Then mx2 = 2
        ' Map to screen: the offset from the view centre divided by zoom_rate, plus half the
        ' canvas size.
        x1 = (mx1 - view_x) / zoom_rate
        y1 = (my1 - view_y) / zoom_rate
        x1 += (apb.Width / 2)
        y1 += (apb.Height / 2)
        gp_pen.Color = col
        gp_pen.Width = fik
        apb_gra.DrawEllipse(gp_pen, CInt(x1), CInt(y1), CInt(mx2), CInt(mx2)) 'plot circle
        apb_gra.DrawLine(gp_pen, CInt(x1 + mx2 / 2), CInt(y1), CInt(x1 + mx2 / 2), CInt(y1 + mx2)) 'cross
        apb_gra.DrawLine(gp_pen, CInt(x1), CInt(y1 + mx2 / 2), CInt(x1 + mx2), CInt(y1 + mx2 / 2))
        gp_pen.Width = 1
    End Sub

    ''' <summary>
    ''' Unlike do_cent_circle, mx2 is already a pixel size and is not scaled by zoom. fx True draws
    ''' a thin outline only, while False draws a thicker outline with both diagonals.
    ''' </summary>
    Private Sub do_cent_square(ByVal mx1 As Double, ByVal my1 As Double _
        , ByVal mx2 As Single, ByVal col As Color, ByVal fx As Boolean)
        x1 = (mx1 - view_x) / zoom_rate
        y1 = (my1 - view_y) / zoom_rate
        x1 += (apb.Width / 2)
        y1 += (apb.Height / 2)
        x1 -= (mx2 / 2) 'centers block in space
        y1 -= (mx2 / 2)
        gp_pen.Color = col
        gp_pen.Width = 4 / divi_facta
        If fx = True Then gp_pen.Width = 1
        apb_gra.DrawRectangle(gp_pen, CInt(x1), CInt(y1), CInt(mx2), CInt(mx2)) 'plot square
        If fx = True Then Exit Sub
        gp_pen.Width = 1
        x2 = x1 + mx2
        y2 = y1 + mx2
        apb_gra.DrawLine(gp_pen, CInt(x1), CInt(y1), CInt(x2), CInt(y2)) 'cross
        apb_gra.DrawLine(gp_pen, CInt(x2), CInt(y1), CInt(x1), CInt(y2))
    End Sub
    ''' <summary>
    ''' Draws the two user circles, then the plan entities from ent_stak: up to 500 lines, then
    ''' circles, points and inserts, and then the remaining lines. Each entity drawn counts toward
    ''' chk_draw_stop, and a stop refreshes the canvas and returns.
    ''' </summary>
    Private Sub dsp_plan_entities(ByVal dubi As Byte)
        Dim blo As Boolean
        Dim nermali As Byte = 0 'i'm always normal
        ' Map modes 1, 3 and 30 turn on the square markers for the user circles, flagged entities
        ' and inserts.
        If map_mode = 1 Or map_mode = 3 Or map_mode = 30 Then nermali = 1
        blo = False
        Dim circ_col As Color
        Dim ent_col As Color
        For gp_integer = 0 To 1
            ' Columns 1 and 2 of user_circlez hold a circle's centre and column 0 its radius; when
            ' columns 3 and 4 are both nonzero, a second point is drawn and the circle turns
            ' green.
            blo = user_circlez(gp_integer, 3) <> 0 And user_circlez(gp_integer, 4) <> 0
            circ_col = Color.Red
            If blo = True Then circ_col = Color.DarkSeaGreen
            If user_circlez(gp_integer, 0) <> 0 Then
                do_cent_circle(user_circlez(gp_integer, 1), user_circlez(gp_integer, 2), 200 _
                , circ_col, 2 / divi_facta)
                do_a_circla(user_circlez(gp_integer, 1), user_circlez(gp_integer, 2), user_circlez(gp_integer, 0), circ_col, 2 / divi_facta)
                ' The label shows the radius divided by 1000 to two places; for example, 2500 is
                ' shown as "C1(2.5m)".
                do_a_text(user_circlez(gp_integer, 1), user_circlez(gp_integer, 2), "C" & gp_integer + 1 & "(" & Math.Round(user_circlez(gp_integer, 0) / 1000, 2) & "m)", circ_col, Color.White, 0, 0)

            End If
            If blo = True Then
                If nermali = 1 Then do_cent_square(user_circlez(gp_integer, 3), user_circlez(gp_integer, 4), 30 / divi_facta, Color.DarkOrchid, 0)
                If nermali = 0 Then do_a_circla(user_circlez(gp_integer, 3), user_circlez(gp_integer, 4), 500, circ_col, 2 / divi_facta)
            End If
        Next gp_integer
        If ent_stak_total = 0 Then Exit Sub
        ent_col = Color.Black
        If plan_colour = 1 Then ent_col = Color.DimGray
        If plan_colour = 2 Then ent_col = Color.Brown
        If plan_colour = 3 Then ent_col = Color.CadetBlue
        If dubi = 0 Then set_info(2)
        gp_integer2 = 0
        Dim nutty As Integer = 500
        ' The first line pass is limited to 500 lines, so that circles and points appear before a
        ' long list of lines.
        If line_count < 500 Then nutty = line_count
        ' A nonzero dubi skips both line passes, and chk_draw_stop then does not pump events.
        If dubi = 0 And line_count <> 0 Then
            For gp_integer = line_start To line_start + nutty - 1
                ix1 = ent_stak(0, gp_integer)
                ix2 = ent_stak(2, gp_integer)
                ' A line is skipped only when both of its ends lie beyond the same edge of the
                ' view. A line that crosses the view with both ends outside, on opposite sides, is
                ' still drawn.
                If ix1 < smap_x1 And ix2 < smap_x1 Then Continue For
                If ix1 > smap_x2 And ix2 > smap_x2 Then Continue For
                iy1 = ent_stak(1, gp_integer)
                iy2 = ent_stak(3, gp_integer)
                If iy1 < smap_y1 And iy2 < smap_y1 Then Continue For
                If iy1 > smap_y2 And iy2 > smap_y2 Then Continue For
                do_a_line(ix1, iy1, ix2, iy2, ent_col, 1)
                If chk_draw_stop(dubi) = True Then apb.Refresh() : Exit Sub
            Next gp_integer
        End If
        If circle_count <> 0 Then
            For gp_integer = circle_start To circle_start + circle_count - 1
                in_bounds = True
                ix1 = ent_stak(0, gp_integer)
                iy1 = ent_stak(1, gp_integer)
                ix2 = ent_stak(2, gp_integer) 'radius number
                ' A stored radius of 0 is drawn as 1000.
                If ix2 = 0 Then ix2 = 1000
                ' The circle is tested by its bounding square, so a circle centred outside the
                ' view is still drawn if its edge could reach the view.
                If ix1 + ix2 < smap_x1 Then in_bounds = False
                If ix1 - ix2 > smap_x2 Then in_bounds = False
                If iy1 + ix2 < smap_y1 Then in_bounds = False
                If iy1 - ix2 > smap_y2 Then in_bounds = False
                If in_bounds = True Then
                    do_a_circla(ix1, iy1, ix2, ent_col, 1)
                    If nermali = 1 Then
                        ' Row 3 of ent_stak chooses the marker: nonzero gives the large orange
                        ' square, and zero gives the small gray square only when map_showpp is
                        ' checked.
                        If ent_stak(3, gp_integer) <> 0 Then
                            do_cent_square(ix1, iy1, 40 / divi_facta, Color.DarkOrange, False)
                        ElseIf map_showpp.Checked = True Then
                            do_cent_square(ix1, iy1, 20 / divi_facta, Color.Gray, False)
                        End If
                    End If
                    If chk_draw_stop(dubi) = True Then apb.Refresh() : Exit Sub
                End If
            Next gp_integer
        End If
        If point_count <> 0 Then
            For gp_integer = point_start To point_start + point_count - 1
                in_bounds = True
                ix1 = ent_stak(0, gp_integer)
                iy1 = ent_stak(1, gp_integer)
                If ix1 < smap_x1 Then in_bounds = False
                If ix1 > smap_x2 Then in_bounds = False
                If iy1 < smap_y1 Then in_bounds = False
                If iy1 > smap_y2 Then in_bounds = False
                If in_bounds = True Then
                    ' Points are drawn as fixed circles of radius 15 in map units, so they shrink
                    ' as zoom_rate grows.
                    do_a_circla(ix1, iy1, 15, ent_col, 1)
                    If nermali = 1 Then
                        If ent_stak(3, gp_integer) <> 0 Then
                            do_cent_square(ix1, iy1, 40 / divi_facta, Color.DarkOrange, False)
                        ElseIf map_showpp.Checked = True Then
                            do_cent_square(ix1, iy1, 20 / divi_facta, Color.Gray, False)
                        End If
                    End If
                    If chk_draw_stop(dubi) = True Then apb.Refresh() : Exit Sub
                End If
            Next gp_integer
        End If
        If nermali = 1 Then
            If insert_count <> 0 Then
                For gp_integer = insert_start To insert_start + insert_count - 1
                    in_bounds = True
                    ix1 = ent_stak(0, gp_integer)
                    iy1 = ent_stak(1, gp_integer)
                    If ix1 < smap_x1 Then in_bounds = False
                    If ix1 > smap_x2 Then in_bounds = False
                    If iy1 < smap_y1 Then in_bounds = False
                    If iy1 > smap_y2 Then in_bounds = False
                    If in_bounds = True Then
                        do_cent_square(ix1, iy1, 40 / divi_facta, Color.DarkMagenta, False)
                    End If
                Next gp_integer
            End If
        End If
        If dubi = 0 And line_count <> 0 And line_count - nutty > 0 Then
            For gp_integer = line_start + nutty To line_start + line_count - 1
                ix1 = ent_stak(0, gp_integer)
                ix2 = ent_stak(2, gp_integer)

                If ix1 < smap_x1 And ix2 < smap_x1 Then Continue For
                If ix1 > smap_x2 And ix2 > smap_x2 Then Continue For
                iy1 = ent_stak(1, gp_integer)
                iy2 = ent_stak(3, gp_integer)
                If iy1 < smap_y1 And iy2 < smap_y1 Then Continue For
                If iy1 > smap_y2 And iy2 > smap_y2 Then Continue For
                do_a_line(ix1, iy1, ix2, iy2, ent_col, 1)
                If chk_draw_stop(dubi) = True Then apb.Refresh() : Exit Sub
            Next gp_integer
        End If
        apb.Refresh()
    End Sub

    ''' <summary>
    ''' Picks the pair of extents that matches the angle's quadrant, with boundaries at 90, 180 and
    ''' 270 degrees. East or west scales the sine, and north or south scales the cosine. The angle
    ''' is multiplied by one_degree before the trig calls, and the results are left in pixel_x and
    ''' pixel_y.
    ''' </summary>
    Friend Sub get_xy_dub(ByVal sank As Single, ByVal nt As Double, ByVal st As Double, ByVal et As Double, ByVal wt As Double)
        'curved equiv
        If sank < 91 Then 'opposite
            pixel_x = (Math.Sin(sank * one_degree) * et)
            pixel_y = (Math.Cos(sank * one_degree) * nt)
            Exit Sub
        End If
        If sank < 181 Then 'trig adja
            pixel_x = (Math.Sin(sank * one_degree) * et)
            pixel_y = (Math.Cos(sank * one_degree) * st)
            Exit Sub
        End If
        If sank < 271 Then 'trig adja
            pixel_x = (Math.Sin(sank * one_degree) * wt)
            pixel_y = (Math.Cos(sank * one_degree) * st)
            Exit Sub
        End If
        pixel_x = (Math.Sin(sank * one_degree) * wt)
        pixel_y = (Math.Cos(sank * one_degree) * nt)
    End Sub

    ''' <summary>
    ''' Counts every drawn shape in gp_integer2 and returns True once the count reaches threshold,
    ''' whatever the value of duba.
    ''' </summary>
    Private Function chk_draw_stop(ByVal duba As Byte) As Boolean
        'duba 0=maped duba 1=other
        If duba = 0 Then
            ' Pumping messages here lets a tap or scroll set draw_interrupt while the map is still
            ' drawing; a nonzero value stops this pass so dsp_map can restart it.
            Application.DoEvents()
            If draw_interrupt <> 0 Then chk_draw_stop = True : Exit Function
            ' The progress text is updated only when the low eight bits of the count are zero,
            ' that is at 0, 256, 512 and so on, which keeps label repaints rare.
            If gp_integer2 And 255 Then
            Else
                mil.Text = gp_integer2 & "/" & ent_stak_total & "  Tap Screen to Stop"
                apb.Refresh()
            End If
        End If
        gp_integer2 += 1
        If gp_integer2 >= threshold Then
            chk_draw_stop = True
            Exit Function
        End If
        chk_draw_stop = False
    End Function

    ''' <summary>
    ''' Draws a block at each member of group goom, linked in sequence when vik is 1 or to the first
    ''' member when vik is 0. For goom 1 it then draws a larger lead block and a tag label whose
    ''' colours depend on curr and log.
    ''' </summary>
    Private Sub dsp_group(ByVal vik As Byte, ByVal goom As Short, ByVal curr As Boolean, ByVal log As Boolean)
        ' Block size shrinks as zoom_rate grows and is capped at 30 / divi_facta, so markers do
        ' not swamp the map when zoomed in.
        gp_single = 2400 / divi_facta / zoom_rate
        If gp_single > 30 / divi_facta Then gp_single = 30 / divi_facta
        If group_tot(goom) > 0 Then
            gp_colour = Color.DarkGoldenrod
            If goom = 1 Then gp_colour = get_cat_colour(ar(8, 0))
            For thj As Short = 0 To group_tot(goom) - 1
                ix1 = group_plot(goom, thj, 0)
                iy1 = group_plot(goom, thj, 1)
                ' The first member gets a gray outline only when blocks are large enough to show
                ' one.
                If thj = 0 And gp_single > 12 / divi_facta Then
                    do_af_block(ix1, iy1, gp_single + 2, Color.Gray)
                End If
                do_af_block(ix1, iy1, gp_single, gp_colour)
                If thj <> 0 And vik = 1 Then
                    do_a_line(ix1, iy1, group_plot(goom, thj - 1, 0), group_plot(goom, thj - 1, 1), gp_colour, 2 / divi_facta)
                End If
                If thj <> 0 And vik = 0 Then do_a_line(ix1, iy1, group_plot(goom, 0, 0), group_plot(goom, 0, 1), gp_colour, 2 / divi_facta)
            Next thj
        End If
        If goom = 1 Then
            gp_colour2 = Color.Gray
            If apb.Width * zoom_rate < 70000 Then do_strip = True
            If curr = True Then
                ' Passing False keeps the current ar record and takes the group count from group
                ' goom, without reprocessing the file.
                hold_tree_details(0, goom)
                mode_col = Color.Red
                mode_strip = Color.Black
                gp_colour2 = Color.Black
                do_strip = True
                'preference log 
                If log = True Then
                    mode_col = Color.Black
                    mode_strip = Color.White
                    gp_colour2 = Color.Gray
                End If
            Else
                mode_col = Color.Black
                mode_strip = Color.White
            End If
            ix1 = group_plot(goom, 0, 0)
            iy1 = group_plot(goom, 0, 1)
            gp_single = 3000 / divi_facta / zoom_rate
            If gp_single > 34 / divi_facta Then gp_single = 40 / divi_facta
            If gp_single > 12 / divi_facta Then do_af_block(ix1, iy1, gp_single + 4, gp_colour2)
            do_af_block(ix1, iy1, gp_single, gp_colour)
            do_a_text(ix1, iy1, ar(0, 0) & ar(1, 0), mode_col, mode_strip, do_strip, 0)
        End If
    End Sub

    ''' <summary>
    ''' The label colour follows fik: 0 gives the tooltip colours, 1 the highlight colours and 2
    ''' white on red. Any other value leaves the colours unchanged.
    ''' </summary>
    Private Sub set_info(ByVal fik As Byte) '0 is normal 1=BLUE 2=RED
        If fik = 2 Then
            mil.BackColor = Color.Red
            mil.ForeColor = Color.White
        End If
        If fik = 1 Then
            mil.BackColor = System.Drawing.SystemColors.Highlight
            mil.ForeColor = System.Drawing.SystemColors.HighlightText
        End If
        If fik = 0 Then
            mil.BackColor = System.Drawing.SystemColors.Info
            mil.ForeColor = System.Drawing.SystemColors.InfoText
        End If
    End Sub
    ''' <summary>
    ''' Shows the map prompt, decided by map_loaded, then map_mode and then control. Later checks
    ''' override earlier ones, so the last matching case sets the text.
    ''' </summary>
    Private Sub dsp_map_label() 'lower label
        If map_loaded = False Then
            set_info(0)
            mil.Text = "Select Map>Load to Load a Map File"
            mil.Refresh() 'reset labaxa
            Exit Sub
        End If
        If map_mode = 0 Then
            set_info(0)
            ' In map mode 0 the label shows the details saved by hold_tree_details, rather than
            ' reading the file again.
            If total_trees = 0 Then tp = "" Else tp = "Current Item: " & hold_cur_tag & " " & hold_cur_name
            mil.Text = tp
            mil.Refresh() 'reset labaxa
            Exit Sub
        End If
        tp = hold_cur_tag
        If map_mode = 43 Then tp = "Pick Zoom Position on Map"
        If map_mode = 243 Then tp = "Pick Measure Point on Map"
        If map_mode = 244 Then tp = "Pick First Measure Point on Map"
        If map_mode = 245 Then tp = "Pick Second Measure Point on Map"
        ' Circle slots are numbered from map_mode; for example, mode 301 gives "Pick Circle 2
        ' Centre on Map".
        If map_mode >= 300 And map_mode <= 301 Then tp = "Pick Circle " & map_mode - 299 & " Centre on Map"
        If map_mode >= 310 And map_mode <= 311 Then tp = "Enter radius in meters."

        If map_mode = 1 AndAlso (control = 120 Or control = 35) Then tp = "Pick Position for New Tree."
        If map_mode = 1 And control = 79 Then tp = "Pick New Single Position for : " & tp
        If map_mode = 2 AndAlso (control = 121 Or control = 36) Then tp = "Pick start position for New Boundary Line"
        If map_mode = 3 AndAlso (control = 171 Or control = 36 Or control = 81) Then tp = "Pick FIRST Multiple Tree Position"
        If map_mode = 2 And control = 80 Then tp = "Pick New Start Position for: " & tp
        If map_mode = 30 AndAlso (control = 36 Or control = 171 Or control = 81) Then tp = "Pick Next Multiple XY Position."
        If map_mode = 20 AndAlso (control = 36 Or control = 121 Or control = 80) Then tp = "Pick Next B/Line XY Position."
        set_info(1)
        mil.Text = tp
        mil.Refresh()

    End Sub



    ''' <summary>
    ''' Converts the centre to pixels and draws a closed outline through the points that
    ''' get_spread_point leaves in pixel_x and pixel_y, every 15 degrees from 0 to 360.
    ''' </summary>
    Private Sub dsp_spread(ByVal mx1 As Single, ByVal my1 As Single, ByVal col As Color)
        x1 = (mx1 - view_x) / zoom_rate
        y1 = (my1 - view_y) / zoom_rate
        x1 += (apb.Width / 2)
        y1 += (apb.Height / 2)


        gp_pen.Color = col
        gp_pen.Width = 2 / divi_facta
        ' Starting from the 360 point makes the first segment join 360 to 0, so the outline
        ' closes.
        get_spread_point(360)
        mx1 = x1 + pixel_x / zoom_rate
        ' The Y value is subtracted because screen Y grows downward while the spread's Y value
        ' points up.
        my1 = y1 - pixel_y / zoom_rate
        For gp_short = 0 To 360 Step 15
            get_spread_point(gp_short)
            x2 = x1 + pixel_x / zoom_rate
            y2 = y1 - pixel_y / zoom_rate
            apb_gra.DrawLine(gp_pen, CInt(x2), CInt(y2), CInt(mx1), CInt(my1))
            mx1 = x2
            my1 = y2
        Next gp_short
        gp_pen.Width = 1
    End Sub

End Class
