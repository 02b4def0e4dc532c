' Handles taps on the map's button strip and runs an editor for the comment and recommendation
' lists. load_com_rec_edit builds section_lists(0, 0..4) and section_lists(1, 0..4) from the
' checkbox panels and tags each entry with its original index. show_com_rec_section copies one of
' these lists into cds_lb. The move, edit, insert and delete buttons change cds_lb and then call
' update_master to copy it back. apply_com_rec_edit flattens both list sets into perm_comm_array
' and perm_recc_array, builds old-to-new index maps, and then saves and reloads.
Imports System
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Math
Imports Microsoft.WindowsCE.Forms
Imports System.Drawing.Imaging

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub pa_but_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pa_but.Click
        ' When chk_edit_has_text holds, the edit load goes ahead only if do_mboxx returns True.
        If chk_edit_has_text() Then
            If do_mboxx(4, 4) = False Then
                Exit Sub
            End If
        End If
        Call load_edit(current_tree, 0, 1)
    End Sub
    ''' <summary>
    ''' Hit-tests a row of nine buttons. The tap's Y must lie strictly between map_but_scaler and
    ''' map_but_scaler + map_but_size, and its X strictly inside one button of width map_but_size
    ''' starting at map_but_x(ga). A button acts only while map_but_s(ga) is True. Each matched
    ''' branch ends in Exit Sub, so one tap runs at most one action. For example, with
    ''' map_but_scaler 10 and map_but_size 40, only Y values from 11 to 49 reach the X checks, and a
    ''' tap exactly on an edge matches nothing.
    ''' </summary>
    Private Sub pb3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pb3.MouseDown
        If e.Y > map_but_scaler And e.Y < map_but_size + map_but_scaler Then
            Dim ga As Short = 0
            For ga = 0 To 8
                If e.X > map_but_x(ga) And e.X < map_but_x(ga) + map_but_size Then
                    If map_but_s(ga) Then
                        ' The pressed button's frame is drawn before its action runs, for every
                        ' enabled button.
                        Call dsp_but_frame(map_but_x(ga))

                        ' While a map draw is running, this only sets draw_interrupt and updates
                        ' the scroll rates. dsp_map is called directly only when no draw is in
                        ' progress. The zoom-out branch below follows the same pattern.
                        If ga = map_in Then
                            Call zoom_in(1)
                            If map_running Then
                                draw_interrupt = 1
                                Call set_scroll_rates()
                            Else
                                Call set_scroll_rates()
                                Call dsp_map()
                            End If
                            Exit Sub

                        End If

                        If ga = map_out Then
                            ' Zoom out scales zoom_rate directly rather than calling a helper. Two
                            ' taps starting from 1.0 give 1.4 and then 1.96.
                            zoom_rate = zoom_rate * 1.4
                            If map_running Then
                                draw_interrupt = 1
                                Call set_scroll_rates()
                            Else
                                Call set_scroll_rates()
                                Call dsp_map()
                            End If
                            Exit Sub

                        End If

                        ' Cancel clears group_tot(0), map_mode, the entry box and ip. The next
                        ' step depends on control: 35 or 36 switches to control 745 and tab 2, and
                        ' 243 to 245 return to control 1. Neither of these paths redraws the map.
                        ' Every other value returns to control 1 and redraws.
                        If ga = map_cancel Then
                            group_tot(0) = 0
                            map_mode = 0
                            ent_box.Visible = False
                            ip.Enabled = False
                            If control = 35 Or control = 36 Then
                                control = 745
                                taby.SelectedIndex = 2
                                Exit Sub
                            ElseIf control = 243 Or control = 244 Or control = 245 Then
                                control = 1
                                Exit Sub
                            End If
                            control = 1
                            Call dsp_map()


                            Exit Sub
                        End If


                        ' map_mode 20 moves to 21 using dsp_map_extras(0), and 30 moves to 31
                        ' using dsp_map_extras(1). picked_type is cleared in both. confirm runs
                        ' whatever the mode is.
                        If ga = map_ok Then
                            If map_mode = 20 Then
                                Call dsp_map_extras(0)
                                picked_type = False
                                map_mode = 21
                            ElseIf map_mode = 30 Then
                                Call dsp_map_extras(1)
                                picked_type = False
                                map_mode = 31
                            End If
                            Call confirm()
                            Exit Sub
                        End If

                        If ga = map_add_mo Then
                            ' The block runs when either getarune or getaruner returns False. VB's
                            ' Or does not short-circuit, so both are always called. The add is
                            ' then refused via runic(0) unless chk_list(0) returns True. The two
                            ' add buttons below use the same guard.
                            If Not getarune() Or Not getaruner() Then
                                If Not chk_list(0) Then
                                    Call runic(0)
                                    Exit Sub
                                End If
                            End If

                            ' map_mode 3 goes with control 171. The point count is reset and plan
                            ' entities are drawn before the menus.
                            control = 171
                            map_mode = 3
                            group_tot(0) = 0
                            Call dsp_plan_entities(1)
                            Call map_menus()

                            Exit Sub
                        End If

                        If ga = map_add_bl Then
                            If Not getarune() Or Not getaruner() Then
                                If Not chk_list(0) Then
                                    Call runic(0)
                                    Exit Sub
                                End If
                            End If

                            ' map_mode 2 goes with control 121. Unlike modes 1 and 3, this path
                            ' does not call dsp_plan_entities.
                            control = 121
                            map_mode = 2
                            group_tot(0) = 0
                            Call map_menus()

                            Exit Sub
                        End If


                        If ga = map_add Then
                            If Not getarune() Or Not getaruner() Then
                                If Not chk_list(0) Then
                                    Call runic(0)
                                    Exit Sub
                                End If
                            End If

                            ' map_mode 1 goes with control 120. Unlike the other two add paths,
                            ' group_tot(0) is not reset here.
                            control = 120
                            map_mode = 1
                            Call dsp_plan_entities(1)
                            Call map_menus()

                            Exit Sub
                        End If


                        If ga = map_close Then
                            ' Closes the shape by appending a copy of point 0 at index
                            ' group_tot(0). For example, with points 0 to 2 and group_tot(0) = 3,
                            ' point 0 is copied to slot 3 and the total becomes 4, so the last
                            ' point equals the first.
                            group_plot(0, group_tot(0), 0) = group_plot(0, 0, 0)
                            group_plot(0, group_tot(0), 1) = group_plot(0, 0, 1)
                            group_tot(0) = group_tot(0) + 1
                            If map_mode = 20 Then
                                Call dsp_map_extras(0)
                                picked_type = False
                                map_mode = 21
                            End If

                            Call confirm()


                            Exit Sub

                        End If

                        If ga = map_rep Then
                            ' The replace action chooses a mode from the held item. A total of 1
                            ' gives mode 1 (control 79). A larger total gives mode 2 (control 80)
                            ' for "B" or mode 3 (control 81) for "M". These are the same mode
                            ' numbers the three add buttons use. Any other combination does
                            ' nothing.
                            If hold_cur_Total = 1 Then
                                control = 79
                                map_mode = 1
                                Call dsp_plan_entities(1)
                                Call map_menus()

                                Exit Sub
                            End If

                            If hold_cur_Total > 1 And hold_cur_Mxy = "B" Then
                                control = 80
                                map_mode = 2
                                Call map_menus()

                                Exit Sub
                            End If

                            If hold_cur_Total > 1 And hold_cur_Mxy = "M" Then
                                control = 81
                                map_mode = 3
                                Call dsp_plan_entities(1)
                                Call map_menus()

                                Exit Sub
                            End If

                            Exit Sub
                        End If
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' The combo and button focus handlers in this file all pass 0 to got_focus.
    ''' </summary>
    Private Sub br_combo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles br_combo.GotFocus
        Call got_focus(0)
        Exit Sub
    End Sub
    Private Sub den_combo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles den_combo.GotFocus
        Call got_focus(0)
        Exit Sub
    End Sub

    Private Sub cop_but_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cop_but.Click
        Call processit(110, current_tree, pro_file_name, False)
    End Sub

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        Dim myPos As New System.Drawing.Point
        ' The offset of comm_tb_x inside sup_panel, plus sup_panel's own top, gives comm_tb_x's
        ' position within edi_t. Setting AutoScrollPosition to it scrolls that box to the top.
        myPos.Y = sup_panel.Top + comm_tb_x.Top
        myPos.X = 0
        edi_t.AutoScrollPosition = myPos
    End Sub

    Private Sub Button22_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button22.GotFocus
        Call got_focus(0)
    End Sub

    Private Sub mn_cb_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mn_cb.GotFocus
        Call got_focus(0)
    End Sub
    Private Sub load_com_rec_edit()
        ' Resetting cr_changes means a freshly loaded editor starts with no pending edits. Every
        ' move, edit and delete sets it again.
        cr_changes = False
        Dim v1, v2, v3 As Short

        ' These totals are kept because apply_com_rec_edit sizes its old-to-new index maps from them after
        ' entries have been added or deleted.
        hold_org_com_total = com_total
        hold_org_rec_total = rec_total

        ' A total of 0 gives ReDim x(-1), which is an empty array in VB.NET, so the loops below
        ' simply do not run.
        ReDim commy_cbx(com_total - 1)
        ReDim reccy_cbx(rec_total - 1)

        For v1 = 0 To com_total - 1
            commy_cbx(v1) = 0
        Next v1
        For v1 = 0 To rec_total - 1
            reccy_cbx(v1) = 0
        Next v1
        ' The flags are zeroed first. With no trees, every entry is therefore listed without the
        ' "*" mark. With trees, processit(509) runs after the reset and before the lists are built
        ' from commy_cbx and reccy_cbx.
        If total_trees <> 0 Then
            Call processit(509, 0, pro_file_name, False)
        End If

        ' Places the button panel 5 pixels below cds_lb and stacks the hidden edit panel at the
        ' same position. The two are toggled by the edit and cancel buttons.
        comb_pan.Top = cds_lb.Top + cds_lb.Height + 5
        ex_pan.Top = comb_pan.Top
        ex_pan.Visible = False
        If cds_lb.Items.Count <> 0 Then
            cds_lb.Items.Clear()
        End If
        ' v1 runs on across all five panels instead of restarting per section. For example, three
        ' checkboxes in gen and two in base give the base entries the tags [3] and [4]. These are
        ' the positions into commy_cbx that split_index_tag later reads back.
        v1 = 0
        Dim flik As Panel
        ' The slots 0 to 4 follow the panels gen, base, stem, crown and other. show_com_rec_section's section
        ' buttons gbut, rbut, sbut, cbut and obut use the same order.
        For v2 = 0 To 4
            section_lists(0, v2) = New ListBox
            If v2 = 0 Then
                flik = paja_gen
            End If
            If v2 = 1 Then
                flik = paja_base
            End If
            If v2 = 2 Then
                flik = paja_stem
            End If
            If v2 = 3 Then
                flik = paja_crown
            End If
            If v2 = 4 Then
                flik = paja_other
            End If
            For v3 = 0 To flik.Controls.Count - 1
                ' Controls that are neither a Label nor a CheckBox are skipped and get no index.
                If TypeOf flik.Controls(v3) Is Label Then
                    ' Every entry starts with a two-character prefix: "> " for a heading, "* " for
                    ' an entry flagged 1, and "  " otherwise. Later code strips the prefix with
                    ' Right(text, Len - 2).
                    section_lists(0, v2).Items.Add("> " & flik.Controls(v3).Text)
                End If

                If TypeOf flik.Controls(v3) Is CheckBox Then
                    If commy_cbx(v1) = 1 Then
                        section_lists(0, v2).Items.Add("* " & flik.Controls(v3).Text & "  [" & v1 & "]")
                    Else
                        section_lists(0, v2).Items.Add("  " & flik.Controls(v3).Text & "  [" & v1 & "]")
                    End If
                    v1 = v1 + 1
                End If
            Next v3
        Next v2

        ' The recommendation tags restart at 0 because they index reccy_cbx, not commy_cbx.
        v1 = 0
        For v2 = 0 To 4
            section_lists(1, v2) = New ListBox
            If v2 = 0 Then
                flik = kaja_gen
            End If
            If v2 = 1 Then
                flik = kaja_base
            End If
            If v2 = 2 Then
                flik = kaja_stem
            End If
            If v2 = 3 Then
                flik = kaja_crown
            End If
            If v2 = 4 Then
                flik = kaja_other
            End If
            For v3 = 0 To flik.Controls.Count - 1
                If TypeOf flik.Controls(v3) Is Label Then
                    section_lists(1, v2).Items.Add("> " & flik.Controls(v3).Text)
                End If

                If TypeOf flik.Controls(v3) Is CheckBox Then
                    If reccy_cbx(v1) = 1 Then
                        section_lists(1, v2).Items.Add("* " & flik.Controls(v3).Text & "  [" & v1 & "]")
                    Else
                        section_lists(1, v2).Items.Add("  " & flik.Controls(v3).Text & "  [" & v1 & "]")
                    End If
                    v1 = v1 + 1
                End If
            Next v3
        Next v2
        com_returna = 1
        ' The editor opens on comments. curr_section is not reset, so the last viewed section is
        ' shown again.
        com_designar = 1
        Call show_com_rec_section()
    End Sub

    Private Sub show_com_rec_section()
        ' Any com_designar other than 1 gets the recommendation colours. The list shown still
        ' depends on com_designar - 1.
        If com_designar = 1 Then
            mla.BackColor = Color.Yellow
            mla.ForeColor = Color.Black
            mla.Text = "Comments".ToUpper
        Else
            mla.BackColor = Color.Tomato
            mla.ForeColor = Color.White
            mla.Text = "Recommendations".ToUpper
        End If
        comb_pan.BackColor = mla.BackColor
        ex_pan.BackColor = mla.BackColor

        ' All five section buttons take the panel colours first. The current section's button is
        ' then inverted to black on white.
        cbut.BackColor = mla.BackColor
        cbut.ForeColor = mla.ForeColor
        gbut.BackColor = cbut.BackColor
        gbut.ForeColor = cbut.ForeColor
        rbut.BackColor = cbut.BackColor
        rbut.ForeColor = cbut.ForeColor
        sbut.BackColor = cbut.BackColor
        sbut.ForeColor = cbut.ForeColor
        obut.BackColor = cbut.BackColor
        obut.ForeColor = cbut.ForeColor

        If curr_section = 0 Then
            gbut.BackColor = Color.Black
            gbut.ForeColor = Color.White
        End If
        If curr_section = 1 Then
            rbut.BackColor = Color.Black
            rbut.ForeColor = Color.White
        End If
        If curr_section = 2 Then
            sbut.BackColor = Color.Black
            sbut.ForeColor = Color.White
        End If
        If curr_section = 3 Then
            cbut.BackColor = Color.Black
            cbut.ForeColor = Color.White
        End If
        If curr_section = 4 Then
            obut.BackColor = Color.Black
            obut.ForeColor = Color.White
        End If

        If cds_lb.Items.Count <> 0 Then
            cds_lb.Items.Clear()
        End If
        Dim gh As Short

        ' com_designar must be 1 (comments) or 2 (recommendations) when this runs, since it
        ' selects row com_designar - 1 of section_lists.
        If section_lists(com_designar - 1, curr_section).Items.Count = 0 Then Exit Sub
        For gh = 0 To section_lists(com_designar - 1, curr_section).Items.Count - 1
            cds_lb.Items.Add(section_lists(com_designar - 1, curr_section).Items(gh))
        Next gh
        ' Selecting the first entry lets the buttons that need SelectedIndex >= 0 work. An empty
        ' section exits earlier with nothing selected, so even the two insert buttons refuse to
        ' run there.
        If cds_lb.Items.Count <> 0 Then
            cds_lb.SelectedIndex = 0
        End If

    End Sub
    Private Sub apply_com_rec_edit()
        ' com_designar is cleared at the start of the apply.
        com_designar = 0
        Dim v1 As Short
        Dim v2 As Short = 0
        ' These maps are sized from the totals captured in load_com_rec_edit, because the bracket numbers
        ' refer to positions from before editing, not to the current counts.
        ReDim commy_sbz(hold_org_com_total - 1)
        For v1 = 0 To hold_org_com_total - 1
            ' A slot left at -1 marks an original entry that no longer appears in any list, for
            ' example one that was deleted. commy_cbx is ReDim'd without Preserve, so it restarts
            ' as all zeros.
            commy_sbz(v1) = -1
        Next v1
        ReDim commy_cbx(hold_org_com_total - 1)

        ReDim reccy_sbz(hold_org_rec_total - 1)
        For v1 = 0 To hold_org_rec_total - 1
            reccy_sbz(v1) = -1
        Next v1
        ReDim reccy_cbx(hold_org_rec_total - 1)


        ' The count is the items in all five sections plus 4 slots for the "#" separators written
        ' between them. For example, sections of 3, 0, 2, 1 and 0 items give 6 + 4 = 10 slots.
        perm_comm_array_count = section_lists(0, 0).Items.Count + section_lists(0, 1).Items.Count + section_lists(0, 2).Items.Count + section_lists(0, 3).Items.Count + section_lists(0, 4).Items.Count + 4
        perm_recc_array_count = section_lists(1, 0).Items.Count + section_lists(1, 1).Items.Count + section_lists(1, 2).Items.Count + section_lists(1, 3).Items.Count + section_lists(1, 4).Items.Count + 4
        ReDim perm_comm_array(perm_comm_array_count - 1)
        ReDim perm_recc_array(perm_recc_array_count - 1)

        paja_y = 0
        v2 = 0
        Dim v3 As Short
        For v3 = 0 To 4
            If section_lists(0, v3).Items.Count <> 0 Then
                For v1 = 0 To section_lists(0, v3).Items.Count - 1
                    tp = section_lists(0, v3).Items(v1)
                    ' Headings lose their "> " prefix and are stored as ">" plus the trimmed text,
                    ' with no space.
                    If Mid(tp, 1, 1) = ">" Then
                        If Len(tp) > 1 Then
                            tp = Microsoft.VisualBasic.Right(tp, Len(tp) - 2)
                        End If
                        tp = Microsoft.VisualBasic.Trim(tp)

                        perm_comm_array(paja_y) = ">" & tp
                        paja_y = paja_y + 1
                    Else

                        ' The original index maps to v2, the entry's new position among
                        ' non-heading entries counted across all sections. Headings are not
                        ' counted. For example, an entry tagged [5] that is now the third
                        ' non-heading gives commy_sbz(5) = 2. New entries have no tag and map
                        ' nothing.
                        tp = split_index_tag(tp)
                        If edit_orig_index <> -1 Then
                            commy_sbz(edit_orig_index) = v2
                        End If
                        ' The length guard keeps Right from receiving a negative length on a
                        ' one-character string. Stripping the two-character prefix also drops the
                        ' "*" mark, so it is not stored in perm_comm_array.
                        If Len(tp) > 1 Then
                            tp = Microsoft.VisualBasic.Right(tp, Len(tp) - 2)
                        End If
                        tp = Microsoft.VisualBasic.Trim(tp)

                        perm_comm_array(paja_y) = tp
                        paja_y = paja_y + 1
                        v2 = v2 + 1
                    End If
                Next v1
            End If
            ' The separator is written only after sections 0 to 3, so five sections produce
            ' exactly the four "#" lines reserved in the count.
            If v3 < 4 Then
                perm_comm_array(paja_y) = "#"
                paja_y = paja_y + 1
            End If
        Next v3

        ' The recommendation pass restarts both counters and builds perm_recc_array and reccy_sbz
        ' exactly as above.
        paja_y = 0
        v2 = 0

        For v3 = 0 To 4
            If section_lists(1, v3).Items.Count <> 0 Then
                For v1 = 0 To section_lists(1, v3).Items.Count - 1
                    tp = section_lists(1, v3).Items(v1)
                    If Mid(tp, 1, 1) = ">" Then
                        If Len(tp) > 1 Then
                            tp = Microsoft.VisualBasic.Right(tp, Len(tp) - 2)
                        End If
                        tp = Microsoft.VisualBasic.Trim(tp)

                        perm_recc_array(paja_y) = ">" & tp
                        paja_y = paja_y + 1
                    Else

                        tp = split_index_tag(tp)
                        If edit_orig_index <> -1 Then
                            reccy_sbz(edit_orig_index) = v2
                        End If
                        If Len(tp) > 1 Then
                            tp = Microsoft.VisualBasic.Right(tp, Len(tp) - 2)
                        End If
                        tp = Microsoft.VisualBasic.Trim(tp)

                        perm_recc_array(paja_y) = tp
                        paja_y = paja_y + 1
                        v2 = v2 + 1
                    End If
                Next v1
            End If
            If v3 < 4 Then
                perm_recc_array(paja_y) = "#"
                    paja_y = paja_y + 1
            End If
        Next v3
        ' Both flattened arrays and both index maps are complete before these calls, which then
        ' process, save and reload the lists.
        Call processit(951, 0, pro_file_name, False)
        Call save_array_com_rec(True)
        Call loadcb_com_rec(5)
        Call loadcb_com_rec(6)
        Call do_message(4, 12)
    End Sub

    Private Sub Button27_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        ' Index 0 cannot move up, and a move needs at least two entries.
        If cds_lb.SelectedIndex < 0 Then
            Exit Sub
        End If
        If cds_lb.SelectedIndex < 1 Then Exit Sub
        If cds_lb.Items.Count < 2 Then Exit Sub
        cr_changes = True
        ' The swap moves the whole text, index tag included, so apply_com_rec_edit can still find the
        ' entry's original index after reordering.
        tp = cds_lb.Items(cds_lb.SelectedIndex - 1)
        cds_lb.Items(cds_lb.SelectedIndex - 1) = cds_lb.Items(cds_lb.SelectedIndex)
        cds_lb.Items(cds_lb.SelectedIndex) = tp
        ' The selection follows the moved entry, so repeated taps keep moving the same one.
        cds_lb.SelectedIndex = cds_lb.SelectedIndex - 1
        Call update_master()
    End Sub

    Private Sub Button25_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        If cds_lb.SelectedIndex < 0 Then
            Exit Sub
        End If
        ' The last entry cannot move down. As with moving up, the whole tagged text is swapped and
        ' the selection follows it.
        If cds_lb.SelectedIndex >= cds_lb.Items.Count - 1 Then Exit Sub
        If cds_lb.Items.Count < 2 Then Exit Sub
        tp = cds_lb.Items(cds_lb.SelectedIndex + 1)
        cds_lb.Items(cds_lb.SelectedIndex + 1) = cds_lb.Items(cds_lb.SelectedIndex)
        cds_lb.Items(cds_lb.SelectedIndex) = tp
        cds_lb.SelectedIndex = cds_lb.SelectedIndex + 1
        cr_changes = True
        Call update_master()
    End Sub
    ''' <summary>
    ''' cds_lb is the working copy for the shown section. Every edit must be copied back here, or
    ''' switching sections with show_com_rec_section would reload the old section_lists contents.
    ''' </summary>
    Private Sub update_master()
        ' The stored section is cleared before cds_lb is copied in. If cds_lb is empty, for
        ' example after its only entry is deleted, the section is left empty.
        If section_lists(com_designar - 1, curr_section).Items.Count <> 0 Then
            section_lists(com_designar - 1, curr_section).Items.Clear()
        End If
        If cds_lb.Items.Count = 0 Then
            Exit Sub
        End If
        For gp_short = 0 To cds_lb.Items.Count - 1
            section_lists(com_designar - 1, curr_section).Items.Add(cds_lb.Items(gp_short))
        Next gp_short
    End Sub
    ''' <summary>
    ''' This returns the text before the "[" and leaves the number inside the brackets in edit_orig_index as a
    ''' second output. For "  Oak  [12]" it returns "  Oak  " and sets edit_orig_index = 12. With no "[", or
    ''' nothing before it, the text is returned and edit_orig_index stays -1. Scanning stops at the first "]".
    ''' This also overwrites the shared tp.
    ''' </summary>
    Private Function split_index_tag(ByVal vg As String) As String
        edit_orig_index = -1
        tp = ""
        Dim bg As String = ""
        Dim ga As Short
        For ga = 1 To Len(vg)
            If Mid(vg, ga, 1) = "]" Then
                Exit For
            End If
            ' A second "[" before the "]" restarts the split. For example, "a[b[3]" returns "b"
            ' with index 3. Button33 turns typed brackets into spaces, so a stored entry has only
            ' its own tag.
            If Mid(vg, ga, 1) = "[" Then
                bg = tp
                tp = ""
            Else
                tp = tp & Mid(vg, ga, 1)
            End If
        Next
        If bg = "" Then
            bg = tp
        Else
            ' Val reads leading digits and skips spaces, so "[12]" gives 12. A tag with no digits,
            ' such as "[x]", gives 0.
            edit_orig_index = Val(tp)
        End If
        split_index_tag = bg
    End Function
    Private Sub Button29_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        If cds_lb.SelectedIndex < 0 Then
            Exit Sub
        End If
        etb.Text = cds_lb.Items(cds_lb.SelectedIndex)
        edit_is_heading = False
        edit_in_use = False
        ' The heading and in-use flags are recorded here so that Button33 can put back the same
        ' prefix. For other entries, split_index_tag leaves the original index in edit_orig_index for Button33 to
        ' re-append.
        If Mid(etb.Text, 1, 1) = ">" Then
            edit_is_heading = True
        Else
            If Mid(etb.Text, 1, 1) = "*" Then
                edit_in_use = True
            End If
            etb.Text = split_index_tag(etb.Text)
        End If



        ' Removes the two-character prefix "> ", "* " or "  ". For "  Oak  [12]", split_index_tag
        ' has already returned "  Oak  ", so the box shows "Oak  " with its trailing spaces kept.
        etb.Text = Microsoft.VisualBasic.Right(etb.Text, Len(etb.Text) - 2)
        ' edit_source 0 makes Button33 overwrite the selected entry in place. The panels stay
        ' switched until Button33 or cba restores them.
        edit_source = 0
        ex_pan.Visible = True
        cds_lb.Enabled = False
        comb_pan.Visible = False
    End Sub

    Private Sub Button30_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click
        If cds_lb.SelectedIndex < 0 Then
            Exit Sub
        End If
        If cds_lb.Items.Count < 1 Then
            Exit Sub
        End If
        ' An entry marked "*" gets a stronger warning because it is flagged in use.
        If Mid(cds_lb.Items(cds_lb.SelectedIndex), 1, 1) = "*" Then
            If MsgBox("The selected comment/recc is in use by your survey file. Select Yes to continue with the deletion and removal of all linked comments from your file.", vbYesNo, "Delete Comment") = vbNo Then
                Exit Sub
            End If

        Else
            If MsgBox("Select Yes to confirm deletion of this comment/recc.", vbYesNo, "Delete Comment") = vbNo Then
                Exit Sub
            End If

        End If
        cr_changes = True
        ' After a deletion the selection goes to the first entry, not to a neighbour. The deleted
        ' entry's original index gets no mapping, so its slot stays -1 when the edit is applied.
        If cds_lb.Items.Count = 1 Then
            cds_lb.Items.Clear()
            Call update_master()
        Else
            cds_lb.Items.RemoveAt(cds_lb.SelectedIndex)
            If cds_lb.Items.Count <> 0 Then
                cds_lb.SelectedIndex = 0
            End If
            Call update_master()

        End If
    End Sub

    Private Sub Button32_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        If cds_lb.SelectedIndex < 0 Then
            Exit Sub
        End If
        ' A new plain entry uses edit_source 1 with no index tag. A selection is required because
        ' the insert goes at the selected position.
        edit_orig_index = -1
        edit_is_heading = False
        edit_in_use = False
        etb.Text = ""
        edit_source = 1
        ex_pan.Visible = True

        cds_lb.Enabled = False
        comb_pan.Visible = False
    End Sub

    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        If cds_lb.SelectedIndex < 0 Then
            Exit Sub
        End If
        ' Same as the plain insert, but the entry is flagged as a heading and uses edit_source 2.
        edit_orig_index = -1
        edit_is_heading = True
        edit_in_use = False
        etb.Text = ""
        edit_source = 2
        ex_pan.Visible = True
        cds_lb.Enabled = False
        comb_pan.Visible = False
    End Sub

    Private Sub Button33_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        If Microsoft.VisualBasic.Trim(etb.Text) = "" Then
            Exit Sub
        End If
        Dim lja As Short
        ' Brackets typed by the user become spaces, so that split_index_tag only ever sees the index tag
        ' added below.
        For lja = 1 To Len(etb.Text)
            If Mid(etb.Text, lja, 1) = "[" Then
                Mid(etb.Text, lja, 1) = " "
            End If
            If Mid(etb.Text, lja, 1) = "]" Then
                Mid(etb.Text, lja, 1) = " "
            End If
        Next
        If edit_is_heading Then
            etb.Text = "> " & etb.Text
        Else
            If edit_in_use Then
                etb.Text = "* " & etb.Text
            Else
                etb.Text = "  " & etb.Text
            End If

            ' Only edited existing entries keep their tag. New entries have edit_orig_index -1 from Button32
            ' or Button31, so they get none and map nothing on apply.
            If edit_orig_index <> -1 Then
                etb.Text = etb.Text & "  [" & edit_orig_index & "]"
            End If
        End If
        If edit_source = 1 Then
            ' The text is inserted at the selected position, ahead of the selected entry. Sources
            ' 1 and 2 take the same path because the heading or plain prefix was already applied
            ' above.
            cds_lb.Items.Insert(cds_lb.SelectedIndex, etb.Text)
            cds_lb.SelectedIndex = cds_lb.SelectedIndex - 1
        End If
        If edit_source = 2 Then
            cds_lb.Items.Insert(cds_lb.SelectedIndex, etb.Text)
            cds_lb.SelectedIndex = cds_lb.SelectedIndex - 1
        End If
        If edit_source = 0 Then
            ' An edit replaces the selected entry, so its position and original index tag are
            ' kept.
            cds_lb.Items(cds_lb.SelectedIndex) = etb.Text
        End If
        ' Restores the list view and copies cds_lb back into the section before another section
        ' can be shown.
        cr_changes = True
        comb_pan.Visible = True
        cds_lb.Enabled = True
        ex_pan.Visible = False
        Call update_master()
    End Sub

    Private Sub cba_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cba.Click
        ' Cancel discards the typed text and leaves cds_lb and section_lists untouched. Each of
        ' the three opening buttons resets the edit flags it needs.
        etb.Text = ""
        comb_pan.Visible = True
        cds_lb.Enabled = True
        ex_pan.Visible = False
    End Sub

    Private Sub gbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbut.Click
        ' The section numbers 0 to 4 match the section_lists slots built in load_com_rec_edit.
        curr_section = 0
        Call show_com_rec_section()
    End Sub

    Private Sub rbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbut.Click
        curr_section = 1
        Call show_com_rec_section()
    End Sub

    Private Sub sbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbut.Click
        curr_section = 2
        Call show_com_rec_section()
    End Sub

    Private Sub cbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbut.Click
        curr_section = 3
        Call show_com_rec_section()
    End Sub

    Private Sub obut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles obut.Click
        curr_section = 4
        Call show_com_rec_section()
    End Sub

    Private Sub Button40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button40.Click
        ' Switching between comments (1) and recommendations (2) keeps curr_section, so the same
        ' section of the other list is shown.
        com_designar = 1
        Call show_com_rec_section()
    End Sub

    Private Sub Button41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button41.Click
        com_designar = 2
        Call show_com_rec_section()
    End Sub
    Friend Sub insert_namelist(ByVal jigg As String)
        Dim bi_flag As Boolean = False
        Dim cool As Integer
        ' Inserts jigg before the first item that sorts after its trimmed, upper-cased text. For
        ' example, with "ASH" and "OAK", "elm" compares greater than "ASH" and less than "OAK", so
        ' it goes in at index 1. An equal name gives 0 and is placed after the existing one. This
        ' also overwrites the shared tp.
        For cool = 0 To name_lb.Items.Count - 1
            tp = name_lb.Items(cool)
            If StrComp(Trim(jigg).ToUpper, tp.ToUpper, CompareMethod.Text) = -1 Then
                name_lb.Items.Insert(cool, jigg)
                bi_flag = True
                Exit Sub
            End If

        Next
        ' This is reached only when no existing item sorts after jigg, so it is appended at the
        ' end. The stored text is jigg untrimmed.
        If Not bi_flag Then name_lb.Items.Add(jigg)

    End Sub

End Class
