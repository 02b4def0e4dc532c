Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Leaving the editor: gathers the editor's controls into the record (column 0, the inverse of
    ''' load_edit), checks the fields the error settings ask for unless Disable is ticked, and
    ''' writes the tree, appending a new one. Returns False, after its message, when a check fails.
    ''' a is True for every caller (check and save).
    ''' </summary>
    Friend Function close_edit(ByVal a As Boolean) As Boolean
        Dim tg As Boolean
        Dim wrote As Boolean = False
        save_com_rec_text()
        save_checked_codes()
        ' A new tree left with no type and nothing entered is not stored.
        If edit_mode = 1 AndAlso get_type_letter() = "" AndAlso chk_edit_has_text() = False Then
            add_xyp = 0
            edit_mode = 0
            Return True
        End If

        ar(0, 0) = get_type_letter()
        ar(1, 0) = Trim(tag_tb.Text)
        ar(2, 0) = String.Join(",", name_lib.Items.Cast(Of Object)())
        ar(3, 0) = Trim(age_combo.Text)
        ar(4, 0) = Trim(hgt_combo.Text)
        ar(5, 0) = Trim(lhgt_combo.Text)
        ar(6, 0) = Trim(uhgt_combo.Text)
        ar(7, 0) = Trim(dia_combo.Text)
        If dia_md_cb.Checked = True Then ar(7, 0) = String.Join(",", dia_md_lb.Items.Cast(Of Object)())
        ar(8, 0) = Trim(cat_combo.Text)
        ar(9, 0) = Trim(stem_combo.Text)
        gp_short = 10
        For Each cb As ComboBox In {n_combo, s_combo, e_combo, w_combo, ne_combo, nw_combo, se_combo, sw_combo, _
                                    un_com, us_com, ue_com, uw_com, une_com, unw_com, use_com, usw_com}
            ar(gp_short, 0) = Trim(cb.Text)
            gp_short += 1
        Next
        ' One point typed or picked is kept as "x,y"; a group or boundary stays as plotted.
        If IsNumeric(x_tb.Text) And IsNumeric(y_tb.Text) Then ar(26, 0) = Trim(x_tb.Text) & "," & Trim(y_tb.Text)
        If Trim(x_tb.Text) = "" And Trim(y_tb.Text) = "" Then ar(26, 0) = ""
        If mxy_combo.SelectedIndex = 1 Then ar(27, 0) = "B" Else ar(27, 0) = "M"
        ar(28, 0) = ""
        If pc_combo.SelectedIndex > 0 Then ar(28, 0) = Mid("GFPD", pc_combo.SelectedIndex, 1)
        ar(29, 0) = ""
        If exp_combo.SelectedIndex > 0 Then ar(29, 0) = exp_combo.Text
        ar(30, 0) = Trim(tpo_tb.Text)
        ar(31, 0) = edi_com
        ar(32, 0) = edi_rec
        ar(33, 0) = edi_com_z
        ar(34, 0) = edi_rec_z
        ar(35, 0) = edi_ale_z
        ar(36, 0) = u1c.Text
        ar(37, 0) = u2c.Text
        ar(38, 0) = u3c.Text
        ar(39, 0) = u4c.Text
        ar(40, 0) = u5c.Text
        ar(41, 0) = ""
        If br_combo.SelectedIndex > 0 Then ar(41, 0) = CStr(br_combo.SelectedIndex - 1)
        tp = "S"
        If dia_ur_cb.Checked = True Then tp = "U"
        If dia_ov_cb.Checked = True Then tp = "O"
        If dia_md_cb.Checked = True Then tp = "M"
        If dis_cb.Checked = True Then tp = "Y" & tp Else tp = "#" & tp
        ar(42, 0) = tp & Mid(ar(42, 0) & "#####", 3, 3)
        ar(43, 0) = ""
        If den_combo.SelectedIndex > 0 Then ar(43, 0) = CStr(den_combo.SelectedIndex)
        ar(44, 0) = ""
        If fsbd_combo.SelectedIndex > 0 Or Trim(fsb_combo.Text) <> "" Then ar(44, 0) = CStr(Math.Max(fsbd_combo.SelectedIndex, 0)) & Trim(fsb_combo.Text)

        If dis_cb.Checked = False Then
            If ar(0, 0) = "" Then
                do_message(3, 22)
                Return False
            End If
            If edi_bad(ar(1, 0), 3, 0) Then Return False
            ' Trees and groups are checked on the fields the editor shows, other types on type and
            ' tag only.
            set_field_shown()
            tg = (ar(0, 0) = "T" Or ar(0, 0) = "G")
            If tg Then
                If pref_tab_np.Checked AndAlso edi_bad(ar(2, 0), 4, 0) Then Return False
                If field_shown(0) AndAlso edi_bad(ar(3, 0), 2, 0) Then Return False
                If field_shown(1) Then
                    If edi_bad(ar(9, 0), 8, 0) Then Return False
                    If ar(9, 0).ToUpper = "MS" And dia_ov_cb.Checked = False Then
                        do_message(2, 4)
                        Return False
                    End If
                    If dia_md_cb.Checked = False AndAlso edi_bad(ar(7, 0), 7, dia_upper_limit) Then Return False
                    If dia_total.Text = "error" And dia_ur_cb.Checked = False Then
                        do_message(2, 3)
                        Return False
                    End If
                End If
                If field_shown(2) AndAlso edi_bad(ar(4, 0), 5, height_upper_limit) Then Return False
                If field_shown(3) AndAlso edi_bad(ar(6, 0), 23, height_upper_limit) Then Return False
                If field_shown(4) Then
                    If ar(5, 0) = "" Then
                        If ar(44, 0) = "" AndAlso edi_bad("", 6, 0) Then Return False
                    ElseIf edi_bad(ar(5, 0), 6, lheight_upper_limit) Then
                        Return False
                    End If
                    If ar(5, 0) <> "" And ar(4, 0) <> "" And Val(ar(4, 0)) <= Val(ar(5, 0)) Then
                        do_message(3, 6)
                        Return False
                    End If
                End If
                If field_shown(5) AndAlso edi_bad(ar(8, 0), 1, 0) Then Return False
                If field_shown(6) AndAlso edi_bad(ar(29, 0), 20, 0) Then Return False
                If field_shown(7) AndAlso edi_bad(ar(28, 0), 19, 0) Then Return False
                If field_shown(8) AndAlso edi_bad(ar(41, 0), 32, 0) Then Return False
                If field_shown(9) AndAlso edi_bad(ar(43, 0), 33, 0) Then Return False
                If field_shown(10) AndAlso edi_bad(ar(30, 0), 21, 0) Then Return False
                For gp_byte = 11 To 15
                    If field_shown(gp_byte) AndAlso edi_bad(ar(25 + gp_byte, 0), 24 + gp_byte, 0) Then Return False
                Next
                ' Crown spreads: N S E W (9-12) and the ultimate ones (24-27) on the NESW panel,
                ' the diagonals (13-16, 28-31) on the NE/SE panel.
                For gp_byte = 0 To 15
                    If field_shown(16 + (gp_byte \ 4) Mod 2) AndAlso edi_bad(ar(10 + gp_byte, 0), If(gp_byte < 8, 9, 16) + gp_byte, crown_upper_limit) Then Return False
                Next
            End If
            If pref_tab_xyp.Checked AndAlso edi_bad(ar(26, 0), 17, 0) Then Return False
        End If

        If edit_mode = 1 Then
            processit(3, total_trees + 1, pro_file_name, False)
            current_tree = total_trees
            wrote = True
        ElseIf compare_seggy(0, 3) = False Then
            processit(3, current_tree, pro_file_name, False)
            wrote = True
        End If
        If wrote Then
            changes = True
            edi_changes = True
            update_map = True
            copy_seggy(0, 3)
            If soe_but.Checked = True Then copy_seggy(0, 2)
            autosave()
        End If
        edit_mode = 0
        add_xyp = 0
        Return True
    End Function

    ''' <summary>
    ''' One field's check on leaving the editor, only where its error setting (field_erra) is on:
    ''' upper 0 asks for text, otherwise a number from 0 to upper. True, after the message, when it
    ''' fails.
    ''' </summary>
    Private Function edi_bad(ByVal stt As String, ByVal anti As Byte, ByVal upper As Integer) As Boolean
        If field_erra(anti) = False Then Return False
        If upper = 0 Then Return chk_text_present(stt, anti)
        If chk_num_chars(stt, anti, 1) Then Return True
        Return chk_num_range(stt, anti, 0, upper)
    End Function

End Class
