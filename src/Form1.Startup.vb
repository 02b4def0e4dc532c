' Sets up the main form when it loads and tears down its working files when it closes. Form1_Load
' calls startup, which builds every data-file path from sys_dir, resets lists, combos and drawing
' surfaces, and closes the form if the data folder is absent. It then copies any missing working
' file from its source copy, loads the comment, recommendation and name lists, and offers to
' reopen a leftover survey. set_default_prefs and apply_user_labels keep field_txt, radio captions
' and list entries in step with the user label boxes. On closing, names and preferences are saved
' before chk_changes can cancel; after closing, temporary files are deleted.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once from Form1_Load. Paths are assigned before any load routine runs, because
    ''' loadarray_com_rec, load_name_list and the restore check all open files through these fields.
    ''' </summary>
    Private Sub startup()
        ent_box.Visible = False
        org_s_top = s_combo.Top
        org_e_top = e_combo.Top
        clr_user_circles()
        therune = False
        plan_colour = 1
        ' Every path below is sys_dir plus a file name, so sys_dir must end with the separator;
        ' the folder test further down removes that last character.
        sys_dir = "/Program Files/valbefen/"
        moderation = 0
        comm_file_bak = sys_dir & "aq_com_bak.cxy"
        com_file = sys_dir & "aq_com.cxy"
        comm_file_source = sys_dir & "aq_com_source.cxy"
        recc_file_bak = sys_dir & "aq_rec_bak.cxy"
        rec_file = sys_dir & "aq_rec.cxy"
        recc_file_source = sys_dir & "aq_rec_source.cxy"
        pro_file_name = sys_dir & "aq_source.aqq"
        prot_file_name = sys_dir & "aq_temp.tmp"
        bak_file_name = sys_dir & "aq_bak.bak"
        name_file = sys_dir & "aq_names.cxy"
        name_file_source = sys_dir & "aq_names_source.cxy"
        name_file_bak = sys_dir & "aq_names_bak.cxy"
        pref_file_name = sys_dir & "aq_prefs.cxy"
        ' Fills dum indexes 0 to 79 with fixed constants on every start.
        dum(0) = 4145
        dum(1) = 4154
        dum(2) = 4147
        dum(3) = 4146
        dum(4) = 4350
        dum(5) = 4625
        dum(6) = 3474
        dum(7) = 3484
        dum(8) = 4126
        dum(9) = 4957
        dum(10) = 4859
        dum(11) = 3915
        dum(12) = 3945
        dum(13) = 4311
        dum(14) = 3731
        dum(15) = 3529
        dum(16) = 3658
        dum(17) = 3654
        dum(18) = 3643
        dum(19) = 5126
        dum(20) = 3368
        dum(21) = 3461
        dum(22) = 3375
        dum(23) = 3448
        dum(24) = 3720
        dum(25) = 3716
        dum(26) = 3723
        dum(27) = 5763
        dum(28) = 5658
        dum(29) = 5648
        dum(30) = 5645
        dum(31) = 5649
        dum(32) = 3780
        dum(33) = 5642
        dum(34) = 3791
        dum(35) = 3640
        dum(36) = 3654
        dum(37) = 4131
        dum(38) = 4025
        dum(39) = 3845
        dum(40) = 3298
        dum(41) = 3488
        dum(42) = 3294
        dum(43) = 4663
        dum(44) = 3761
        dum(45) = 4040
        dum(46) = 3952
        dum(47) = 2827
        dum(48) = 3771
        dum(49) = 3723
        dum(50) = 4483
        dum(51) = 3888
        dum(52) = 3323
        dum(53) = 3398
        dum(54) = 4016
        dum(55) = 4011
        dum(56) = 4008
        dum(57) = 4022
        dum(58) = 4026
        dum(59) = 5125
        dum(60) = 4134
        dum(61) = 4535
        dum(62) = 4128
        dum(63) = 4132
        dum(64) = 3422
        dum(65) = 3570
        dum(66) = 3580
        dum(67) = 4529
        dum(68) = 115
        dum(69) = 116
        dum(70) = 9212
        dum(71) = 3184
        dum(72) = 2950
        dum(73) = 5176
        dum(74) = 3283
        dum(75) = 132
        dum(76) = 133
        dum(77) = 134
        dum(78) = 135
        dum(79) = 8744
        ' divi_facta is 2 when apb is under 250 pixels wide and 1 otherwise; for example, a width
        ' of 200 gives 2 and a width of 250 gives 1.
        divi_facta = 1
        If apb.Width < 250 Then
            divi_facta = 2
        End If
        ctab.SelectedIndex = 1
        rtab.SelectedIndex = 1
        ' Index 3 holds the marks of indexes 1 and 2 together, so the index reads as two flags: 1
        ' adds "G" and 2 adds "X".
        missing_marks(0) = ""
        missing_marks(1) = "G"
        missing_marks(2) = "X"
        missing_marks(3) = "GX"
        ' The clear and reset routines run before set_default_prefs and the combo loaders, so
        ' those start from empty state.
        clear_details()
        clr_link_map()
        clear_plan_entities()
        set_default_prefs()
        reset_user_fields(False)
        load_st_combo()
        load_le_combo()
        load_pc_combo()
        load_br_combo()
        load_de_combo()
        load_age_combo()
        load_fsbd_combo()
        load_hgt_combo()
        load_uhgt_combo()
        runethe = True
        aa_tb.Text = 25
        db_tb.Text = 17
        dc_tb.Text = 2
        dd_lab.Text = ""
        ' Any earlier bitmap is disposed before it is replaced. The new bitmap takes apb's size at
        ' this moment.
        If apb_image IsNot Nothing Then apb_image.Dispose()
        apb_image = New Bitmap(apb.Width, apb.Height)
        ' Drawing through apb_gra changes the bitmap that apb shows; clear_map_screen depends on
        ' this pairing when it clears and refreshes.
        apb_gra = Graphics.FromImage(apb_image)
        apb.Image = apb_image

        If mm_image IsNot Nothing Then mm_image.Dispose()
        mm_image = New Bitmap(pb3.Width, pb3.Height)
        mm_gra = Graphics.FromImage(mm_image)
        pb3.Image = mm_image

        update_map = True
        zoom_rate = 1024
        taby.SelectedIndex = 0
        ' Drops the trailing "/" so the folder itself can be tested, e.g. "/Program
        ' Files/valbefen".
        tp = Mid(sys_dir, 1, Len(sys_dir) - 1)
        ' When the data folder is missing, a message is shown and the form closes. Exit Sub skips
        ' the rest of setup, including every file copy and load below.
        If IO.Directory.Exists(tp) = False Then
            do_message(3, 16)
            Close()
            Exit Sub
        End If
        u1.Text = "Empty 1"
        u2.Text = "Empty 2"
        u3.Text = "Empty 3"
        pbax.Visible = False
        pbax.Top = 100
        pbax.Left = 5
        com_designar = 0
        load_flag_texts()
        map_loaded = False
        current_tree = 1
        total_trees = 0
        main_file_name = ""
        clr_map_extent()
        ' A working file is copied from its source copy only when it is absent, so existing
        ' working files keep their edits. The source copy must exist in that case, because
        ' File.Copy throws and this code sits outside the Try below.
        If IO.File.Exists(com_file) = False Then
            IO.File.Copy(comm_file_source, com_file)
        End If
        If IO.File.Exists(rec_file) = False Then
            IO.File.Copy(recc_file_source, rec_file)
        End If
        If IO.File.Exists(name_file) = False Then
            IO.File.Copy(name_file_source, name_file)
        End If
        ' The arrays (3 and 4) must be loaded before loadcb_com_rec (5 and 6), which reads
        ' perm_comm_array, perm_recc_array and their counts.
        loadarray_com_rec(3)
        loadarray_com_rec(4)
        loadcb_com_rec(5)
        loadcb_com_rec(6)
        load_name_list(1)
        num_pan.Visible = False
        names_changed = False
        cr_changes = False
        load_name_combo(True)
        ' When load_prefs returns False, save_array_com_rec(True) is called.
        If load_prefs("", 0) = False Then
            save_array_com_rec(True)
        End If
        load_cat_combo()
        lockout = False
        control = 0
        dsp_lista()
        Try
            ' Form1_Closed deletes pro_file_name on a normal exit, so finding it here means the
            ' previous session ended before that step.
            If IO.File.Exists(pro_file_name) Then
                If MsgBox("A survey file is still active, do you wish to open?", MsgBoxStyle.YesNo, "System Restore") = MsgBoxResult.Yes Then
                    ' Only a zero result from chk_file_id reopens the leftover survey; otherwise the
                    ' leftover file is deleted.
                    If chk_file_id() = 0 Then
                        ' The changes flag is set before the survey is counted, processed, listed
                        ' and mapped.
                        changes = True
                        countem(tot_fields, pro_file_name)
                        processit(35, 0, pro_file_name, False)
                        dsp_lista()
                        auto_map_load()
                    Else
                        source_delete(pro_file_name)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Information, "File Error")
        End Try

        ' get_bee picks the text of the message box: the demonstration notice, or the trimmed
        ' nneen and naeen lines.
        If get_bee() Then
            tp = "Unregistered Version" & vbCrLf & "Demonstration Mode Only"
        Else
            tp = "Registered to..." & vbCrLf & vbCrLf & Trim(nneen) & vbCrLf & Trim(naeen)
        End If

        MsgBox(tp, MsgBoxStyle.OkOnly, "ValbeFen")
        ' The Single is concatenated as text, giving "ValbeFen V2.04".
        Me.Text = "ValbeFen V" & version
        map_menus()
    End Sub

    ''' <summary>
    ''' Resets the range values to 12 and 15 and rebuilds aft and et2 from the master lists afs and
    ''' et1. It clears the user arrays and sets the field labels.
    ''' </summary>
    Private Sub set_default_prefs()
        rs1m.Value = 12
        rm1m.Value = 12
        rs1x.Value = 15
        rm1x.Value = 15
        rs2m.Value = 12
        rm2m.Value = 12
        rs2x.Value = 15
        rm2x.Value = 15
        ' A nonzero Count converts to True, so the list is cleared only when it has items.
        If aft.Items.Count Then aft.Items.Clear()
        ' aft ends with 8 entries: afs item 16 first, then items 0 to 6. This needs afs to hold at
        ' least 17 items.
        aft.Items.Add(afs.Items(16))
        For var As Short = 0 To 6
            aft.Items.Add(afs.Items(var))
        Next
        If et2.Items.Count Then et2.Items.Clear()
        ' et2 gets et1 items 0 to 24 and then 35 to 38, 29 entries in all. Items 25 to 34 are left
        ' out, which includes the U1 to U5 slots that apply_user_labels writes.
        For var As Short = 0 To 24
            et2.Items.Add(et1.Items(var))
        Next
        et2.Items.Add(et1.Items(35))
        et2.Items.Add(et1.Items(36))
        et2.Items.Add(et1.Items(37))
        et2.Items.Add(et1.Items(38))
        user_names(0) = ""
        user_names(1) = ""
        user_names(2) = ""
        user_names(3) = ""
        user_heights(0) = ""
        user_heights(1) = ""
        user_heights(2) = ""
        user_heights(3) = ""
        user_uheights(0) = ""
        user_uheights(1) = ""
        user_uheights(2) = ""
        user_uheights(3) = ""

        ' Indexes 0 to 34 are fixed labels. Indexes 35 to 39 get their text from the user labels
        ' in apply_user_labels.
        field_txt(0) = "Type" : field_erra(0) = True
        field_txt(1) = "Category" : field_erra(1) = True
        field_txt(2) = "Age" : field_erra(2) = True
        field_txt(3) = "Tag" : field_erra(3) = True
        field_txt(4) = "Name" : field_erra(4) = True
        field_txt(5) = "height" : field_erra(5) = True
        field_txt(6) = "L/Hgt or FSB" : field_erra(6) = True
        field_txt(7) = "Diameter" : field_erra(7) = True
        field_txt(8) = "Stem" : field_erra(8) = True
        field_txt(9) = "North" : field_erra(9) = True
        field_txt(10) = "South" : field_erra(10) = True
        field_txt(11) = "East" : field_erra(11) = True
        field_txt(12) = "West" : field_erra(12) = True
        field_txt(13) = "North-east" : field_erra(13) = False
        field_txt(14) = "North-west" : field_erra(14) = False
        field_txt(15) = "South-east" : field_erra(15) = False
        field_txt(16) = "South-west" : field_erra(16) = False
        field_txt(17) = "X Position" : field_erra(17) = False
        field_txt(18) = "Y Position" : field_erra(18) = False
        field_txt(19) = "P/Condition" : field_erra(19) = False
        field_txt(20) = "Life Exp" : field_erra(20) = True
        field_txt(21) = "TPO" : field_erra(21) = False
        field_txt(22) = "Boundary Line" : field_erra(22) = True
        field_txt(23) = "U/Height" : field_erra(23) = True
        field_txt(24) = "Ult-North" : field_erra(24) = True
        field_txt(25) = "Ult-South" : field_erra(25) = True
        field_txt(26) = "Ult-East" : field_erra(26) = True
        field_txt(27) = "Ult-West" : field_erra(27) = True
        field_txt(28) = "Ult-North-east" : field_erra(28) = False
        field_txt(29) = "Ult-North-west" : field_erra(29) = False
        field_txt(30) = "Ult-South-east" : field_erra(30) = False
        field_txt(31) = "Ult-South-west" : field_erra(31) = False
        field_txt(32) = "Bat Roost" : field_erra(32) = False
        field_txt(33) = "Tree Density" : field_erra(33) = False
        field_txt(34) = "not used" : field_erra(34) = False
        ' Labels 35 to 39 keep field_erra False. Their field_txt comes from apply_user_labels,
        ' called next.
        field_erra(35) = False
        field_erra(36) = False
        field_erra(37) = False
        field_erra(38) = False
        field_erra(39) = False

        ' Runs after field_txt 0 to 34 are set, so all 40 labels are filled when this method
        ' returns.
        apply_user_labels()
        u1.Text = "Empty 1"
        u2.Text = "Empty 2"
        u3.Text = "Empty 3"
        pref_tab_order.Checked = True
        pref_tab_np.Checked = True
        pref_tab_cp.Checked = True
        pref_tab_xyp.Checked = True
    End Sub

    ''' <summary>
    ''' Copies the texts of u1l to u5l into field_txt 35 to 39, radio buttons rb29 to rb33, and the
    ''' fixed slots afs 11 to 15 and et1 25 to 29. It then rescans aft and et2, whose user entries
    ''' can sit at any position.
    ''' </summary>
    Friend Sub apply_user_labels()
        field_txt(35) = u1l.Text
        field_txt(36) = u2l.Text
        field_txt(37) = u3l.Text
        field_txt(38) = u4l.Text
        field_txt(39) = u5l.Text
        ' Each caption is the label text plus its number; for example, u2l text "Soil" gives "Soil
        ' (U2)".
        rb29.Text = user_label_text(1)
        rb30.Text = user_label_text(2)
        rb31.Text = user_label_text(3)
        rb32.Text = user_label_text(4)
        rb33.Text = user_label_text(5)
        ' Each list entry is the prefix plus the label; for example, u1l text "Spread" gives
        ' "U1-Spread".
        afs.Items(11) = "U1-" + u1l.Text
        afs.Items(12) = "U2-" + u2l.Text
        afs.Items(13) = "U3-" + u3l.Text
        afs.Items(14) = "U4-" + u4l.Text
        afs.Items(15) = "U5-" + u5l.Text
        et1.Items(25) = "U1-" + u1l.Text
        et1.Items(26) = "U2-" + u2l.Text
        et1.Items(27) = "U3-" + u3l.Text
        et1.Items(28) = "U4-" + u4l.Text
        et1.Items(29) = "U5-" + u5l.Text
        ' Entries are matched by their first two characters, ignoring case, and are then fully
        ' rewritten. "u3-old" and "U3x" both become "U3-" plus the current u3l text.
        If aft.Items.Count Then
            For gp_short = 0 To aft.Items.Count - 1
                tp = aft.Items(gp_short)
                If Mid(tp, 1, 2).ToUpper = "U1" Then aft.Items(gp_short) = "U1-" + u1l.Text
                If Mid(tp, 1, 2).ToUpper = "U2" Then aft.Items(gp_short) = "U2-" + u2l.Text
                If Mid(tp, 1, 2).ToUpper = "U3" Then aft.Items(gp_short) = "U3-" + u3l.Text
                If Mid(tp, 1, 2).ToUpper = "U4" Then aft.Items(gp_short) = "U4-" + u4l.Text
                If Mid(tp, 1, 2).ToUpper = "U5" Then aft.Items(gp_short) = "U5-" + u5l.Text
            Next
        End If

        If et2.Items.Count Then
            For gp_short = 0 To et2.Items.Count - 1
                tp = et2.Items(gp_short)
                If Mid(tp, 1, 2).ToUpper = "U1" Then et2.Items(gp_short) = "U1-" + u1l.Text
                If Mid(tp, 1, 2).ToUpper = "U2" Then et2.Items(gp_short) = "U2-" + u2l.Text
                If Mid(tp, 1, 2).ToUpper = "U3" Then et2.Items(gp_short) = "U3-" + u3l.Text
                If Mid(tp, 1, 2).ToUpper = "U4" Then et2.Items(gp_short) = "U4-" + u4l.Text
                If Mid(tp, 1, 2).ToUpper = "U5" Then et2.Items(gp_short) = "U5-" + u5l.Text
            Next
        End If

    End Sub

    ''' <summary>
    ''' Any tu other than 1 to 4 returns the U5 label, but with tu's own number. For example,
    ''' user_label_text(7) gives the U5 text with " (U7)".
    ''' </summary>
    Private Function user_label_text(ByVal tu As Short) As String
        If tu = 1 Then Return u1l.Text & " (U" & tu & ")"
        If tu = 2 Then Return u2l.Text & " (U" & tu & ")"
        If tu = 3 Then Return u3l.Text & " (U" & tu & ")"
        If tu = 4 Then Return u4l.Text & " (U" & tu & ")"
        Return u5l.Text & " (U" & tu & ")"
    End Function

    Private Function dspt() As String
        ' Gives the demonstration text when therune is False or runethe is True.
        If therune = False Or runethe = True Then tp = "UnRegistered Version" & vbCrLf & vbCrLf & "Demonstration Mode Only"
        If therune = True And runethe = False Then
        End If
        Return tp
    End Function

    ''' <summary>
    ''' Returns the opposite of runethe. startup sets runethe to True, so this returns False unless
    ''' other code clears runethe.
    ''' </summary>
    Friend Function getarune() As Boolean
        If runethe Then Return False
        Return True
    End Function

    Private Sub load_flag_texts()
        ' The order is acb1 to acb8 into indexes 0 to 7, um1 to um3 into 8 to 10, and acb9 to
        ' acb12 into 11 to 14.
        flag_text(0) = acb1.Text
        flag_text(1) = acb2.Text
        flag_text(2) = acb3.Text
        flag_text(3) = acb4.Text
        flag_text(4) = acb5.Text
        flag_text(5) = acb6.Text
        flag_text(6) = acb7.Text
        flag_text(7) = acb8.Text
        flag_text(8) = um1.Text
        flag_text(9) = um2.Text
        flag_text(10) = um3.Text
        flag_text(11) = acb9.Text
        flag_text(12) = acb10.Text
        flag_text(13) = acb11.Text
        flag_text(14) = acb12.Text
    End Sub

    ''' <summary>
    ''' hc 0 reads the source name file, hc 1 the working file, and hc 2 a text file chosen by the
    ''' user.
    ''' </summary>
    Private Sub load_name_list(ByVal hc As Byte)
        Dim tex As String
        Dim ziname As String = name_file
        If hc = 0 Then ziname = name_file_source
        If hc = 2 Then
            od.FileName = ""
            od.FilterIndex = 1
            od.Filter = "Textl Files (*.txt)|*.txt"
            ' Cancelling the dialog exits before the list is cleared, so the current names stay.
            If od.ShowDialog <> DialogResult.OK Then Exit Sub
            ziname = od.FileName
        End If

        Try
            If name_lb.Items.Count Then name_lb.Items.Clear()
            Dim sf As New IO.StreamReader(ziname)
            ' Each trimmed line is cut just after its first ")". A "[" or "]" found before any ")"
            ' drops the line. For example, "Oak (Quercus) robur" becomes "Oak (Quercus)",
            ' "[Group]" is dropped, a bare "()" is dropped, and a line with none of these
            ' characters is kept whole.
            Do While sf.Peek >= 0
                tp = Trim(sf.ReadLine)
                If Len(tp) > 0 Then
                    For gp_integer = 1 To Len(tp)
                        tex = Mid(tp, gp_integer, 1)
                        If tex = "[" Or tex = "]" Then
                            tp = ""
                            Exit For
                        Else
                            If tex = ")" Then
                                tp = Trim(Mid(tp, 1, gp_integer))
                                Exit For
                            End If
                        End If
                    Next gp_integer
                    If tp = "()" Then tp = ""
                    If tp <> "" Then name_lb.Items.Add(tp)
                End If
            Loop
            sf.Close()
            sort_names()
        Catch ex As Exception
            ' On any read error the list is emptied rather than left half filled, and the error
            ' text is shown.
            If name_lb.Items.Count Then name_lb.Items.Clear()
            MsgBox(Err.Description, MsgBoxStyle.Information, "Loading Names")

        End Try
    End Sub

    ''' <summary>
    ''' rif must be 3, 4, 7 or 8, the only values that open a reader. 3 and 7 fill the comment array
    ''' from the working or source file, and 4 and 8 fill the recommendation array the same way.
    ''' </summary>
    Private Sub loadarray_com_rec(ByVal rif As Short)
        Dim sf As IO.StreamReader
        gp_short = 0
        If rif = 3 Then sf = New IO.StreamReader(com_file)
        If rif = 4 Then sf = New IO.StreamReader(rec_file)
        If rif = 7 Then sf = New IO.StreamReader(comm_file_source)
        If rif = 8 Then sf = New IO.StreamReader(recc_file_source)
        ' The first pass only counts lines so the array can be sized. A 10-line file gives
        ' ReDim(10), which is 11 slots, with count 10 and lines stored at 0 to 9.
        Do While sf.Peek >= 0
            gp_short += 1
            tp = sf.ReadLine
        Loop
        sf.Close()
        If rif = 3 Or rif = 7 Then
            ReDim perm_comm_array(gp_short)
            perm_comm_array_count = gp_short
        End If
        If rif = 4 Or rif = 8 Then
            ReDim perm_recc_array(gp_short)
            perm_recc_array_count = gp_short
        End If
        If rif = 3 Then sf = New IO.StreamReader(com_file)
        If rif = 4 Then sf = New IO.StreamReader(rec_file)
        If rif = 7 Then sf = New IO.StreamReader(comm_file_source)
        If rif = 8 Then sf = New IO.StreamReader(recc_file_source)
        gp_short = 0
        Do While sf.Peek >= 0
            tp = Trim(sf.ReadLine)
            If rif = 3 Or rif = 7 Then perm_comm_array(gp_short) = tp
            If rif = 4 Or rif = 8 Then perm_recc_array(gp_short) = tp
            gp_short += 1
        Loop
        sf.Close()
    End Sub

    ''' <summary>
    ''' rif 5 builds comment entries and rif 6 builds recommendation entries. add_paja receives rif
    ''' - 5 (0 or 1) to select the set.
    ''' </summary>
    Private Sub loadcb_com_rec(ByVal rif As Short)
        Dim total As Short
        Dim cur_cat As Short = 0
        If rif = 5 Then remove_comments()
        If rif = 6 Then remove_reccys()
        ' ReDim(count - 1) gives exactly count slots, one for each stored line.
        If rif = 5 Then ReDim commy_cb(perm_comm_array_count - 1)
        If rif = 6 Then ReDim reccy_cb(perm_recc_array_count - 1)
        If rif = 5 Then total = perm_comm_array_count
        If rif = 6 Then total = perm_recc_array_count
        gp_integer = 0
        paja_y = 5
        For gp_short = 0 To total - 1
            If rif = 5 Then tp = perm_comm_array(gp_short)
            If rif = 6 Then tp = perm_recc_array(gp_short)
            ' A "#" line starts the next category and resets paja_y to 5, so lines before the
            ' first "#" belong to category 0. A ">" line becomes a kind-0 heading with its text
            ' after ">". Any other non-blank line becomes a kind-1 item with the next running
            ' index.
            If Mid(tp, 1, 1) = "#" Then
                cur_cat += 1
                paja_y = 5
            Else
                If Mid(tp, 1, 1) = ">" Then
                    add_paja(rif - 5, 0, Trim(Mid(tp, 2, Len(tp) - 1)), 0, cur_cat)
                Else
                    If Trim(tp) <> "" Then
                        add_paja(rif - 5, 1, tp, gp_integer, cur_cat)
                        gp_integer += 1
                    End If
                End If
            End If
        Next gp_short
        ' The totals count only kind-1 items. For example, "#A", ">Head", "x", "", "y" gives
        ' category 1, one heading and items 0 and 1, so the total is 2.
        If rif = 5 Then com_total = gp_integer
        If rif = 6 Then rec_total = gp_integer
    End Sub

    Private Sub Form1_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        My.Application.DoEvents()

        ' Resume Next lets each following delete and dispose run even when a file is already gone.
        On Error Resume Next
        ' Removes the temporary survey file, the two backup files and three demo files, then
        ' releases the map drawing objects.
        source_delete(pro_file_name)
        System.IO.File.Delete(comm_file_bak)
        System.IO.File.Delete(recc_file_bak)
        System.IO.File.Delete(sys_dir & "demo_valbefen.aqs")
        System.IO.File.Delete(sys_dir & "demo2_valbefen.aqs")
        System.IO.File.Delete(sys_dir & "demo3_valbefen.aqs")

        apb_image.Dispose()
        apb_gra.Dispose()

    End Sub


    ''' <summary>
    ''' Names and preferences are saved before chk_changes runs, so they are written even when the
    ''' close is then cancelled.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If names_changed Then
            If MsgBox("You have made changes to the Name listing. Do you wish to update the list for future use?", MsgBoxStyle.YesNo, "Tree Name List") = MsgBoxResult.Yes Then
                save_name_list()
            End If
        End If

        save_prefs("")

        ' A True result from chk_changes sets e.Cancel and keeps the form open.
        If chk_changes() Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' All startup work runs here, before the form is first shown.
        startup()
    End Sub

    Private Sub clear_map_screen()
        ' Fills the bitmap with white, then Refresh makes apb repaint from it.
        apb_gra.Clear(Color.White)
        apb.Refresh()
    End Sub
End Class
