' Lays out and colours the record editor, moves preference settings between main_sec and the
' preference controls, and loads stored code strings into the editor's check boxes. layout_editor
' stacks the name panel, gen_panel and the optional sup_panel and xy_pana from top to bottom.
' Inside gen_panel it stacks one row per entry of aft, in aft's order, and calls place_row_buttons
' for each row so the button pairs land beside the second and tenth rows. set_prefs copies
' field_erra, plan_colour and moderation into the preference controls and take_prefs writes them
' back, and the same field_erra flags decide which editor labels layout_editor paints orange.
' load_checked_codes clears the code boxes and then has set_code_boxes apply three code strings in
' turn, using main_sec.gp_short as its loop counter, the same variable place_row_buttons counts
' rows with.
Option Strict Off
Option Explicit On
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Rebuilds the editor layout from the current preference toggles and field order. satop is the
    ''' running top edge for the stacked panels and slog the running top edge for rows inside
    ''' gen_panel. Each placed item moves its cursor down by its height plus a 2-pixel gap, and the
    ''' final values become gen_panel.Height and edit_panel.Height. Calling it again is how a
    ''' changed order or toggle takes effect, because every optional control is hidden first and is
    ''' shown again only if it is placed.
    ''' </summary>
    Private Sub layout_editor()
        'MAIN HOUSEKEEPING
        Dim slog As Short
        Dim cslog As Short
        Dim ded_X As Short
        Dim satop As Short
        ' The stack starts at the name panel's current top whether or not that panel is shown, so
        ' hiding the panel puts gen_panel at this same top.
        satop = name_panel.Top
        ' dia_panel.Height is set here, before the field loop, because the loop moves slog down by
        ' this height when the panel's row is placed. In md mode the panel ends just below
        ' dia_md_lb, otherwise just below stem_combo, with one pixel of margin either way.
        If dia_md_cb.Checked = True Then
            dia_ov_cb.Visible = False
            dia_ur_cb.Visible = False
            dia_panel.Height = dia_md_lb.Top + dia_md_lb.Height + 1
        Else
            dia_ov_cb.Visible = True
            dia_ur_cb.Visible = True
            dia_panel.Height = stem_combo.Top + stem_combo.Height + 1
        End If
        If pref_tab_np.Checked = True Then
            ' With mn_cb checked the panel reaches down past rem_butt. Otherwise it is cut off
            ' just above name_lib, which hides the controls from there down.
            If mn_cb.Checked = True Then
                name_panel.Height = rem_butt.Top + rem_butt.Height + 2
            Else
                name_panel.Height = name_lib.Top - 1
            End If
            name_panel.Visible = True
            ' satop moves past the name panel only when that panel is visible.
            satop = CShort(satop + name_panel.Height + 2)
        Else
            name_panel.Visible = False
        End If
        ' gen_panel.Top must be set before the field loop, because place_row_buttons places its markers at slog
        ' plus gen_panel.Top. A stale Top would put them beside the wrong row.
        gen_panel.Top = satop
        ' Each side button takes the height of the combo it sits beside so that rows stay the same
        ' height. shbut, ehbut and whbut follow n_combo.
        uhgt_but.Height = uhgt_combo.Height
        ncb.Height = n_combo.Height
        phbut.Height = hgt_combo.Height
        lhbut.Height = lhgt_combo.Height
        uhhbut.Height = uhgt_combo.Height
        nhbut.Height = n_combo.Height
        shbut.Height = n_combo.Height
        ehbut.Height = n_combo.Height
        whbut.Height = n_combo.Height

        ' With pref_tab_order checked, the S and E rows trade places by swapping their original
        ' tops, for both the plain and the u-prefixed controls. Labels stay 2 pixels below their
        ' box. org_s_top and org_e_top are only read here, so clearing the toggle restores the
        ' original order.
        If pref_tab_order.Checked = True Then
            s_combo.Top = main_sec.org_e_top
            e_combo.Top = main_sec.org_s_top
            shbut.Top = main_sec.org_e_top
            ehbut.Top = main_sec.org_s_top
            s_lab.Top = main_sec.org_e_top + 2
            e_lab.Top = main_sec.org_s_top + 2
            us_com.Top = main_sec.org_e_top
            ue_com.Top = main_sec.org_s_top
            us_lab.Top = main_sec.org_e_top + 2
            ue_lab.Top = main_sec.org_s_top + 2
        Else
            s_combo.Top = main_sec.org_s_top
            e_combo.Top = main_sec.org_e_top
            shbut.Top = main_sec.org_s_top
            ehbut.Top = main_sec.org_e_top
            s_lab.Top = main_sec.org_s_top + 2
            e_lab.Top = main_sec.org_e_top + 2
            us_com.Top = main_sec.org_s_top
            ue_com.Top = main_sec.org_e_top
            us_lab.Top = main_sec.org_s_top + 2
            ue_lab.Top = main_sec.org_e_top + 2

        End If

        ' cslog is the step for a row holding a single control: the combo height plus a 2-pixel
        ' gap. For example, a height of 21 gives 23, so rows start at 5, 28, 51 and so on.
        cslog = CShort(age_combo.Height + 2)
        slog = 5
        ' Every optional row, panel and button pair is hidden first, so only fields listed in aft
        ' end up visible. A field left out of aft stays hidden at its old position.
        age_combo.Visible = False
        age_lab.Visible = False
        dia_panel.Visible = False
        lwr_panal.Visible = False
        hgt_combo.Visible = False
        hgt_lab.Visible = False
        phbut.Visible = False
        uhgt_combo.Visible = False
        uh_lab.Visible = False
        uhgt_but.Visible = False
        uhhbut.Visible = False

        cat_combo.Visible = False
        cat_lab.Visible = False
        pc_combo.Visible = False
        pc_lab.Visible = False
        exp_combo.Visible = False
        le_lab.Visible = False
        br_combo.Visible = False
        br_lab.Visible = False
        den_combo.Visible = False
        den_lab.Visible = False
        tpo_tb.Visible = False
        tpo_lab.Visible = False
        u1c.Visible = False
        u1l.Visible = False
        u2c.Visible = False
        u2l.Visible = False
        u3c.Visible = False
        u3l.Visible = False
        u4c.Visible = False
        u4l.Visible = False
        u5c.Visible = False
        u5l.Visible = False
        nesw_panel.Visible = False
        nesenw_panel.Visible = False
        abg.Visible = False
        aby.Visible = False
        ubut.Visible = False
        abg2.Visible = False
        aby2.Visible = False
        ubut2.Visible = False
        xy_pana.Visible = False
        sup_panel.Visible = False
        ' place_row_buttons counts up from this value. load_checked_codes also uses gp_short as its loop counter, so
        ' this reset must come before the first place_row_buttons call.
        main_sec.gp_short = 0
        If aft.Items.Count <> 0 Then
            ' aft gives the order of rows, and each entry is tested against the fixed afs
            ' positions 0 to 17, each of which maps to one control group. afs must hold at least
            ' 18 items or Item throws. A field listed twice in aft is moved to its later slot, and
            ' because slog has already advanced, an empty gap is left at the earlier slot.
            For ded_X = 0 To aft.Items.Count - 1 Step 1

                If afs.Items.Item(0) = aft.Items.Item(ded_X) Then
                    ' Labels sit one pixel below their combo's top so the text lines up with the
                    ' box.
                    age_combo.Top = slog
                    age_lab.Top = slog + 1
                    age_combo.Visible = True
                    age_lab.Visible = True
                    place_row_buttons(slog)
                    slog = slog + cslog
                End If
                ' Panel rows move slog down by the panel's real height instead of cslog, so the
                ' dia_md_cb choice above changes how far later rows shift.
                If afs.Items.Item(1) = aft.Items.Item(ded_X) Then
                    dia_panel.Top = slog
                    dia_panel.Visible = True
                    place_row_buttons(slog)
                    slog = CShort(slog + dia_panel.Height + 2)
                End If
                If afs.Items.Item(2) = aft.Items.Item(ded_X) Then
                    ' The height rows also put their side buttons at the row's top. The U-height
                    ' row below has two such buttons.
                    hgt_combo.Top = slog
                    hgt_lab.Top = slog + 1
                    phbut.Top = slog
                    hgt_combo.Visible = True
                    hgt_lab.Visible = True
                    phbut.Visible = True
                    place_row_buttons(slog)
                    slog = slog + cslog
                End If
                If afs.Items.Item(3) = aft.Items.Item(ded_X) Then
                    uhgt_combo.Top = slog
                    uh_lab.Top = slog + 1
                    uhgt_but.Top = slog
                    uhhbut.Top = slog

                    uhgt_combo.Visible = True
                    uh_lab.Visible = True
                    uhgt_but.Visible = True
                    uhhbut.Visible = True
                    place_row_buttons(slog)
                    slog = slog + cslog
                End If
                ' lwr_panal keeps whatever height it already has. This method never sets it,
                ' unlike dia_panel's.
                If afs.Items.Item(4) = aft.Items.Item(ded_X) Then
                    lwr_panal.Top = slog
                    lwr_panal.Visible = True
                    place_row_buttons(slog)
                    slog = CShort(slog + lwr_panal.Height + 2)
                End If
                If afs.Items.Item(5) = aft.Items.Item(ded_X) Then
                    cat_combo.Top = slog
                    cat_lab.Top = slog + 1
                    cat_combo.Visible = True
                    cat_lab.Visible = True
                    place_row_buttons(slog)
                    slog = slog + cslog
                End If
                If afs.Items.Item(6) = aft.Items.Item(ded_X) Then
                    exp_combo.Top = slog
                    le_lab.Top = slog + 1
                    exp_combo.Visible = True
                    le_lab.Visible = True
                    place_row_buttons(slog)
                    slog = slog + cslog
                End If
                If afs.Items.Item(7) = aft.Items.Item(ded_X) Then
                    pc_combo.Top = slog
                    pc_lab.Top = slog + 1
                    pc_combo.Visible = True
                    pc_lab.Visible = True
                    place_row_buttons(slog)
                    slog = slog + cslog
                End If
                If afs.Items.Item(8) = aft.Items.Item(ded_X) Then
                    br_combo.Top = slog
                    br_lab.Top = slog + 1
                    br_combo.Visible = True
                    br_lab.Visible = True
                    place_row_buttons(slog)
                    slog = slog + cslog
                End If
                If afs.Items.Item(9) = aft.Items.Item(ded_X) Then
                    den_combo.Top = slog
                    den_lab.Top = slog + 1
                    den_combo.Visible = True
                    den_lab.Visible = True
                    place_row_buttons(slog)
                    slog = slog + cslog
                End If
                If afs.Items.Item(10) = aft.Items.Item(ded_X) Then
                    tpo_tb.Top = slog
                    tpo_lab.Top = slog + 1 + 2 'v hsig. af 2 nodig om alligning tbox tov la te krijgen
                    tpo_tb.Visible = True
                    tpo_lab.Visible = True
                    place_row_buttons(slog)
                    slog = slog + cslog
                End If
                If afs.Items.Item(11) = aft.Items.Item(ded_X) Then
                    u1c.Top = slog
                    u1l.Top = slog + 1
                    u1c.Visible = True
                    u1l.Visible = True
                    place_row_buttons(slog)
                    slog = slog + cslog
                End If
                If afs.Items.Item(12) = aft.Items.Item(ded_X) Then
                    u2c.Top = slog
                    u2l.Top = slog + 1
                    u2c.Visible = True
                    u2l.Visible = True
                    place_row_buttons(slog)
                    slog = slog + cslog
                End If
                If afs.Items.Item(13) = aft.Items.Item(ded_X) Then
                    u3c.Top = slog
                    u3l.Top = slog + 1
                    u3c.Visible = True
                    u3l.Visible = True
                    place_row_buttons(slog)
                    slog = slog + cslog
                End If
                If afs.Items.Item(14) = aft.Items.Item(ded_X) Then
                    u4c.Top = slog
                    u4l.Top = slog + 1
                    u4c.Visible = True
                    u4l.Visible = True
                    place_row_buttons(slog)
                    slog = slog + cslog
                End If
                If afs.Items.Item(15) = aft.Items.Item(ded_X) Then
                    u5c.Top = slog
                    u5l.Top = slog + 1
                    u5c.Visible = True
                    u5l.Visible = True
                    place_row_buttons(slog)
                    slog = slog + cslog
                End If
                ' The two compass panels do not call place_row_buttons, so they never count toward the marker
                ' rows.
                If afs.Items.Item(16) = aft.Items.Item(ded_X) Then
                    nesw_panel.Top = slog
                    nesw_panel.Visible = True
                    slog = CShort(slog + nesw_panel.Height + 2)
                End If
                ' Like nesw_panel, this panel is placed without advancing the place_row_buttons
                ' count, so the abg and abg2 pairs skip past it.
                If afs.Items.Item(17) = aft.Items.Item(ded_X) Then
                    nesenw_panel.Visible = True
                    nesenw_panel.Top = slog
                    slog = CShort(slog + nesenw_panel.Height + 2)
                End If
            Next

        End If
        ' gen_panel ends one pixel below the last row's gap. For example, three single rows with
        ' cslog 23 end at slog 74 and give a height of 75. An empty aft gives a height of 6.
        gen_panel.Height = slog + 1
        satop = CShort(satop + gen_panel.Height + 2)
        ' sup_panel and then xy_pana follow gen_panel in that fixed order, and each adds its
        ' height plus 2 only when its toggle is on. They were hidden earlier, so an unchecked
        ' toggle leaves the panel hidden.
        If pref_tab_cp.Checked = True Then
            sup_panel.Top = satop
            satop = CShort(satop + sup_panel.Height + 2)
            sup_panel.Visible = True
        End If
        If pref_tab_xyp.Checked = True Then
            xy_pana.Top = satop
            satop = CShort(satop + xy_pana.Height + 2)
            xy_pana.Visible = True
        End If
        ' edit_panel grows or shrinks to fit everything that was stacked, with 2 pixels to spare.
        edit_panel.Height = satop + 2
        ' Every label goes back to black first, so a label painted orange on an earlier call turns
        ' black again once its field_erra flag is True.
        s_lab.ForeColor = Color.Black
        un_lab.ForeColor = Color.Black
        us_lab.ForeColor = Color.Black
        ue_lab.ForeColor = Color.Black
        uw_lab.ForeColor = Color.Black
        une_lab.ForeColor = Color.Black
        unw_lab.ForeColor = Color.Black
        use_lab.ForeColor = Color.Black
        usw_lab.ForeColor = Color.Black
        se_lab.ForeColor = Color.Black
        sw_lab.ForeColor = Color.Black
        ne_lab.ForeColor = Color.Black
        nw_lab.ForeColor = Color.Black
        tpo_lab.ForeColor = Color.Black
        x_lab.ForeColor = Color.Black
        y_lab.ForeColor = Color.Black
        br_lab.ForeColor = Color.Black
        den_lab.ForeColor = Color.Black
        uh_lab.ForeColor = Color.Black
        l_lab.ForeColor = Color.Black
        e_lab.ForeColor = Color.Black
        w_lab.ForeColor = Color.Black
        n_lab.ForeColor = Color.Black
        name_lab.ForeColor = Color.Black
        age_lab.ForeColor = Color.Black
        dia_lab.ForeColor = Color.Black
        st_lab.ForeColor = Color.Black
        hgt_lab.ForeColor = Color.Black
        cat_lab.ForeColor = Color.Black
        pc_lab.ForeColor = Color.Black
        le_lab.ForeColor = Color.Black
        u1l.ForeColor = Color.Black
        u2l.ForeColor = Color.Black
        u3l.ForeColor = Color.Black
        u4l.ForeColor = Color.Black
        u5l.ForeColor = Color.Black
        ' A label turns orange when its field_erra flag is False. The indices match the rb boxes
        ' in set_prefs. Grouped flags are read by their first index only: index 10 colours s, e
        ' and w, and 17 colours both x and y, which take_prefs keeps equal to 11 and 12 and to 18.
        If main_sec.field_erra(35) = False Then
            u1l.ForeColor = Color.Orange
        End If
        If main_sec.field_erra(36) = False Then
            u2l.ForeColor = Color.Orange
        End If
        If main_sec.field_erra(37) = False Then
            u3l.ForeColor = Color.Orange
        End If
        If main_sec.field_erra(38) = False Then
            u4l.ForeColor = Color.Orange
        End If
        If main_sec.field_erra(39) = False Then
            u5l.ForeColor = Color.Orange
        End If
        If main_sec.field_erra(32) = False Then
            br_lab.ForeColor = Color.Orange
        End If
        If main_sec.field_erra(33) = False Then
            den_lab.ForeColor = Color.Orange
        End If
        If main_sec.field_erra(6) = False Then
            l_lab.ForeColor = Color.Orange
        End If
        If main_sec.field_erra(21) = False Then
            tpo_lab.ForeColor = Color.Orange
        End If
        If main_sec.field_erra(17) = False Then
            x_lab.ForeColor = Color.Orange
        End If
        If main_sec.field_erra(17) = False Then
            y_lab.ForeColor = Color.Orange
        End If
        ' n_lab has its own index 9, while the s, e and w labels share index 10.
        If main_sec.field_erra(10) = False Then
            s_lab.ForeColor = Color.Orange
            e_lab.ForeColor = Color.Orange
            w_lab.ForeColor = Color.Orange
        End If
        If main_sec.field_erra(13) = False Then
            se_lab.ForeColor = Color.Orange
            sw_lab.ForeColor = Color.Orange
            ne_lab.ForeColor = Color.Orange
            nw_lab.ForeColor = Color.Orange
        End If
        If main_sec.field_erra(24) = False Then
            un_lab.ForeColor = Color.Orange
            us_lab.ForeColor = Color.Orange
            ue_lab.ForeColor = Color.Orange
            uw_lab.ForeColor = Color.Orange
        End If
        If main_sec.field_erra(28) = False Then
            une_lab.ForeColor = Color.Orange
            unw_lab.ForeColor = Color.Orange
            use_lab.ForeColor = Color.Orange
            usw_lab.ForeColor = Color.Orange
        End If

        If main_sec.field_erra(23) = False Then
            uh_lab.ForeColor = Color.Orange
        End If
        If main_sec.field_erra(9) = False Then
            n_lab.ForeColor = Color.Orange
        End If
        If main_sec.field_erra(4) = False Then
            name_lab.ForeColor = Color.Orange
        End If
        If main_sec.field_erra(2) = False Then
            age_lab.ForeColor = Color.Orange
        End If

        If main_sec.field_erra(7) = False Then
            dia_lab.ForeColor = Color.Orange
        End If
        If main_sec.field_erra(8) = False Then
            st_lab.ForeColor = Color.Orange
        End If
        If main_sec.field_erra(5) = False Then
            hgt_lab.ForeColor = Color.Orange
        End If
        If main_sec.field_erra(1) = False Then
            cat_lab.ForeColor = Color.Orange
        End If
        If main_sec.field_erra(19) = False Then
            pc_lab.ForeColor = Color.Orange
        End If
        If main_sec.field_erra(20) = False Then
            le_lab.ForeColor = Color.Orange
        End If
    End Sub
    ''' <summary>
    ''' Counts placed rows through main_sec.gp_short, places the abg and aby pair beside the second
    ''' row and the abg2 and aby2 pair beside the tenth. slog is measured from gen_panel's top edge,
    ''' so gen_panel.Top is added to line the buttons up with the row. aby sits 2 pixels below abg.
    ''' With fewer than two rows, or fewer than ten, the matching pair keeps the hidden state
    ''' layout_editor gave it.
    ''' </summary>
    Private Sub place_row_buttons(ByVal slog As Short)
        'sort of a progress/index creater..
        main_sec.gp_short = CShort(main_sec.gp_short + 1)
        If main_sec.gp_short = 2 Then
            abg.Top = slog + gen_panel.Top
            aby.Top = abg.Height + abg.Top + 2
            abg.Left = 2
            aby.Left = 2
            abg.Visible = True
            aby.Visible = True
        End If
        If main_sec.gp_short = 10 Then
            abg2.Top = slog + gen_panel.Top
            aby2.Top = abg2.Height + abg2.Top + 2
            abg2.Left = 2
            aby2.Left = 2
            abg2.Visible = True
            aby2.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Returns False after showing message 3,21 through main_sec.do_message when lat_tb is empty or
    ''' holds only spaces. Because of Trim, a box containing only spaces counts as empty.
    ''' </summary>
    Private Function chk_latin_name() As Boolean
        If Trim(lat_tb.Text) = "" Then
            main_sec.do_message(3, 21)
            chk_latin_name = False
            Exit Function
        End If
        chk_latin_name = True
    End Function
    ''' <summary>
    ''' Empties lat_tb and comm_tb, then calls place_name_panel so the name panel is laid out again
    ''' after the change.
    ''' </summary>
    Private Sub clear_name_boxes()
        lat_tb.Text = ""
        comm_tb.Text = ""
        place_name_panel()
    End Sub
    ''' <summary>
    ''' Fills the preference controls from main_sec. Each rb box shows one field_erra flag, and
    ''' map_cok and catti show plan_colour and moderation as list indices, so these values must be
    ''' valid indices for those lists. Grouped flags are read from their first index only (10, 13,
    ''' 17, 24, 28). That works because take_prefs writes a whole group from one box.
    ''' </summary>
    Private Sub set_prefs()
        ' um1 to um3 take their captions from u1 to u3 here and again in take_prefs.
        um1.Text = u1.Text
        um2.Text = u2.Text
        um3.Text = u3.Text
        rb1.Checked = main_sec.field_erra(6)
        rb2.Checked = main_sec.field_erra(10)
        rb3.Checked = main_sec.field_erra(13)
        rb5.Checked = main_sec.field_erra(17)
        rb4.Checked = main_sec.field_erra(21)
        rb6.Checked = main_sec.field_erra(23)
        rb7.Checked = main_sec.field_erra(24)
        rb8.Checked = main_sec.field_erra(28)
        rb9.Checked = main_sec.field_erra(32)
        rb10.Checked = main_sec.field_erra(33)
        rb20.Checked = main_sec.field_erra(4)
        rb21.Checked = main_sec.field_erra(9)
        rb22.Checked = main_sec.field_erra(2)
        rb23.Checked = main_sec.field_erra(7)
        rb24.Checked = main_sec.field_erra(8)
        rb25.Checked = main_sec.field_erra(5)
        rb26.Checked = main_sec.field_erra(1)
        rb27.Checked = main_sec.field_erra(19)
        rb28.Checked = main_sec.field_erra(20)
        rb29.Checked = main_sec.field_erra(35)
        rb30.Checked = main_sec.field_erra(36)
        rb31.Checked = main_sec.field_erra(37)
        rb32.Checked = main_sec.field_erra(38)
        rb33.Checked = main_sec.field_erra(39)
        map_cok.SelectedIndex = main_sec.plan_colour
        catti.SelectedIndex = main_sec.moderation

        ' load_flag_texts runs last, after the um captions and flags are in place.
        load_flag_texts()
    End Sub
    ''' <summary>
    ''' The reverse of set_prefs: writes the rb boxes, map_cok and catti back into main_sec, reloads
    ''' the flag texts and then calls processit.
    ''' </summary>
    Private Sub take_prefs()
        Dim ridner As Boolean = False
        Dim qp As String
        ' cat_combo's text is taken before load_cat_combo reloads the list. When a record is being
        ' edited (from_edit not 0), it is put back afterwards.
        qp = cat_combo.Text
        ' The list reload and the warning run only when the mode really changed, and the warning
        ' appears only when total_trees is not 0.
        If main_sec.moderation <> catti.SelectedIndex Then
            main_sec.moderation = catti.SelectedIndex
            load_cat_combo()
            If main_sec.total_trees <> 0 Then
                MsgBox("Changing the Category Mode may result in any existing category selections being incorrectly defined.", MsgBoxStyle.Exclamation, "Warning")
            End If
            If from_edit <> 0 Then
                cat_combo.Text = qp
            End If
        End If
        um1.Text = u1.Text
        um2.Text = u2.Text
        um3.Text = u3.Text
        main_sec.field_erra(4) = rb20.Checked
        main_sec.field_erra(9) = rb21.Checked
        main_sec.field_erra(2) = rb22.Checked
        main_sec.field_erra(7) = rb23.Checked
        main_sec.field_erra(8) = rb24.Checked
        main_sec.field_erra(5) = rb25.Checked
        main_sec.field_erra(1) = rb26.Checked
        main_sec.field_erra(19) = rb27.Checked
        main_sec.field_erra(20) = rb28.Checked
        ' Some boxes set several flags: rb2 sets 10 to 12, rb3 sets 13 to 16, rb5 sets 17 and 18,
        ' rb7 sets 24 to 27 and rb8 sets 28 to 31. Writing them together keeps each group equal,
        ' which set_prefs and layout_editor rely on when they read only the first index.
        main_sec.field_erra(6) = rb1.Checked
        main_sec.field_erra(10) = rb2.Checked
        main_sec.field_erra(11) = rb2.Checked
        main_sec.field_erra(12) = rb2.Checked
        main_sec.field_erra(13) = rb3.Checked
        main_sec.field_erra(14) = rb3.Checked
        main_sec.field_erra(15) = rb3.Checked
        main_sec.field_erra(16) = rb3.Checked
        main_sec.field_erra(17) = rb5.Checked
        main_sec.field_erra(18) = rb5.Checked
        main_sec.field_erra(21) = rb4.Checked
        main_sec.field_erra(23) = rb6.Checked
        main_sec.field_erra(24) = rb7.Checked
        main_sec.field_erra(25) = rb7.Checked
        main_sec.field_erra(26) = rb7.Checked
        main_sec.field_erra(27) = rb7.Checked
        main_sec.field_erra(28) = rb8.Checked
        main_sec.field_erra(29) = rb8.Checked
        main_sec.field_erra(30) = rb8.Checked
        main_sec.field_erra(31) = rb8.Checked
        main_sec.field_erra(32) = rb9.Checked
        main_sec.field_erra(33) = rb10.Checked
        main_sec.field_erra(35) = rb29.Checked
        main_sec.field_erra(36) = rb30.Checked
        main_sec.field_erra(37) = rb31.Checked
        main_sec.field_erra(38) = rb32.Checked
        main_sec.field_erra(39) = rb33.Checked
        ' plan_colour takes the selected index directly, so with nothing selected in map_cok it
        ' becomes -1.
        main_sec.plan_colour = map_cok.SelectedIndex
        load_flag_texts()
        ' This runs last, so it sees the updated field_erra and plan_colour.
        main_sec.processit(39, 0, main_sec.pro_file_name, False)
    End Sub

    ''' <summary>
    ''' Clears every comment, recommendation and alert box first. set_code_boxes only ever sets states, so
    ''' without this, states from the previously edited record would remain. Empty strings leave
    ''' everything unchecked.
    ''' </summary>
    Private Sub load_checked_codes()
        ' gp_short is the loop variable, so after the second loop it holds rec_total. When
        ' com_total or rec_total is 0, the matching loop body does not run. commy_cb and reccy_cb
        ' must each hold at least as many entries as their total.
        For main_sec.gp_short = 0 To main_sec.com_total - 1
            main_sec.commy_cb(main_sec.gp_short).Checked = False
        Next
        For main_sec.gp_short = 0 To main_sec.rec_total - 1
            main_sec.reccy_cb(main_sec.gp_short).Checked = False
        Next
        acb1.CheckState = CheckState.Unchecked
        acb2.CheckState = CheckState.Unchecked
        acb3.CheckState = CheckState.Unchecked
        acb4.CheckState = CheckState.Unchecked
        acb5.CheckState = CheckState.Unchecked
        acb6.CheckState = CheckState.Unchecked
        acb7.CheckState = CheckState.Unchecked
        acb8.CheckState = CheckState.Unchecked
        acb9.CheckState = CheckState.Unchecked
        acb10.CheckState = CheckState.Unchecked
        acb11.CheckState = CheckState.Unchecked
        acb12.CheckState = CheckState.Unchecked
        ' orpr and orpr_tb are cleared here because set_code_boxes can only set orpr to Checked,
        ' never back to Unchecked.
        orpr.CheckState = CheckState.Unchecked
        orpr_tb.Text = ""
        ' um1 to um3 are check boxes as well, driven by flag_def 8 to 10 in set_code_boxes.
        um1.CheckState = CheckState.Unchecked
        um2.CheckState = CheckState.Unchecked
        um3.CheckState = CheckState.Unchecked

        ' The order edi_com_z, edi_rec_z, edi_ale_z matters for orpr_tb, which each non-empty
        ' string overwrites. It also matters for a box one string marks 1 and a later one marks 2,
        ' because the later call wins.
        set_code_boxes(main_sec.edi_com_z, 0)
        set_code_boxes(main_sec.edi_rec_z, 1)
        set_code_boxes(main_sec.edi_ale_z, 2)
    End Sub
    ''' <summary>
    ''' parse_codes fills flag_def, flag_orpr and flag_orpr_text from jaz, and the boxes are then
    ''' set from those values. A value of 1 gives Checked, 2 gives Indeterminate, and any other
    ''' value leaves the box unchanged. Since nothing is cleared here, states from the three calls
    ''' accumulate.
    ''' </summary>
    Private Sub set_code_boxes(ByVal jaz As String, ByVal voodoo As Byte)
        ' parse_codes runs even when jaz is empty, but its results are then ignored, so an empty
        ' string changes no box and leaves orpr_tb as it was.
        main_sec.parse_codes(jaz, voodoo)
        If jaz <> "" Then
            If main_sec.flag_orpr = 1 Then orpr.CheckState = CheckState.Checked
            ' orpr_tb is overwritten on every non-empty string, even when flag_orpr is not 1.
            orpr_tb.Text = main_sec.flag_orpr_text
            ' flag_def 0 to 7 drive acb1 to acb8, 8 to 10 drive um1 to um3, and 11 to 14 drive
            ' acb9 to acb12.
            If main_sec.flag_def(0) = 1 Then acb1.CheckState = CheckState.Checked
            If main_sec.flag_def(1) = 1 Then acb2.CheckState = CheckState.Checked
            If main_sec.flag_def(2) = 1 Then acb3.CheckState = CheckState.Checked
            If main_sec.flag_def(3) = 1 Then acb4.CheckState = CheckState.Checked
            If main_sec.flag_def(4) = 1 Then acb5.CheckState = CheckState.Checked
            If main_sec.flag_def(5) = 1 Then acb6.CheckState = CheckState.Checked
            If main_sec.flag_def(6) = 1 Then acb7.CheckState = CheckState.Checked
            If main_sec.flag_def(7) = 1 Then acb8.CheckState = CheckState.Checked
            If main_sec.flag_def(8) = 1 Then um1.CheckState = CheckState.Checked
            If main_sec.flag_def(9) = 1 Then um2.CheckState = CheckState.Checked
            If main_sec.flag_def(10) = 1 Then um3.CheckState = CheckState.Checked
            If main_sec.flag_def(11) = 1 Then acb9.CheckState = CheckState.Checked
            If main_sec.flag_def(12) = 1 Then acb10.CheckState = CheckState.Checked
            If main_sec.flag_def(13) = 1 Then acb11.CheckState = CheckState.Checked
            If main_sec.flag_def(14) = 1 Then acb12.CheckState = CheckState.Checked
            ' Within one call an index holds a single value, so the Checked and Indeterminate
            ' passes never clash. Across calls, flag_def(0) of 1 from edi_com_z and then 2 from
            ' edi_rec_z leaves acb1 Indeterminate, and a later 0 from edi_ale_z does not change
            ' it.
            If main_sec.flag_def(0) = 2 Then acb1.CheckState = CheckState.Indeterminate
            If main_sec.flag_def(1) = 2 Then acb2.CheckState = CheckState.Indeterminate
            If main_sec.flag_def(2) = 2 Then acb3.CheckState = CheckState.Indeterminate
            If main_sec.flag_def(3) = 2 Then acb4.CheckState = CheckState.Indeterminate
            If main_sec.flag_def(4) = 2 Then acb5.CheckState = CheckState.Indeterminate
            If main_sec.flag_def(5) = 2 Then acb6.CheckState = CheckState.Indeterminate
            If main_sec.flag_def(6) = 2 Then acb7.CheckState = CheckState.Indeterminate
            If main_sec.flag_def(7) = 2 Then acb8.CheckState = CheckState.Indeterminate
            If main_sec.flag_def(8) = 2 Then um1.CheckState = CheckState.Indeterminate
            If main_sec.flag_def(9) = 2 Then um2.CheckState = CheckState.Indeterminate
            If main_sec.flag_def(10) = 2 Then um3.CheckState = CheckState.Indeterminate
            If main_sec.flag_def(11) = 2 Then acb9.CheckState = CheckState.Indeterminate
            If main_sec.flag_def(12) = 2 Then acb10.CheckState = CheckState.Indeterminate
            If main_sec.flag_def(13) = 2 Then acb11.CheckState = CheckState.Indeterminate
            If main_sec.flag_def(14) = 2 Then acb12.CheckState = CheckState.Indeterminate
        End If
    End Sub


End Class
