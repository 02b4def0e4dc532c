' Form1 validates the edit fields, loads a map plan file into the scroll bars and zoom, and
' handles the user's answer to a map pick. It works through shared class fields: tp, boon and the
' gp_ values are scratch space, avoid and map_running gate the scroll handlers, and map_mode with
' control picks the step. The check functions return True on an error and show their own message.
' load_plan clears state, loads the file, then sets the scroll range and zoom. load_plan_held
' wraps it so scroll events do not redraw mid-load. confirm reads map_mode and control together
' and moves control to the next step code.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps typ_combo positions 0 to 8 to one letter each, in the order T, G, S, M, R, B, W, K, H;
    ''' any other index, including -1 when nothing is selected, gives "".
    ''' </summary>
    Private Function get_type_letter() As String

        If typ_combo.SelectedIndex = 0 Then
            Return "T"
        End If

        If typ_combo.SelectedIndex = 1 Then
            Return "G"
        End If

        If typ_combo.SelectedIndex = 2 Then
            Return "S"
        End If

        If typ_combo.SelectedIndex = 3 Then
            Return "M"
        End If

        If typ_combo.SelectedIndex = 4 Then
            Return "R"
        End If

        If typ_combo.SelectedIndex = 5 Then
            Return "B"
        End If

        If typ_combo.SelectedIndex = 6 Then
            Return "W"
        End If

        If typ_combo.SelectedIndex = 7 Then
            Return "K"
        End If

        If typ_combo.SelectedIndex = 8 Then
            Return "H"
        End If

        Return ""

    End Function

    ''' <summary>
    ''' Returns True at the first listed control whose Text is not empty and False only when all are
    ''' empty; Text is not trimmed, so a lone space counts as text.
    ''' </summary>
    Private Function chk_edit_has_text() As Boolean

        If tag_tb.Text <> "" Then Return True
        If cat_combo.Text <> "" Then Return True
        If name_combo.Text <> "" Then Return True
        If stem_combo.Text <> "" Then Return True
        If hgt_combo.Text <> "" Then Return True
        If lhgt_combo.Text <> "" Then Return True
        If uhgt_combo.Text <> "" Then Return True
        If dia_combo.Text <> "" Then Return True

        If n_combo.Text <> "" Then Return True
        If s_combo.Text <> "" Then Return True
        If e_combo.Text <> "" Then Return True
        If w_combo.Text <> "" Then Return True

        If ne_combo.Text <> "" Then Return True
        If se_combo.Text <> "" Then Return True
        If nw_combo.Text <> "" Then Return True
        If sw_combo.Text <> "" Then Return True

        If un_com.Text <> "" Then Return True
        If us_com.Text <> "" Then Return True
        If ue_com.Text <> "" Then Return True
        If uw_com.Text <> "" Then Return True

        If une_com.Text <> "" Then Return True
        If use_com.Text <> "" Then Return True
        If unw_com.Text <> "" Then Return True
        If usw_com.Text <> "" Then Return True

        If pc_combo.Text <> "" Then Return True
        If den_combo.Text <> "" Then Return True
        If br_combo.Text <> "" Then Return True
        If exp_combo.Text <> "" Then Return True
        If tpo_tb.Text <> "" Then Return True
        Return False

    End Function

    Friend Sub set_field_shown()
        'simple sub to make sure field_shown array matches items listed 
        'in AFT list box (aft.items.item(index)).. afs.items.item(index)

        For gp_short = 0 To 17
            ' All 18 flags are cleared first, so a field removed from aft does not stay marked as
            ' shown.
            field_shown(gp_short) = False
        Next

        ' With aft empty the sub leaves every flag False.
        If aft.Items.Count = 0 Then Exit Sub

        ' Each aft item is compared with afs items 0 to 17, and every match sets that index's
        ' flag; afs must therefore hold at least 18 items.
        For gp_short = 0 To aft.Items.Count - 1

            For gp_byte = 0 To 17
                If afs.Items.Item(gp_byte) = aft.Items.Item(gp_short) Then field_shown(gp_byte) = True
            Next

        Next

    End Sub

    ''' <summary>
    ''' The result is inverted: True means the trimmed text is blank and an error was shown, naming
    ''' field_txt(anti) and adding tip_text, while False means text is present.
    ''' </summary>
    Private Function chk_text_present(ByVal stt As String, ByVal anti As Byte) As Boolean

        If Trim(stt) = "" Then
            tp = "Error in " & field_txt(anti)
            tp = tp & " , no text is present.  " & tip_text
            MsgBox(tp, MsgBoxStyle.Critical, "Error in Edit Data")
            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' Val reads only the leading number, so "12abc" gives 12 and "abc" gives 0, which passes
    ''' whenever lower is 0 or less; both bounds are inclusive. For example "150" with 0 to 100
    ''' fails with "(0 to 100)" and returns True; anti = 100 uses the generic label "Number String."
    ''' </summary>
    Private Function chk_num_range(ByVal stt As String, ByVal anti As Byte, ByVal lower As Integer, ByVal upper As Integer) As Boolean

        gp_single = Val(stt)

        If gp_single < lower Or gp_single > upper Then
            If anti = 100 Then
                tp = "Number String."
            Else
                tp = field_txt(anti)
            End If

            tp = "Error in " & tp & vbCrLf & "Value must be in range (" & lower & " to " & upper & ")"
            MsgBox(tp, MsgBoxStyle.Critical, "Error in Value")
            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' Returns the text before the first "&gt;", so "12&gt;4" gives "12", while a string that
    ''' starts with "&gt;", such as "&gt;5", or that has no "&gt;" comes back whole.
    ''' </summary>
    Private Function get_snum(ByVal stt As String) As String
        'this makes a string of characters into something
        'usable by val(...)

        If Mid(stt, 1, 1) = ">" Then
            Return stt
        End If

        ' boon is a class field and is shared with chk_num_chars's loop.
        For boon = 1 To Len(stt)
            ' boon - 1 is the count of characters before the ">".
            If Mid(stt, boon, 1) = ">" Then Return Mid(stt, 1, boon - 1)
        Next

        Return stt


    End Function

    ''' <summary>
    ''' Returns True after showing a message when the trimmed text is empty or holds a character
    ''' other than a digit or an allowed separator; anti = 100 uses the label "Number String."
    ''' </summary>
    Private Function chk_num_chars(ByVal stt As String, ByVal anti As Byte, ByVal posa As Byte) As Boolean
        'purpose of this sub is to make sure that the
        'characters compose a workable number - posa must be 1 or 2 0 means ignore

        stt = Trim(stt)

        If stt = "" Then
            If anti = 100 Then
                tp = "Number String."
            Else
                tp = field_txt(anti)
            End If

            tp = "Error in " & tp
            tp = tp & " No text is present."
            MsgBox(tp, MsgBoxStyle.Critical, "Error in Edit Data")
            Return True
        End If

        For boon = 1 To Len(stt)
            tp2 = Mid(stt, boon, 1)
            ' A "-" in the first position is allowed unless posa is 1. So "-3.5" passes with posa
            ' 0 but fails with posa 1, because "-" (ASCII 45) then reaches the range check.
            If boon = 1 And posa <> 1 And tp2 = "-" Then tp2 = "."
            ' With posa = 2, "-" and "," anywhere are treated like "." and allowed.
            If posa = 2 And tp2 = "-" Then tp2 = "."
            If posa = 2 And tp2 = "," Then tp2 = "."
            If tp2 = "." Then GoTo cont_loop
            ' Only ASCII 48 to 57, the digits 0 to 9, get past this test.
            If Asc(tp2) <= 47 Or Asc(tp2) > 57 Then
                If anti = 100 Then
                    tp = "Number String."
                Else
                    tp = field_txt(anti)
                End If
                tp = "Error in " & tp
                tp = tp & " Characters must be positive and numerals only."
                MsgBox(tp, MsgBoxStyle.Critical, "Error in Edit Data")
                Return True
            End If
cont_loop:
        Next

        Return False

    End Function

    ''' <summary>
    ''' Returns a Byte: 0 on success and 1 on any failure. gpiloop records the last step reached so
    ''' the error message can report it.
    ''' </summary>
    Private Function load_plan(ByVal pfile As String) As Byte
        'this function loads a map plan - returns 0 if all went well
        'returns 1 if there was an error

        store_stat = False
        ' Entities, extent and link are cleared before loading, so a failed load leaves no part of
        ' the old plan.
        Call clear_plan_entities()
        Call clr_map_extent()
        Call clr_link_map()

        Dim gpiloop As Byte = 0

        ' From here any runtime error jumps to msg_err, which reports gpiloop and clears state
        ' again.
        On Error GoTo msg_err

        picked_x = 0
        picked_y = 0

        gpiloop = 3
        ' A nonzero result from load_aqf means failure; do_message reports it and the function
        ' returns 1 without reaching msg_err.
        If load_aqf(pfile) <> 0 Then
            gpiloop = 4
            Call do_message(3, 7)
            Return 1
        End If

        gpiloop = 5
        'map is opened set map_link_flg
        map_link_flag = True
        ' The path is kept so auto_map_load can reopen the same plan later.
        map_link_path = pfile

        gpiloop = 6
        ' processit runs with code 39 only when total_trees is nonzero.
        If total_trees <> 0 Then Call processit(39, 0, pro_file_name, False)

        gpiloop = 7
        ' Extents are clamped to ±2147483000, just inside the Integer range that ScrollBar limits
        ' take. For example, a load_map_y2 of 3e9 becomes a Maximum of 2147483000.
        If load_map_y2 > 2147483000 Then
            vsb.Maximum = 2147483000
        Else
            vsb.Maximum = load_map_y2
        End If

        If load_map_y1 < -2147483000 Then
            vsb.Minimum = -2147483000
        Else
            vsb.Minimum = load_map_y1
        End If

        gpiloop = 9
        If load_map_x2 > 2147483000 Then
            hsb.Maximum = 2147483000
        Else
            hsb.Maximum = load_map_x2
        End If

        If load_map_x1 < -2147483000 Then
            hsb.Minimum = -2147483000
        Else
            hsb.Minimum = load_map_x1
        End If

        gpiloop = 10
        ' map_loaded and map_mode are set before set_dsp_all, which centres the bars and derives
        ' zoom_rate from this range.
        map_loaded = True
        map_mode = 0


        Call set_dsp_all()

        gpiloop = 11
        Call set_scroll_rates()

        gpiloop = 12

        gpiloop = 13

        Return 0

msg_err:

        ' The message shows the step number, for example 7 if the error hit while setting the
        ' vertical range.
        MsgBox("Error in load_plan: " & gpiloop)

        Call clear_plan_entities()
        Call clr_map_extent()
        Call clr_link_map()

        Return 1

    End Function

    ''' <summary>
    ''' Centres both scroll bars and sets zoom_rate to the larger range divided by the apb width.
    ''' For example, hsb 0 to 1000, vsb 0 to 2000 and a width of 500 give values 500 and 1000 and a
    ''' zoom_rate of 2000 / 500 = 4.
    ''' </summary>
    Private Sub set_dsp_all()

        gp_integer2 = hsb.Maximum - hsb.Minimum
        gp_integer3 = vsb.Maximum - vsb.Minimum

        ' Setting Value raises ValueChanged; when called through load_plan_held, avoid keeps that
        ' from starting dsp_map.
        hsb.Value = hsb.Minimum + gp_integer2 / 2
        vsb.Value = vsb.Minimum + gp_integer3 / 2

        If gp_integer2 < gp_integer3 Then gp_integer2 = gp_integer3

        zoom_rate = gp_integer2 / apb.Width

    End Sub

    ''' <summary>
    ''' Reopens the remembered plan only when one was linked and do_mboxx(1, 1) returns True.
    ''' </summary>
    Private Sub auto_map_load()

        If map_link_flag Then
            If do_mboxx(1, 1) = False Then Exit Sub
            load_plan_held(map_link_path)
        End If

    End Sub

    Private Sub load_plan_held(ByVal wom As String)

        ' avoid stays True while load_plan changes scroll limits and values, so both ValueChanged
        ' handlers return at once. load_plan handles its own errors, so avoid is always reset.
        avoid = True
        load_plan(wom)
        avoid = False

    End Sub

    ''' <summary>
    ''' When a map is loaded, do_mboxx(11, 1) must return True first. True means a load was
    ''' attempted; load_plan's own result is ignored.
    ''' </summary>
    Private Function open_plan(ByVal cx As Byte) As Boolean
        'cx = 0 - use od /npala file
        'cx = 1 - valbefen_plan.aqf
        If map_loaded Then
            If do_mboxx(11, 1) = False Then Return False
        End If

        If cx = 0 Then
            od.FileName = ""
            od.FilterIndex = 1
            od.Filter = "Aqf files (*.aqf)|*.aqf"

            ' Cancelling the dialog returns False and loads nothing.
            If od.ShowDialog() = DialogResult.OK Then
                load_plan_held(od.FileName)
                Return True
            Else
                Return False
            End If
        End If

        If cx = 1 Then
            ' sys_dir is joined to the file name with no separator added.
            load_plan_held(sys_dir & "valbefen_plan.aqf")
            Return True
        End If
        ' Any cx other than 0 or 1 returns False.
        Return False
    End Function

    Private Sub hsb_ValueChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles hsb.ValueChanged
        ' The avoid flag is checked first, so loads can move the bar without drawing.
        If avoid Then Exit Sub
        ' While a map draw is running, a scroll only sets draw_interrupt to 1, so dsp_map is not
        ' entered a second time.
        If map_running Then
            draw_interrupt = 1
        Else
            Call dsp_map()
        End If
    End Sub

    Private Sub vsb_ValueChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles vsb.ValueChanged
        ' Same gating as the horizontal handler.
        If avoid Then Exit Sub
        If map_running Then
            draw_interrupt = 1
        Else
            Call dsp_map()
        End If
    End Sub

    Private Sub zoom_in(ByVal nu As Single)
        ' zoom_rate is map units per pixel, so dividing zooms in. For example 4 / (1.4 × 1) ≈
        ' 2.86, and any result below 1.0 is held at 1.0.
        zoom_rate = zoom_rate / (1.4 * nu)
        If zoom_rate < 1.0! Then zoom_rate = 1.0!
    End Sub

    ''' <summary>
    ''' Dispatches on map_mode (10 for a point, 21 for a boundary, 31 for objects) and then on
    ''' control. Yes moves control to the next step code; No resets to control 1, or to 745 for plot
    ''' requests. Reposition codes (79, 80, 81) read record current_tree with processit 0, replace
    ''' ar(26, 0), write it back with processit 3 and set changes.
    ''' </summary>
    Private Sub confirm()

        If map_mode = 10 Then
            tp = "Freehand Plot." & vbCrLf
            tp = tp & "Use this X/Y position?"

            ' picked_type changes only the prompt header, not what happens afterwards.
            If picked_type Then
                tp = "CENTERED Plot." & vbCrLf
                tp = tp & "Use this X/Y position?"
            End If

            ' Each point branch ends with Exit Sub or sets map_mode to 0, so no later block in
            ' confirm runs after it.
            If control = 35 Then
                If MsgBox(tp, MsgBoxStyle.YesNo, "Plot Position") = MsgBoxResult.Yes Then
                    update_map = True
                    control = 45
                    map_mode = 0
                    taby.SelectedIndex = 2
                Else
                    control = 745
                    map_mode = 0
                    taby.SelectedIndex = 2
                End If
                Exit Sub
            End If

            If control = 79 Then
                If MsgBox(tp, MsgBoxStyle.YesNo, "Reposition X/Y Position") = MsgBoxResult.Yes Then
                    Call processit(0, current_tree, pro_file_name, False)
                    ' ar(26, 0) ends up as picked_x, a comma, then picked_y, for example "120,45".
                    ar(26, 0) = picked_x
                    ar(26, 0) = ar(26, 0) & "," & picked_y

                    Call processit(3, current_tree, pro_file_name, False)
                    changes = True
                    map_mode = 0
                    control = 1
                    Call dsp_map()
                Else
                    map_mode = 0
                    control = 1
                    Call dsp_map()
                End If
                Exit Sub
            End If

            If control = 170 Then
                If MsgBox(tp, MsgBoxStyle.YesNo, "Add Multiple X/Y Position") = MsgBoxResult.Yes Then
                    ' autosave runs before adding. With no trees, make_first creates the first
                    ' record and edit_mode is 0; otherwise edit_mode is 1.
                    Call autosave()

                    If total_trees = 0 Then
                        Call make_first(0)
                        edit_mode = 0
                    Else
                        edit_mode = 1
                    End If

                    add_xyp = 1
                    update_map = True
                    control = 171
                    map_mode = 0
                    taby.SelectedIndex = 2
                Else
                    map_mode = 0
                    control = 1
                    Call dsp_map()
                End If
                Exit Sub
            End If


            If control = 120 Then
                If MsgBox(tp, MsgBoxStyle.YesNo, "Add X/Y Position") = MsgBoxResult.Yes Then
                    Call autosave()

                    If total_trees = 0 Then
                        Call make_first(0)
                        edit_mode = 0
                    Else
                        edit_mode = 1
                    End If

                    ' add_xyp 1 marks a single-point add; the group adds below use 2.
                    add_xyp = 1
                    update_map = True
                    control = 130
                    map_mode = 0
                    taby.SelectedIndex = 2
                Else
                    map_mode = 0
                    control = 1
                    Call dsp_map()
                End If
            End If
        End If

        ' In the boundary and object blocks, Yes on a plot or add changes control but leaves
        ' map_mode unchanged; the new control value keeps the other branches from matching.
        If map_mode = 21 Then

            If control = 36 Then
                If MsgBox("Use Selected Boundary?", MsgBoxStyle.YesNo, "Plot Boundary: " & hold_cur_tag & " " & hold_cur_name) = MsgBoxResult.Yes Then
                    update_map = True
                    control = 46
                    taby.SelectedIndex = 2

                Else
                    ' Clearing group 0's count drops the picked boundary before the redraw.
                    group_tot(0) = 0
                    Call dsp_map()
                    map_mode = 0
                    control = 745
                    taby.SelectedIndex = 2
                End If
            End If

            If control = 80 Then

                If MsgBox("Use Selected New Boundary?", MsgBoxStyle.YesNo, "Reposition Boundary Line") = MsgBoxResult.Yes Then
                    Call processit(0, current_tree, pro_file_name, False)

                    ' The group text is taken before group 0's count is reset.
                    ar(26, 0) = get_grp_text(0)
                    group_tot(0) = 0

                    Call processit(3, current_tree, pro_file_name, False)
                    changes = True
                    map_mode = 0
                    control = 1
                    Call dsp_map()
                Else
                    group_tot(0) = 0
                    map_mode = 0
                    control = 1
                    Call dsp_map()
                End If
            End If

            If control = 121 Then
                If MsgBox("Use Selected Boundary?", MsgBoxStyle.YesNo, "Add New Boundary") = MsgBoxResult.Yes Then
                    Call autosave()

                    If total_trees = 0 Then
                        ' make_first(1) here, against make_first(0) for single points.
                        Call make_first(1)
                        edit_mode = 0
                    Else
                        edit_mode = 1
                    End If

                    add_xyp = 2
                    update_map = True
                    control = 131
                    taby.SelectedIndex = 2
                Else
                    map_mode = 0
                    group_tot(0) = 0
                    edit_mode = 0
                    control = 1
                    Call dsp_map()
                End If
            End If

        End If

        ' Mirrors the boundary block for objects, moving to codes 437 and 438 instead of 46 and
        ' 131.
        If map_mode = 31 Then

            If control = 36 Then
                If MsgBox("Use Plotted Objects?", MsgBoxStyle.YesNo, "Plot Objects: " & hold_cur_tag & " " & hold_cur_name) = MsgBoxResult.Yes Then
                    update_map = True
                    control = 437
                    taby.SelectedIndex = 2
                Else
                    group_tot(0) = 0
                    Call dsp_map()
                    map_mode = 0
                    control = 745
                    taby.SelectedIndex = 2
                End If
            End If

            If control = 81 Then
                If MsgBox("Use Plotted Objects?", MsgBoxStyle.YesNo, "Reposition Multiple Objects") = MsgBoxResult.Yes Then
                    Call processit(0, current_tree, pro_file_name, False)

                    ' Same read, replace and write sequence as the boundary reposition, storing
                    ' the object group's text.
                    ar(26, 0) = get_grp_text(0)
                    group_tot(0) = 0

                    Call processit(3, current_tree, pro_file_name, False)
                    changes = True
                    map_mode = 0
                    control = 1
                    Call dsp_map()
                Else
                    group_tot(0) = 0
                    map_mode = 0
                    control = 1
                    Call dsp_map()
                End If
            End If

            ' Code 171 is the step reached from the multiple-point add (control 170) in the point
            ' block above.
            If control = 171 Then
                If MsgBox("Keep Plotted Objects?", MsgBoxStyle.YesNo, "Add Multiple Objects") = MsgBoxResult.Yes Then
                    Call autosave()

                    If total_trees = 0 Then
                        Call make_first(1)
                        edit_mode = 0
                    Else
                        edit_mode = 1
                    End If

                    add_xyp = 2
                    update_map = True
                    control = 438
                    taby.SelectedIndex = 2
                Else
                    map_mode = 0
                    group_tot(0) = 0
                    edit_mode = 0
                    control = 1
                    Call dsp_map()
                End If
            End If

        End If

    End Sub
End Class
