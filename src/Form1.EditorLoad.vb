' Fills the record editor's controls from one record held in column 0 of main_sec.ar, and works
' out a height readout from three text boxes. load_edit clears column 0 and sets defaults. It then
' takes values from plotted data when from is 1, or reloads the record through processit when from
' is 0 and edit_mode is 0, and calls copy_seggy(0, 3) before mapping each field onto combos, check
' boxes and text boxes. ignore_changes is raised around the name and diameter sections, so the
' control updates made here are kept apart from user edits. It ends by refreshing the layout,
' summaries and checked codes, and calling calc_height.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub load_edit(ByVal tree_nam As Int16, ByVal force_mxy As Byte, ByVal from As Byte)

        ' The paste button reflects column 2. Its label joins fields 0 and 1, plus the first six
        ' characters of field 2 when that is longer than five, so "ABCDEFGH" adds " ABCDEF".
        If main_sec.ar(0, 2) = "" Then
            pa_but.Enabled = False : pa_but.Text = ""
        Else
            pa_but.Enabled = True : pa_but.Text = "Paste: " & main_sec.ar(0, 2) & main_sec.ar(1, 2)
            If Len(main_sec.ar(2, 2)) > 5 Then pa_but.Text = pa_but.Text & " " & Mid(main_sec.ar(2, 2), 1, 6)
        End If
        ' The plot buttons follow map_loaded but are always disabled while add_xyp is nonzero.
        plot_but.Enabled = main_sec.map_loaded : plot_but2.Enabled = main_sec.map_loaded : If main_sec.add_xyp <> 0 Then plot_but.Enabled = False : plot_but2.Enabled = False

        ' Every field of column 0 is emptied, so fields the new load does not set cannot keep
        ' values from the previous record.
        For main_sec.gp_short = 0 To main_sec.tot_fields - 1
            main_sec.ar(main_sec.gp_short, 0) = ""
        Next

        ' Set before the load; the record may overwrite it, and get_flag_char reads the flag characters
        ' from it below.
        main_sec.ar(42, 0) = "#####"
        ' Field 27 is only defaulted on a file load: force_mxy 1 gives "B", and any other value
        ' leaves "M".
        If from = 0 Then
            main_sec.ar(27, 0) = "M" 'multiple by default
            If force_mxy = 0 Then main_sec.ar(27, 0) = "M"
            If force_mxy = 1 Then main_sec.ar(27, 0) = "B"
        End If

        mult_com.SelectedIndex = 0 : mult_com2.SelectedIndex = 0

        If from = 1 Then main_sec.copy_seggy(2, 0) 'load the plotted stuff

        ' The record is reloaded only for a file load outside edit mode; otherwise column 0 keeps
        ' what was placed there above.
        If from = 0 AndAlso main_sec.edit_mode = 0 Then main_sec.processit(0, tree_nam, main_sec.pro_file_name, False)

        main_sec.copy_seggy(0, 3)

        ' Any field 27 value other than "M" or "B", including empty, becomes "M", so the mxy_combo
        ' mapping further down only ever meets those two.
        If main_sec.ar(27, 0) = "M" Or main_sec.ar(27, 0) = "B" Then Else main_sec.ar(27, 0) = "M"

        cat_combo.Text = main_sec.ar(8, 0).ToUpper

        age_combo.Text = ""
        ' Age codes map to indices 1 to 6. The raw code is then written back into Text, which also
        ' covers codes not in this list.
        If main_sec.ar(3, 0) = "Y" Then age_combo.SelectedIndex = 1
        If main_sec.ar(3, 0) = "SM" Then age_combo.SelectedIndex = 2
        If main_sec.ar(3, 0) = "EM" Then age_combo.SelectedIndex = 3
        If main_sec.ar(3, 0) = "M" Then age_combo.SelectedIndex = 4
        If main_sec.ar(3, 0) = "OM" Then age_combo.SelectedIndex = 5
        If main_sec.ar(3, 0) = "V" Then age_combo.SelectedIndex = 6

        age_combo.Text = main_sec.ar(3, 0)

        If from <> 0 Then
            tag_tb.Text = ""
        Else
            tag_tb.Text = main_sec.ar(1, 0)
        End If



        'this is the multiple common name part, from box

        ignore_changes = True

        mn_cb.Checked = False

        name_combo.Text = ""
        If name_lib.Items.Count <> 0 Then name_lib.Items.Clear()

        Dim ix As Int16

        ' Field 2 holds comma-separated names, split by hand. "Oak,Ash" gives "Oak" and "Ash".
        ' "Oak," gives only "Oak", while "Oak,," adds an empty entry from the second comma. Any
        ' non-empty field 2 yields at least one item, so Item(0) below exists.
        If main_sec.ar(2, 0) <> "" Then
            Dim gyj As String = ""

            For ix = 1 To Len(main_sec.ar(2, 0))
                If Mid(main_sec.ar(2, 0), ix, 1) = "," Then
                    name_lib.Items.Add(gyj)
                    gyj = ""
                Else
                    gyj = gyj & Mid(main_sec.ar(2, 0), ix, 1)
                End If
            Next

            If gyj <> "" Then name_lib.Items.Add(gyj)

            If name_lib.Items.Count <> 0 Then

                ' Each name is assigned to name_combo. An empty Text afterwards is taken to mean
                ' the name is not known yet, so it is inserted, and names_changed triggers one
                ' save and combo reload after the loop.
                For ix = 0 To name_lib.Items.Count - 1
                    name_combo.Text = ""
                    name_combo.Text = name_lib.Items.Item(ix)
                    If name_combo.Text = "" Then insert_namelist(name_lib.Items.Item(ix)) : main_sec.names_changed = True

                Next
                If main_sec.names_changed = True Then
                    main_sec.save_name_list()
                    load_name_combo(True)
                End If

            End If

            ignore_changes = True

            name_combo.Text = name_lib.Items.Item(0)
        End If

        ' More than one parsed name ticks the multiple-names box.
        If name_lib.Items.Count > 1 Then mn_cb.Checked = True

        Call upd_name_count()

        ignore_changes = False

        ignore_changes = True

        stem_combo.Text = "" : stem_combo.Text = main_sec.ar(9, 0)
        ' A stem value of "SS" in any case, with surrounding spaces ignored, is shown as 1.
        If Trim(stem_combo.Text.ToUpper) = "SS" Then stem_combo.Text = "1"
        If main_sec.get_flag_char(main_sec.ar(42, 0), 1) = "Y" Then dis_cb.Checked = True



        dia_md_cb.Checked = False
        dia_ov_cb.Checked = False
        dia_ur_cb.Checked = False

        dia_combo.Text = ""

        Dim waw As String, yyj As Integer
        ' Character 2 of the flag field picks the diameter kind. Anything other than M, O, U or S
        ' falls back on the stem count: one stem gives "S", and any other count, e.g. "3", gives
        ' "U".
        waw = main_sec.get_flag_char(main_sec.ar(42, 0), 2)

        If waw = "M" Or waw = "O" Or waw = "U" Or waw = "S" Then
        Else
            If Val(stem_combo.Text) = 1 Then
                waw = "S"
            Else
                waw = "U"
            End If
        End If

        yyj = get_mult_dia(True, main_sec.ar(7, 0))

        ' A single diameter goes into dia_combo and the list is cleared, with the U or O flag
        ' ticking its box. Several diameters tick dia_md_cb and leave dia_combo empty.
        If dia_md_lb.Items.Count > 0 Then

            dia_combo.Text = dia_md_lb.Items.Item(0)
            If dia_md_lb.Items.Count > 1 Then
                dia_md_cb.Checked = True
                dia_combo.Text = ""
            Else

                dia_md_lb.Items.Clear()
                If waw = "U" Then dia_ur_cb.Checked = True
                If waw = "O" Then dia_ov_cb.Checked = True

            End If
        End If
        Call upd_diam()
        ignore_changes = False


        lhgt_combo.Text = main_sec.ar(5, 0)


        fsbd_combo.Text = "" : fsb_combo.Text = ""
        ' Field 44 packs an index digit in front of text: "2abc" selects index 2 and shows "abc".
        ' It needs at least two characters. A non-digit first character gives index 0, and an
        ' index beyond the item count is not applied.
        Dim ggs As String = main_sec.ar(44, 0)
        If Len(ggs) > 1 Then
            ix = Val(Mid(ggs, 1, 1))
            fsb_combo.Text = Mid(ggs, 2, Len(ggs) - 1)
            If ix < fsbd_combo.Items.Count Then fsbd_combo.SelectedIndex = ix
        End If

        hgt_combo.Text = main_sec.ar(4, 0)

        uhgt_combo.Text = main_sec.ar(6, 0)

        n_combo.Text = main_sec.ar(10, 0)
        s_combo.Text = main_sec.ar(11, 0)
        e_combo.Text = main_sec.ar(12, 0)
        w_combo.Text = main_sec.ar(13, 0)
        ne_combo.Text = main_sec.ar(14, 0)
        nw_combo.Text = main_sec.ar(15, 0)
        se_combo.Text = main_sec.ar(16, 0)
        sw_combo.Text = main_sec.ar(17, 0)

        un_com.Text = main_sec.ar(18, 0)
        us_com.Text = main_sec.ar(19, 0)
        ue_com.Text = main_sec.ar(20, 0)
        uw_com.Text = main_sec.ar(21, 0)
        une_com.Text = main_sec.ar(22, 0)
        unw_com.Text = main_sec.ar(23, 0)
        use_com.Text = main_sec.ar(24, 0)
        usw_com.Text = main_sec.ar(25, 0)

        ' When a position was picked, field 26 is replaced by "x,y" for mode 1 or by group text
        ' for mode 2, overriding the loaded value.
        If main_sec.add_xyp = 1 Then
            main_sec.ar(26, 0) = main_sec.picked_x & "," & main_sec.picked_y
        End If
        If main_sec.add_xyp = 2 Then main_sec.ar(26, 0) = main_sec.get_grp_text(0)

        typ_combo.SelectedIndex = -1

        ' Type letters T, G, S, M, R, B, W, K, H select items 0 to 8 in that order. Any other
        ' letter leaves no selection, from the reset above.
        If main_sec.ar(0, 0) = "T" Then typ_combo.Text = typ_combo.Items.Item(0)
        If main_sec.ar(0, 0) = "G" Then typ_combo.Text = typ_combo.Items.Item(1)
        If main_sec.ar(0, 0) = "S" Then typ_combo.Text = typ_combo.Items.Item(2)
        If main_sec.ar(0, 0) = "M" Then typ_combo.Text = typ_combo.Items.Item(3)
        If main_sec.ar(0, 0) = "R" Then typ_combo.Text = typ_combo.Items.Item(4)
        If main_sec.ar(0, 0) = "B" Then typ_combo.Text = typ_combo.Items.Item(5)
        If main_sec.ar(0, 0) = "W" Then typ_combo.Text = typ_combo.Items.Item(6)
        If main_sec.ar(0, 0) = "K" Then typ_combo.Text = typ_combo.Items.Item(7)
        If main_sec.ar(0, 0) = "H" Then typ_combo.Text = typ_combo.Items.Item(8)

        ' Only a file load refreshes the multiple/boundary choice and the X/Y boxes. One group
        ' point shows its coordinates, while several show a label chosen by field 27.
        If from = 0 Then
            mxy_combo.SelectedIndex = 0
            If main_sec.ar(27, 0) = "B" Then mxy_combo.SelectedIndex = 1
            If main_sec.ar(27, 0) = "M" Then mxy_combo.SelectedIndex = 0

            main_sec.load_group(1)

            x_tb.Text = ""
            y_tb.Text = ""
            If main_sec.group_tot(1) = 1 Then x_tb.Text = main_sec.group_plot(1, 0, 0) : y_tb.Text = main_sec.group_plot(1, 0, 1)
            If main_sec.group_tot(1) > 1 Then
                If main_sec.ar(27, 0) = "B" Then x_tb.Text = "Boundary Line" : y_tb.Text = "Boundary Line"
                If main_sec.ar(27, 0) = "M" Then x_tb.Text = "Multiple X/Y" : y_tb.Text = "Multiple X/Y"
            End If
        End If

        u1c.Text = main_sec.ar(36, 0)
        u2c.Text = main_sec.ar(37, 0)
        u3c.Text = main_sec.ar(38, 0)
        u4c.Text = main_sec.ar(39, 0)
        u5c.Text = main_sec.ar(40, 0)

        'this is the plating condition
        pc_combo.Text = ""
        ' Codes G, F, P, D map to indices 1 to 4; index 0 is not assigned here.
        If main_sec.ar(28, 0) = "G" Then pc_combo.SelectedIndex = 1
        If main_sec.ar(28, 0) = "F" Then pc_combo.SelectedIndex = 2
        If main_sec.ar(28, 0) = "P" Then pc_combo.SelectedIndex = 3
        If main_sec.ar(28, 0) = "D" Then pc_combo.SelectedIndex = 4

        dis_cb.Checked = False

        If main_sec.get_flag_char(main_sec.ar(42, 0), 1) = "Y" Then dis_cb.Checked = True

        den_combo.Text = ""
        ' Digits "1" to "5" select the same index.
        If main_sec.ar(43, 0) = "1" Then den_combo.SelectedIndex = 1
        If main_sec.ar(43, 0) = "2" Then den_combo.SelectedIndex = 2
        If main_sec.ar(43, 0) = "3" Then den_combo.SelectedIndex = 3
        If main_sec.ar(43, 0) = "4" Then den_combo.SelectedIndex = 4
        If main_sec.ar(43, 0) = "5" Then den_combo.SelectedIndex = 5


        br_combo.Text = ""

        ' Digits "0" to "4" select one index higher, so "0" gives 1.
        If main_sec.ar(41, 0) = "0" Then br_combo.SelectedIndex = 1
        If main_sec.ar(41, 0) = "1" Then br_combo.SelectedIndex = 2
        If main_sec.ar(41, 0) = "2" Then br_combo.SelectedIndex = 3
        If main_sec.ar(41, 0) = "3" Then br_combo.SelectedIndex = 4
        If main_sec.ar(41, 0) = "4" Then br_combo.SelectedIndex = 5


        exp_combo.Text = ""

        If main_sec.ar(29, 0) = "<10" Then exp_combo.SelectedIndex = 1
        If main_sec.ar(29, 0) = "10+" Then exp_combo.SelectedIndex = 2
        If main_sec.ar(29, 0) = "20+" Then exp_combo.SelectedIndex = 3
        If main_sec.ar(29, 0) = "40+" Then exp_combo.SelectedIndex = 4

        tpo_tb.Text = main_sec.ar(30, 0)

        ' Fields 31 to 35 are copied onto main_sec, where the comment and record summary calls
        ' below can read them.
        main_sec.edi_com = main_sec.ar(31, 0)
        main_sec.edi_rec = main_sec.ar(32, 0)
        main_sec.edi_rec_z = main_sec.ar(34, 0)
        main_sec.edi_com_z = main_sec.ar(33, 0)
        main_sec.edi_ale_z = main_sec.ar(35, 0)


        ' Next is available only when the record has a type letter.
        If main_sec.ar(0, 0) = "" Then nxt_but.Enabled = False Else nxt_but.Enabled = True
        layout_editor()
        dsp_com_rec_summary()
        Call load_checked_codes()
        load_com_rec_text()
        Call calc_height()

        ' Focus returns a Boolean, so tp receives "True" or "False".
        main_sec.tp = CStr(typ_combo.Focus())
    End Sub



    ''' <summary>
    ''' Height is tan(angle from aa_tb times one_degree) times the distance in db_tb, plus the
    ''' offset in dc_tb; non-numeric boxes count as 0. If the tangent is 1, with db 10 and dc 1.5,
    ''' the label reads "Tree Hgt: 11.5m" and Str returns " 11.5" with a leading space.
    ''' </summary>
    Private Function calc_height() As String
        Dim waaf As Single

        waaf = Math.Tan(Val(aa_tb.Text) * main_sec.one_degree) * Val(db_tb.Text)

        main_sec.gp_single = waaf + Val(dc_tb.Text)

        dd_lab.Text = "Tree Hgt: " & System.Math.Round(main_sec.gp_single, 1) & "m"
        Return Str(System.Math.Round(main_sec.gp_single, 1))

    End Function


End Class
