' Copies five user-defined list captions and items into shared fields, handles form events (new
' survey, delete, option toggles, export), draws map symbols and computes stem diameters. Every
' drawing routine converts a world point to a pixel on apb the same way: subtract view_x/view_y,
' divide by zoom_rate, then add half the picture size so the view point lands at the centre. They
' share the x1/y1 fields, gp_pen, gp_brush and tri_points as scratch, so calls must not
' interleave. Diameters combine several stems as the square root of the sum of their squares. The
' ignore_changes flag keeps list-adding handlers quiet while upd_diam rewrites the controls.
Imports System.IO
Imports System.Math
Partial Public Class Form1

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of the five label/combo pairs gives a title, a count and a list. When a combo is empty,
    ''' only the title and the zero count change and the list array keeps what it held.
    ''' </summary>
    Friend Sub copy_user_lists()

        ddm1_tit = u1l.Text
        ddm1_count = u1c.Items.Count
        If ddm1_count <> 0 Then
            ' ReDim(n) gives indices 0 to n, so 3 items make 4 slots; the loop fills 0 to 2 and
            ' leaves the last slot empty. gp_integer is a shared field, reused here as the loop
            ' counter.
            ReDim ddm1_list(ddm1_count)
            gp_integer = 0
            While gp_integer <= ddm1_count - 1
                ddm1_list(gp_integer) = u1c.Items.Item(gp_integer)
                gp_integer = gp_integer + 1
            End While
        End If

        ddm2_tit = u2l.Text
        ddm2_count = u2c.Items.Count
        If ddm2_count <> 0 Then
            ReDim ddm2_list(ddm2_count)
            gp_integer = 0
            While gp_integer <= ddm2_count - 1
                ddm2_list(gp_integer) = u2c.Items.Item(gp_integer)
                gp_integer = gp_integer + 1
            End While
        End If

        ddm3_tit = u3l.Text
        ddm3_count = u3c.Items.Count
        If ddm3_count <> 0 Then
            ReDim ddm3_list(ddm3_count)
            gp_integer = 0
            While gp_integer <= ddm3_count - 1
                ddm3_list(gp_integer) = u3c.Items.Item(gp_integer)
                gp_integer = gp_integer + 1
            End While
        End If

        ddm4_tit = u4l.Text
        ddm4_count = u4c.Items.Count
        If ddm4_count <> 0 Then
            ReDim ddm4_list(ddm4_count)
            gp_integer = 0
            While gp_integer <= ddm4_count - 1
                ddm4_list(gp_integer) = u4c.Items.Item(gp_integer)
                gp_integer = gp_integer + 1
            End While
        End If

        ddm5_tit = u5l.Text
        ddm5_count = u5c.Items.Count
        If ddm5_count <> 0 Then
            ReDim ddm5_list(ddm5_count)
            gp_integer = 0
            While gp_integer <= ddm5_count - 1
                ddm5_list(gp_integer) = u5c.Items.Item(gp_integer)
                gp_integer = gp_integer + 1
            End While
        End If


    End Sub

    Private Sub backup_deleta()

        ' Errors are swallowed, so a missing backup or a failed copy ends the sub silently. The
        ' copy overwrites any backup the delete left in place.
        On Error Resume Next

        File.Delete(bak_file_name)
        File.Copy(pro_file_name, bak_file_name, True)
    End Sub

    Private Sub new_menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles new_menu.Click

        ' A True result from chk_changes stops the reset. changes is cleared before
        ' new_survey(True) also clears the detail fields.
        If chk_changes() = True Then Return
        changes = False
        new_survey(True)
    End Sub

    Private Sub del_but_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles del_but.Click
        If do_mboxx(2, 2) = False Then
            Return
        End If
        changes = True
        ' Deleting the last remaining tree resets the survey but keeps the detail fields.
        ' Otherwise processit operation 6 removes current_tree and the list is redisplayed.
        If total_trees = 1 Then
            new_survey(False)
        Else
            processit(6, current_tree, pro_file_name, False)
            dsp_lista()
        End If

    End Sub
    ''' <summary>
    ''' cm chooses whether the detail fields are cleared as well. The map is cleared only while
    ''' map_loaded is False.
    ''' </summary>
    Private Sub new_survey(ByVal cm As Boolean)

        If cm = True Then clear_details()
        If map_loaded = False Then
            clr_link_map()
            clear_plan_entities()
            clear_map_screen()
        End If
        main_file_name = ""
        total_trees = 0
        ' current_tree is set to 1 even though total_trees is 0.
        current_tree = 1
        group_tot(0) = 0
        dsp_lista()
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Me.Close()
    End Sub

    Private Sub stpr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stpr.Click
        ' Flips the check mark, then calls dsp_lista so the list is redrawn.
        If stpr.Checked Then
            stpr.Checked = False
        Else
            stpr.Checked = True
        End If
        dsp_lista()
    End Sub
    ''' <summary>
    ''' mx1/my1 are the world centre and mx2 a world radius. Example: centre (100,50), radius 10,
    ''' zoom_rate 2, view (0,0), apb 400x300. The corner becomes (90,40) and the size 20/2=10,
    ''' giving a 10x10 ellipse at pixel (245,170). The size is never below 2 pixels, and the pen
    ''' width is reset to 1 afterwards.
    ''' </summary>
    Private Sub do_a_circla(ByVal mx1 As Double, ByVal my1 As Double, ByVal mx2 As Single, ByVal col As Color, ByVal fik As Byte)

        mx1 = mx1 - mx2
        my1 = my1 - mx2
        mx2 = mx2 * 2
        mx2 = mx2 / zoom_rate
        If mx2 < 2 Then mx2 = 2
        x1 = (mx1 - view_x) / zoom_rate
        y1 = (my1 - view_y) / zoom_rate
        x1 = x1 + (apb.Width / 2)
        y1 = y1 + (apb.Height / 2)

        gp_pen.Color = col
        gp_pen.Width = fik
        apb_gra.DrawEllipse(gp_pen, CInt(x1), CInt(y1), CInt(mx2), CInt(mx2))
        gp_pen.Width = 1
    End Sub
    ''' <summary>
    ''' Gives world units per pixel, the divisor the drawing routines use. An 800-unit extent on a
    ''' 400-pixel picture gives 2.
    ''' </summary>
    Private Function get_zoom(ByVal grr As Integer) As Single

        Return grr / apb.Width

    End Function
    ''' <summary>
    ''' The text's top-left corner sits on the point, shifted down by vert_pix_offset pixels. When
    ''' colc is set, a background of the measured text size is filled in col2 first.
    ''' </summary>
    Private Sub do_a_text(ByVal mx1 As Double, ByVal my1 As Double, ByVal tex As String, ByVal col As Color, ByVal col2 As Color, ByVal colc As Boolean, ByVal vert_pix_offset As Int16)

        x1 = (mx1 - view_x) / zoom_rate
        y1 = (my1 - view_y) / zoom_rate

        x1 = x1 + (apb.Width / 2)
        y1 = y1 + (apb.Height / 2)
        y1 = y1 + vert_pix_offset

        If colc Then
            gp_brush.Color = col2
            stringSize = apb_gra.MeasureString(tex, font_1)
            apb_gra.FillRectangle(gp_brush, CInt(x1), CInt(y1), CInt(stringSize.Width), CInt(stringSize.Height))
        End If
        gp_brush.Color = col
        apb_gra.DrawString(tex, font_1, gp_brush, x1, y1)

    End Sub

    ''' <summary>
    ''' Here mx2 is a pixel size that does not scale with zoom; the square is centred on the point.
    ''' The result matches do_af_square.
    ''' </summary>
    Private Sub do_af_block(ByVal mx1 As Double, ByVal my1 As Double, ByVal mx2 As Single, ByVal col As Color)

        x1 = (mx1 - view_x) / zoom_rate
        y1 = (my1 - view_y) / zoom_rate
        x1 = x1 + (apb.Width / 2)
        y1 = y1 + (apb.Height / 2)
        x1 = x1 - (mx2 / 2)
        y1 = y1 - (mx2 / 2)

        gp_brush.Color = col
        apb_gra.FillRectangle(gp_brush, CInt(x1), CInt(y1), CInt(mx2), CInt(mx2))


    End Sub
    ''' <summary>
    ''' Draws a circle outline of pixel diameter mx2 with a cross through its centre. The pen width
    ''' is reset to 1 although this routine never changes it.
    ''' </summary>
    Private Sub do_af_cat_circle(ByVal mx1 As Double, ByVal my1 As Double, ByVal mx2 As Double, ByVal col As Color)

        x1 = (mx1 - view_x) / zoom_rate
        y1 = (my1 - view_y) / zoom_rate
        x1 = x1 + (apb.Width / 2)
        y1 = y1 + (apb.Height / 2)
        x1 = x1 - (mx2 / 2)
        y1 = y1 - (mx2 / 2)

        gp_pen.Color = col
        apb_gra.DrawEllipse(gp_pen, CInt(x1), CInt(y1), CInt(mx2), CInt(mx2))
        gp_pen.Width = 1

        ' x2/y2 are the circle centre. Each line spans the full diameter, one vertical and one
        ' horizontal.
        x2 = x1 + (mx2 / 2) : y2 = y1 + (mx2 / 2)
        apb_gra.DrawLine(gp_pen, CInt(x2), CInt(y1), CInt(x2), CInt(y1 + mx2))
        apb_gra.DrawLine(gp_pen, CInt(x1), CInt(y2), CInt(x1 + mx2), CInt(y2))

    End Sub

    Private Sub do_af_fcircle(ByVal mx1 As Double, ByVal my1 As Double, ByVal mx2 As Single, ByVal col As Color)
        x1 = (mx1 - view_x) / zoom_rate
        y1 = (my1 - view_y) / zoom_rate
        x1 = x1 + (apb.Width / 2)
        y1 = y1 + (apb.Height / 2)
        x1 = x1 - (mx2 / 2)
        y1 = y1 - (mx2 / 2)

        gp_brush.Color = col
        apb_gra.FillEllipse(gp_brush, CInt(x1), CInt(y1), CInt(mx2), CInt(mx2))

    End Sub
    Private Sub do_af_square(ByVal mx1 As Double, ByVal my1 As Double, ByVal mx2 As Single, ByVal col As Color)
        x1 = (mx1 - view_x) / zoom_rate
        y1 = (my1 - view_y) / zoom_rate
        x1 = x1 + (apb.Width / 2)
        y1 = y1 + (apb.Height / 2)
        x1 = x1 - (mx2 / 2)
        y1 = y1 - (mx2 / 2)

        gp_brush.Color = col
        apb_gra.FillRectangle(gp_brush, CInt(x1), CInt(y1), CInt(mx2), CInt(mx2))

    End Sub

    ''' <summary>
    ''' The outline sits 2 pixels outside a square of the same mx2. With mx2=10 it is 14 pixels wide
    ''' from (x-7,y-7), so it frames a filled square drawn at that point.
    ''' </summary>
    Private Sub do_afl_square(ByVal mx1 As Double, ByVal my1 As Double, ByVal mx2 As Single, ByVal col As Color)
        x1 = (mx1 - view_x) / zoom_rate
        y1 = (my1 - view_y) / zoom_rate
        x1 = x1 + (apb.Width / 2)
        y1 = y1 + (apb.Height / 2)
        x1 = x1 - (mx2 / 2)
        y1 = y1 - (mx2 / 2)

        gp_pen.Color = col
        apb_gra.DrawRectangle(gp_pen, CInt(x1 - 2), CInt(y1 - 2), CInt(mx2 + 4), CInt(mx2 + 4))

    End Sub

    ''' <summary>
    ''' The apex is mx2/2 above the point and the base mx2/2 below, mx2 wide. tri_points needs at
    ''' least three entries.
    ''' </summary>
    Private Sub do_af_triangle(ByVal mx1 As Double, ByVal my1 As Double, ByVal mx2 As Single, ByVal col As Color)
        x1 = (mx1 - view_x) / zoom_rate
        y1 = (my1 - view_y) / zoom_rate
        x1 = x1 + (apb.Width / 2)
        y1 = y1 + (apb.Height / 2)

        gp_brush.Color = col

        tri_points(0).X = x1 : tri_points(1).X = x1 - (mx2 / 2) : tri_points(2).X = x1 + (mx2 / 2)
        tri_points(0).Y = y1 - (mx2 / 2) : tri_points(1).Y = y1 + (mx2 / 2) : tri_points(2).Y = y1 + (mx2 / 2)
        apb_gra.FillPolygon(gp_brush, tri_points)

    End Sub

    Private Sub do_afl_triangle(ByVal mx1 As Double, ByVal my1 As Double, ByVal mx2 As Single, ByVal col As Color)
        x1 = (mx1 - view_x) / zoom_rate
        y1 = (my1 - view_y) / zoom_rate
        x1 = x1 + (apb.Width / 2)
        y1 = y1 + (apb.Height / 2)

        gp_pen.Color = col

        ' Every vertex is pushed 2 pixels outward, so this outline surrounds the filled triangle
        ' of the same size.
        tri_points(0).X = x1 : tri_points(1).X = x1 - (mx2 / 2) - 2 : tri_points(2).X = x1 + (mx2 / 2) + 2
        tri_points(0).Y = y1 - (mx2 / 2) - 2 : tri_points(1).Y = y1 + (mx2 / 2) + 2 : tri_points(2).Y = y1 + (mx2 / 2) + 2
        apb_gra.DrawPolygon(gp_pen, tri_points)

    End Sub
    Private Sub exp_arb_menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exp_arb_menu.Click


        ' Or evaluates both checks. If either is False and chk_list(1) is also False, runic(1)
        ' runs and the export is abandoned.
        If getarune() = False Or getaruner() = False Then
            If chk_list(1) = False Then
                runic(1)
                Return
            End If
        End If

        ' The dialog opens on the last export name. A confirmed name is kept in aux_file_name for
        ' the next export even if processit operation 8 then fails.
        sd.FileName = aux_file_name
        sd.FilterIndex = 1
        sd.Filter = "ArborCAD files (*.axc)|*.axc"
        If sd.ShowDialog() <> DialogResult.OK Then
            Return
        End If
        Try
            aux_file_name = sd.FileName
            processit(8, current_tree, pro_file_name, False)
            remind_save()
        Catch
            ' Any exception from the export is reported with Err.Description and is not rethrown.
            MsgBox(Err.Description, MsgBoxStyle.Information, "File Error")
        End Try

    End Sub

    Private Sub sc_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sc.Click
        If sc.Checked Then
            sc.Checked = False
        Else
            sc.Checked = True
        End If
        dsp_lista()
    End Sub

    Private Sub upd_name_count()

        tn_lab.Text = "Total Names: " & name_lib.Items.Count

    End Sub
    ''' <summary>
    ''' Every path must reach bye, so that ignore_changes is cleared again. While the flag is set,
    ''' add_to_mdlb and add_to_lb ignore input. Otherwise the text and check changes made here could
    ''' add list entries. The checks run in priority order: multi-stem, then override, then the "ur"
    ''' box.
    ''' </summary>
    Private Sub upd_diam()

        ignore_changes = True
        If dia_md_cb.Checked = True Then
            ' In multi-stem mode the stem count shows the number of entries and the other two
            ' boxes are cleared.
            stem_combo.Text = dia_md_lb.Items.Count
            dia_ov_cb.Checked = False
            dia_ur_cb.Checked = False
            dia_total.Text = calc_md_lb_dia()
            GoTo bye
        End If

        If dia_ov_cb.Checked = True Then
            dia_total.Text = dia_combo.Text
            dia_ur_cb.Checked = False
            GoTo bye
        End If

        If dia_ur_cb.Checked = True Then
            dia_ov_cb.Checked = False
            dia_total.Text = "error"
            GoTo bye
        End If

        ' Val of non-numeric text is 0, so blank or non-numeric stem text gives "error". A count
        ' of 1 copies the single diameter through.
        Dim stem As Short = Val(stem_combo.Text)
        If stem = 0 Then dia_total.Text = "error" : GoTo bye
        If stem = 1 Then
            dia_total.Text = dia_combo.Text
            GoTo bye
        End If

        If stem_combo.Text.ToUpper = "MS" Then dia_total.Text = "error" : GoTo bye
        dia_total.Text = calc_equal_stems_dia(Val(dia_combo.Text), stem)

bye:
        ignore_changes = False
    End Sub
    ''' <summary>
    ''' Blank input is ignored. The new entry is selected and the total recomputed, and upd_diam
    ''' sets ignore_changes so this handler is not re-entered.
    ''' </summary>
    Private Sub add_to_mdlb(ByVal cd As String)

        If ignore_changes = True Then Return
        If Trim(cd) = "" Then Exit Sub
        dia_md_lb.Items.Add(cd)
        dia_md_lb.SelectedIndex = dia_md_lb.Items.Count - 1
        upd_diam()
    End Sub

    ''' <summary>
    ''' When buj is True the name is appended only if no existing item equals it. When False the
    ''' list is replaced by this one name.
    ''' </summary>
    Private Sub add_to_lb(ByVal cd As String, ByVal buj As Boolean)

        If ignore_changes = True Then Return
        If Trim(cd) = "" Then Exit Sub
        If buj = True Then
            For i As Short = 0 To (name_lib.Items.Count - 1)
                If name_lib.Items.Item(i) = cd Then
                    Return
                End If
            Next i
            name_lib.Items.Add(cd)
        Else
            If name_lib.Items.Count <> 0 Then name_lib.Items.Clear()
            name_lib.Items.Add(cd)
        End If

        upd_name_count()

    End Sub

    ''' <summary>
    ''' The total comes from the tree record: flag character 2 of ar(42,0) picks the mode and
    ''' ar(9,0) holds the stem count. "M" and "O" combine the comma list in ar(7,0), and "U" gives
    ''' 0. "S" and "SS" count as one stem. Example: ar(9,0)="SS" and ar(7,0)="40" return 40.
    ''' </summary>
    Friend Function calc_diama() As Integer

        Dim gp_tex As String
        gp_tex = get_flag_char(ar(42, 0), 2)
        If gp_tex = "M" Then Return get_mult_dia(False, ar(7, 0))
        If gp_tex = "O" Then Return get_mult_dia(False, ar(7, 0))
        If gp_tex = "U" Then Return 0
        If ar(9, 0) = "" Then Return 0

        Dim st_okb As Short
        st_okb = Val(ar(9, 0))
        If st_okb = 0 Then
            If ar(9, 0).ToUpper = "S" Then st_okb = 1
            If ar(9, 0).ToUpper = "SS" Then st_okb = 1
        End If
        If st_okb = 0 Then Return 0
        If st_okb = 1 Then Return get_mult_dia(False, ar(7, 0))
        Return calc_equal_stems_dia(Val(ar(7, 0)), st_okb)


    End Function
    ''' <summary>
    ''' Splits wollop on commas, sums the squares of each piece's Val, then takes the root. "30,40"
    ''' gives 900+1600=2500, so 50. With hc True the pieces also refill dia_md_lb, including empty
    ''' pieces from ",,", which add 0. Math.Round rounds halves to even, so 2.5 becomes 2.
    ''' </summary>
    Friend Function get_mult_dia(ByVal hc As Boolean, ByVal wollop As String) As Integer


        If hc = True Then dia_md_lb.Items.Clear()
        If Trim(wollop) = "" Then Return 0
        Dim iman As Short
        Dim mott As Double = 0
        Dim gp_string As String = ""
        For iman = 1 To Len(wollop)
            If Mid$(wollop, iman, 1) = "," Then
                If hc = True Then
                    dia_md_lb.Items.Add(gp_string)
                End If
                mott = mott + (Val(gp_string) * Val(gp_string))
                gp_string = ""
            Else
                gp_string = gp_string & Mid$(wollop, iman, 1)
            End If
        Next iman
        ' The text after the last comma has no terminating comma, so it is added here.
        If gp_string <> "" Then
            If hc = True Then
                dia_md_lb.Items.Add(gp_string)
            End If
            mott = mott + (Val(gp_string) * Val(gp_string))
        End If

        mott = Sqrt(mott)
        Return Round(mott, 0)
    End Function

    ''' <summary>
    ''' Uses the same root-sum-of-squares rule on the multi-stem list items. An empty list gives 0.
    ''' </summary>
    Private Function calc_md_lb_dia() As Integer

        Dim mott As Double = 0
        Dim iman As Short

        If dia_md_lb.Items.Count = 0 Then Return 0
        For iman = 0 To (dia_md_lb.Items.Count - 1)
            mott = mott + (Val(dia_md_lb.Items.Item(iman)) * Val(dia_md_lb.Items.Item(iman)))
        Next iman
        mott = Sqrt(mott)

        Return Round(mott, 0)
    End Function

End Class
