' Moves text between the editor's numbered input boxes and combo boxes, highlights the box with
' focus, and fills combo boxes with fixed or user-supplied choices. got_focus stores a focus code
' in edit_focus, and send_text and paste_text then use copy_box_text to carry text between that
' box and the shared tp string. The name and height loaders either rebuild their whole list or,
' when the layout already fits, overwrite only the user slots at indices 1 to 4. The file also
' sets scroll steps from zoom, enables list buttons from tree count, map state and the backup
' file, and draws the map tool strip into mm_gra before refreshing pb3.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each focus code picks one control: 1 to 25 for the main boxes and 100 to 103 for pp_tb1 to
    ''' pp_tb4. A code with no branch, such as 0 or 26, reads and writes nothing, so tp keeps its
    ''' previous value. geti True copies the control's text into tp, and False writes tp into the
    ''' control.
    ''' </summary>
    Private Sub copy_box_text(ByVal gin As Byte, ByVal geti As Boolean)
        'geti true = read; false = write
        Dim itc As Boolean
        itc = geti
        ' The codes are distinct, so at most one of these independent If blocks runs on a call.
        If gin = 1 Then
            If itc Then tp = tag_tb.Text Else tag_tb.Text = tp

        End If
        If gin = 2 Then
            If itc Then tp = dia_combo.Text Else dia_combo.Text = tp

        End If
        If gin = 3 Then
            If itc Then tp = hgt_combo.Text Else hgt_combo.Text = tp

        End If
        If gin = 4 Then
            If itc Then tp = lhgt_combo.Text Else lhgt_combo.Text = tp

        End If
        If gin = 5 Then
            If itc Then tp = n_combo.Text Else n_combo.Text = tp

        End If
        If gin = 6 Then
            If itc Then tp = s_combo.Text Else s_combo.Text = tp

        End If
        If gin = 7 Then
            If itc Then tp = e_combo.Text Else e_combo.Text = tp

        End If
        If gin = 8 Then
            If itc Then tp = w_combo.Text Else w_combo.Text = tp

        End If
        If gin = 9 Then
            If itc Then tp = ne_combo.Text Else ne_combo.Text = tp

        End If
        If gin = 10 Then
            If itc Then tp = nw_combo.Text Else nw_combo.Text = tp

        End If
        If gin = 11 Then
            If itc Then tp = se_combo.Text Else se_combo.Text = tp

        End If
        If gin = 12 Then
            If itc Then tp = sw_combo.Text Else sw_combo.Text = tp

        End If
        If gin = 13 Then
            If itc Then tp = tpo_tb.Text Else tpo_tb.Text = tp

        End If
        If gin = 14 Then
            If itc Then tp = x_tb.Text Else x_tb.Text = tp

        End If
        If gin = 15 Then
            If itc Then tp = y_tb.Text Else y_tb.Text = tp

        End If
        If gin = 16 Then
            If itc Then tp = uhgt_combo.Text Else uhgt_combo.Text = tp

        End If
        If gin = 17 Then
            If itc Then tp = un_com.Text Else un_com.Text = tp

        End If
        If gin = 18 Then
            If itc Then tp = us_com.Text Else us_com.Text = tp

        End If
        If gin = 19 Then
            If itc Then tp = ue_com.Text Else ue_com.Text = tp

        End If
        If gin = 20 Then
            If itc Then tp = uw_com.Text Else uw_com.Text = tp

        End If
        If gin = 21 Then
            If itc Then tp = une_com.Text Else une_com.Text = tp

        End If
        If gin = 22 Then
            If itc Then tp = unw_com.Text Else unw_com.Text = tp

        End If
        If gin = 23 Then
            If itc Then tp = use_com.Text Else use_com.Text = tp

        End If
        If gin = 24 Then
            If itc Then tp = usw_com.Text Else usw_com.Text = tp

        End If
        If gin = 25 Then
            If itc Then tp = fsb_combo.Text Else fsb_combo.Text = tp

        End If
        If gin = 100 Then
            If itc Then tp = pp_tb1.Text Else pp_tb1.Text = tp

        End If
        If gin = 101 Then
            If itc Then tp = pp_tb2.Text Else pp_tb2.Text = tp

        End If
        If gin = 102 Then
            If itc Then tp = pp_tb3.Text Else pp_tb3.Text = tp

        End If
        If gin = 103 Then
            If itc Then tp = pp_tb4.Text Else pp_tb4.Text = tp

        End If


    End Sub

    Private Sub paste_text(ByVal hb As String)
        ' A focus code of 0 means got_focus cleared the focus, so there is no box to paste into.
        If edit_focus = 0 Then Exit Sub
        tp = Trim(hb)
        ' Blank or whitespace-only input is dropped, so a paste never empties a box; ppan then
        ' stays visible because it is hidden only after a write.
        If tp = "" Then Exit Sub
        Call copy_box_text(edit_focus, False)
        ppan.Visible = False
    End Sub

    ''' <summary>
    ''' Reads the focused box into tp, edits it and writes it back. "c" clears the box, "&lt;"
    ''' deletes the last character, and any other string is appended. For example, a box holding
    ''' "12" becomes "1" with "&lt;" and "125" with "5".
    ''' </summary>
    Private Sub send_text(ByVal jun As String)
        If edit_focus = 0 Then Exit Sub
        Call copy_box_text(edit_focus, True)
        If jun = "c" Then
            tp = ""
            ' jun is emptied so that the shared append below adds nothing after a clear.
            jun = ""
        End If
        If jun = "<" Then
            ' The guard stops Len - 1 from going negative when the box is already empty.
            If tp <> "" Then tp = Mid(tp, 1, Len(tp) - 1)
            jun = ""
        End If
        tp = tp & jun
        Call copy_box_text(edit_focus, False)
    End Sub

    ''' <summary>
    ''' A code of 0 resets every listed control to white. Any other code paints only its matching
    ''' control orange, and an unmatched code changes only gp_colour. got_focus relies on this by
    ''' calling with 0 first and then with the new code.
    ''' </summary>
    Private Sub set_box_colour(ByVal hi As Byte)
        If hi = 0 Then
            gp_colour = Color.White
        Else
            gp_colour = Color.Orange
        End If
        If hi = 1 Or hi = 0 Then tag_tb.BackColor = gp_colour
        If hi = 2 Or hi = 0 Then dia_combo.BackColor = gp_colour
        If hi = 3 Or hi = 0 Then hgt_combo.BackColor = gp_colour
        If hi = 4 Or hi = 0 Then lhgt_combo.BackColor = gp_colour
        If hi = 5 Or hi = 0 Then n_combo.BackColor = gp_colour
        If hi = 6 Or hi = 0 Then s_combo.BackColor = gp_colour
        If hi = 7 Or hi = 0 Then e_combo.BackColor = gp_colour
        If hi = 8 Or hi = 0 Then w_combo.BackColor = gp_colour
        If hi = 9 Or hi = 0 Then ne_combo.BackColor = gp_colour
        If hi = 10 Or hi = 0 Then nw_combo.BackColor = gp_colour
        If hi = 11 Or hi = 0 Then se_combo.BackColor = gp_colour
        If hi = 12 Or hi = 0 Then sw_combo.BackColor = gp_colour
        If hi = 13 Or hi = 0 Then tpo_tb.BackColor = gp_colour
        If hi = 14 Or hi = 0 Then x_tb.BackColor = gp_colour
        If hi = 15 Or hi = 0 Then y_tb.BackColor = gp_colour
        If hi = 16 Or hi = 0 Then uhgt_combo.BackColor = gp_colour
        If hi = 17 Or hi = 0 Then un_com.BackColor = gp_colour
        If hi = 18 Or hi = 0 Then us_com.BackColor = gp_colour
        If hi = 19 Or hi = 0 Then ue_com.BackColor = gp_colour
        If hi = 20 Or hi = 0 Then uw_com.BackColor = gp_colour
        If hi = 21 Or hi = 0 Then une_com.BackColor = gp_colour
        If hi = 22 Or hi = 0 Then unw_com.BackColor = gp_colour
        If hi = 23 Or hi = 0 Then use_com.BackColor = gp_colour
        If hi = 24 Or hi = 0 Then usw_com.BackColor = gp_colour
        If hi = 100 Or hi = 0 Then pp_tb1.BackColor = gp_colour
        If hi = 101 Or hi = 0 Then pp_tb2.BackColor = gp_colour
        If hi = 102 Or hi = 0 Then pp_tb3.BackColor = gp_colour
        If hi = 103 Or hi = 0 Then pp_tb4.BackColor = gp_colour
        If hi = 25 Or hi = 0 Then fsb_combo.BackColor = gp_colour
        ' fsbd_combo is highlighted with code 26, which copy_box_text does not handle.
        If hi = 26 Or hi = 0 Then fsbd_combo.BackColor = gp_colour

    End Sub

    ''' <summary>
    ''' Enables everything first, then turns off the actions that need at least one tree. new_but
    ''' and tool_menu stay enabled in every case.
    ''' </summary>
    Private Sub set_list_buttons()
        ed_but.Enabled = True
        new_but.Enabled = True
        cop_but.Enabled = True
        del_but.Enabled = True
        exp_menu.Enabled = True
        save_menu.Enabled = True
        tool_menu.Enabled = True
        zam_but.Enabled = True

        If total_trees = 0 Then
            exp_menu.Enabled = False
            ed_but.Enabled = False
            cop_but.Enabled = False
            del_but.Enabled = False
            save_menu.Enabled = False
            zam_but.Enabled = False
        End If

        ' Zoom also needs map_loaded, even when trees exist.
        If map_loaded = False Then zam_but.Enabled = False

        ' The disk is checked for bak_file_name on every call, so nres_but follows the file's
        ' current existence.
        If System.IO.File.Exists(bak_file_name) Then
            nres_but.Enabled = True
        Else
            nres_but.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The large step is a quarter and the small step a tenth of the picture box size scaled by
    ''' zoom_rate. For example, a width of 400 at zoom_rate 2 gives steps of 200 and 80. Int
    ''' truncates, so very small products would give 0, and the clamp keeps every step at least 1.
    ''' </summary>
    Private Sub set_scroll_rates()
        x1 = Int((apb.Width * zoom_rate) / 4)
        If x1 < 1 Then x1 = 1
        hsb.LargeChange = x1
        x1 = Int((apb.Width * zoom_rate) / 10)
        If x1 < 1 Then x1 = 1
        hsb.SmallChange = x1

        x1 = Int((apb.Height * zoom_rate) / 4)
        If x1 < 1 Then x1 = 1
        vsb.LargeChange = x1

        x1 = Int((apb.Height * zoom_rate) / 10)
        If x1 < 1 Then x1 = 1
        vsb.SmallChange = x1

    End Sub

    ''' <summary>
    ''' A code of 0 hides num_pan and removes all highlights. Any other code shows num_pan against
    ''' the right edge of edit_panel, highlights that box, and stores the code in edit_focus for
    ''' send_text and paste_text.
    ''' </summary>
    Private Sub got_focus(ByVal ip As Byte)
        If ip = 0 Then
            num_pan.Visible = False
        Else
            num_pan.Left = edit_panel.Width - num_pan.Width
            ' AutoScrollPosition.Y is zero or negative while edi_t is scrolled, so negating it
            ' places the panel at the top of the visible area.
            num_pan.Top = edi_t.AutoScrollPosition.Y * (-1)
            num_pan.Visible = True
        End If
        set_box_colour(0)
        If ip <> 0 Then set_box_colour(ip)
        edit_focus = ip
    End Sub

    ''' <summary>
    ''' The list layout is a blank item, the user names at indices 1 to 4, list_separator, and then
    ''' every entry of name_lb. nohit True rebuilds the list, and False only rewrites slots 1 to 4.
    ''' ignore_changes is set first so that these edits do not run the change handlers.
    ''' </summary>
    Private Sub load_name_combo(ByVal forz As Boolean)
        ignore_changes = True
        Dim tmp As String
        Dim nohit As Boolean
        tmp = name_combo.Text

        nohit = False
        ' When there are more than five items, any slot from 1 to 4 that differs from the trimmed
        ' user name forces a rebuild. Shorter lists are always rebuilt.
        If name_combo.Items.Count > 5 Then
            For gp_integer = 1 To 4
                If Trim(user_names(gp_integer - 1)) <> name_combo.Items(gp_integer) Then nohit = True
            Next
        Else
            nohit = True
        End If


        ' A count of name_lb plus 6 (the blank, four names and the separator) counts as an intact
        ' layout and overrides the check above. For example, with 10 entries in name_lb and 16
        ' items, the slots are updated in place. Both in-place paths need at least six items, so
        ' indices 1 to 4 exist.
        If name_lb.Items.Count + 6 = name_combo.Items.Count Then nohit = False

        ' forz True forces a full rebuild whatever the checks found.
        If forz = True Then nohit = forz

        ' Clearing drops the current text, so tmp restores it afterwards. ignore_changes stays set
        ' throughout, so the change handlers ignore these edits.
        If nohit = True Then
            If name_combo.Items.Count <> 0 Then name_combo.Items.Clear()

            name_combo.Items.Add("")
            ' Blank user names are left out, so the list then holds fewer than four name slots and
            ' the count test above no longer matches it.
            If Trim(user_names(0)) <> "" Then name_combo.Items.Add(user_names(0))
            If Trim(user_names(1)) <> "" Then name_combo.Items.Add(user_names(1))
            If Trim(user_names(2)) <> "" Then name_combo.Items.Add(user_names(2))
            If Trim(user_names(3)) <> "" Then name_combo.Items.Add(user_names(3))

            name_combo.Items.Add(list_separator)



            If name_lb.Items.Count > 0 Then
                For gp_integer = 0 To name_lb.Items.Count - 1
                    name_combo.Items.Add(name_lb.Items(gp_integer))
                Next
            End If



        Else
            name_combo.Items.Item(1) = user_names(0)
            name_combo.Items.Item(2) = user_names(1)
            name_combo.Items.Item(3) = user_names(2)
            name_combo.Items.Item(4) = user_names(3)

        End If
        name_combo.Text = tmp

        ignore_changes = False

    End Sub

    ''' <summary>
    ''' Saves get_checked_codes for groups 0, 1 and 2 into their own fields.
    ''' </summary>
    Private Sub save_checked_codes()
        edi_com_z = get_checked_codes(0)
        edi_rec_z = get_checked_codes(1)
        edi_ale_z = get_checked_codes(2)
    End Sub

    Private Sub reset_map_mode()
        group_tot(0) = 0
        map_mode = 0

    End Sub

    ''' <summary>
    ''' The list is rebuilt only when at least one of the four user heights is empty. When all four
    ''' are set, items 1 to 4 are overwritten in place and the numeric heights stay as they are.
    ''' </summary>
    Private Sub load_hgt_combo()
        Dim tgl As Byte
        tgl = 0
        If user_heights(0) = "" Or user_heights(1) = "" Or user_heights(2) = "" Or user_heights(3) = "" Then
            If hgt_combo.Items.Count <> 0 Then hgt_combo.Items.Clear()

            hgt_combo.Items.Add("")
            If user_heights(0) <> "" Then
                hgt_combo.Items.Add(user_heights(0))
                tgl = tgl + 1
            End If
            If user_heights(1) <> "" Then
                hgt_combo.Items.Add(user_heights(1))
                tgl = tgl + 1
            End If
            If user_heights(2) <> "" Then
                hgt_combo.Items.Add(user_heights(2))
                tgl = tgl + 1
            End If
            If user_heights(3) <> "" Then
                hgt_combo.Items.Add(user_heights(3))
                tgl = tgl + 1
            End If
            ' With any user heights the padding puts the first numeric height at index 6. With
            ' none set, the numbers start at index 1.
            While tgl <> 0 And hgt_combo.Items.Count < 6
                hgt_combo.Items.Add("")
            End While

            ' tgl is reused as the loop variable, so these items are Byte values and not strings.
            ' The loop adds 36 heights, 5 to 40.
            For tgl = 5 To 40

                hgt_combo.Items.Add(tgl)

            Next
        Else
            hgt_combo.Items.Item(1) = user_heights(0)
            hgt_combo.Items.Item(2) = user_heights(1)
            hgt_combo.Items.Item(3) = user_heights(2)
            hgt_combo.Items.Item(4) = user_heights(3)
        End If

    End Sub

    Private Sub load_uhgt_combo()
        Dim tgl As Byte
        tgl = 0
        ' Uses the same rebuild condition as load_hgt_combo, applied to user_uheights.
        If user_uheights(0) = "" Or user_uheights(1) = "" Or user_uheights(2) = "" Or user_uheights(3) = "" Then
            If uhgt_combo.Items.Count <> 0 Then uhgt_combo.Items.Clear()

            uhgt_combo.Items.Add("")
            If user_uheights(0) <> "" Then
                uhgt_combo.Items.Add(user_uheights(0))
                tgl = tgl + 1
            End If
            If user_uheights(1) <> "" Then
                uhgt_combo.Items.Add(user_uheights(1))
                tgl = tgl + 1
            End If
            If user_uheights(2) <> "" Then
                uhgt_combo.Items.Add(user_uheights(2))
                tgl = tgl + 1
            End If
            If user_uheights(3) <> "" Then
                uhgt_combo.Items.Add(user_uheights(3))
                tgl = tgl + 1
            End If
            While tgl <> 0 And uhgt_combo.Items.Count < 6
                uhgt_combo.Items.Add("")
            End While

            ' Fixed heights here run from 8 to 40. Otherwise this follows the same layout and
            ' padding rules as load_hgt_combo.
            For tgl = 8 To 40

                uhgt_combo.Items.Add(tgl)

            Next
        Else
            uhgt_combo.Items.Item(1) = user_uheights(0)
            uhgt_combo.Items.Item(2) = user_uheights(1)
            uhgt_combo.Items.Item(3) = user_uheights(2)
            uhgt_combo.Items.Item(4) = user_uheights(3)
        End If

    End Sub

    Private Sub dsp_map_menu()
        ' Draws only while tab 1 of taby is selected, since the strip is hidden otherwise.
        If taby.SelectedIndex <> 1 Then Exit Sub

        ' The strip is laid out on a base 240 units wide and 21 high. A wider pb3 scales by
        ' height, capped so that 240 scaled units fit the width. For example, a 480 by 42 box
        ' gives a scaler of 2 and buttons 38 pixels square.
        If pb3.Width <= 240 Then
            map_but_scaler = 1
        Else
            map_but_scaler = pb3.Height / 21
            If pb3.Width < (240 * map_but_scaler) Then map_but_scaler = pb3.Width / 240
        End If
        map_but_size = 19 * map_but_scaler
        map_but_x(0) = (1 * map_but_scaler)
        map_but_x(1) = (24 * map_but_scaler)
        map_but_x(2) = (44 * map_but_scaler)
        map_but_x(3) = (79 * map_but_scaler)
        map_but_x(4) = (100 * map_but_scaler)
        map_but_x(5) = (121 * map_but_scaler)
        map_but_x(6) = (156 * map_but_scaler)
        map_but_x(7) = (196 * map_but_scaler)
        map_but_x(8) = (220 * map_but_scaler)


        ' Clearing first wipes any button frames drawn by dsp_but_frame before the buttons are
        ' redrawn.
        mm_gra.Clear(Color.LightGreen)
        Dim t1 As Short
        Dim tpr As Rectangle
        Dim tps As Rectangle

        tpr = New Rectangle(0, 1 * map_but_scaler, map_but_size, map_but_size)
        tps = New Rectangle(0, 0, 19, 19)

        ' Each of the nine buttons draws a 19 by 19 source image: image t1 when map_but_s(t1) is
        ' True, otherwise the alternate image at t1 + 9.
        For t1 = 0 To 8 'tool com
            tpr.X = map_but_x(t1)
            If map_but_s(t1) Then
                mm_gra.DrawImage(im1.Images.Item((t1)), tpr, tps, System.Drawing.GraphicsUnit.Pixel)

            Else
                mm_gra.DrawImage(im1.Images.Item(t1 + 9), tpr, tps, System.Drawing.GraphicsUnit.Pixel)

            End If

        Next

        pb3.Refresh()

    End Sub

    ''' <summary>
    ''' Outlines a button in black with a 1-pixel pen, starting one pixel left of wx and at the
    ''' buttons' top of map_but_scaler. The outline stays until dsp_map_menu clears the strip.
    ''' </summary>
    Private Sub dsp_but_frame(ByVal wx As Integer)
        gp_pen.Width = 1
        gp_pen.Color = Color.Black
        mm_gra.DrawRectangle(gp_pen, wx - 1, CInt(map_but_scaler), map_but_size + 1, map_but_size)
        pb3.Refresh()
    End Sub

    Private Sub clear_details()
        notey_tb.Text = ""
        surv_tb.Text = ""
        dtb.Text = ""
        job_tb.Text = ""
        site_tb.Text = ""
    End Sub
    ''' <summary>
    ''' Like the other fixed loaders below, this clears and refills the list so that repeat calls do
    ''' not duplicate items. The leading blank lets a record have no value.
    ''' </summary>
    Private Sub load_pc_combo()
        If pc_combo.Items.Count <> 0 Then pc_combo.Items.Clear()
        pc_combo.Items.Add("")
        pc_combo.Items.Add("Good")
        pc_combo.Items.Add("Fair")
        pc_combo.Items.Add("Poor")
        pc_combo.Items.Add("Dead")

    End Sub
    Private Sub load_br_combo()
        If br_combo.Items.Count <> 0 Then br_combo.Items.Clear()
        br_combo.Items.Add("")
        br_combo.Items.Add("0 - None")
        br_combo.Items.Add("1 - Low")
        br_combo.Items.Add("2 - Moderate")
        br_combo.Items.Add("3 - High")
        br_combo.Items.Add("4 - Confirmed")

    End Sub
    Private Sub load_de_combo()
        If den_combo.Items.Count <> 0 Then den_combo.Items.Clear()
        den_combo.Items.Add("")
        den_combo.Items.Add("1 - Open Grown")
        den_combo.Items.Add("2 - Minor")
        den_combo.Items.Add("3 - Major")
        den_combo.Items.Add("4 - Severe")
        den_combo.Items.Add("5 - Woodland")
    End Sub
    ''' <summary>
    ''' Numbers 1 to 29 sit at their own index, and "0" and "MS" follow at 30 and 31. The loop
    ''' reuses the shared x1, overwriting the value left there by set_scroll_rates.
    ''' </summary>
    Private Sub load_st_combo()
        If stem_combo.Items.Count <> 0 Then stem_combo.Items.Clear()
        stem_combo.Items.Add("")
        For x1 = 1 To 29
            stem_combo.Items.Add(x1.ToString)
        Next
        stem_combo.Items.Add("0")
        stem_combo.Items.Add("MS")

    End Sub
    ''' <summary>
    ''' These are eight compass directions after a blank item, with the diagonals placed after the
    ''' four main points.
    ''' </summary>
    Private Sub load_fsbd_combo()
        If fsbd_combo.Items.Count <> 0 Then fsbd_combo.Items.Clear()
        fsbd_combo.Items.Add("")
        fsbd_combo.Items.Add("N")
        fsbd_combo.Items.Add("E")
        fsbd_combo.Items.Add("S")
        fsbd_combo.Items.Add("W")
        fsbd_combo.Items.Add("NE")
        fsbd_combo.Items.Add("SE")
        fsbd_combo.Items.Add("NW")
        fsbd_combo.Items.Add("SW")

    End Sub
    Private Sub load_age_combo()
        If age_combo.Items.Count <> 0 Then age_combo.Items.Clear()
        age_combo.Items.Add("")
        age_combo.Items.Add("Y")
        age_combo.Items.Add("SM")
        age_combo.Items.Add("EM")
        age_combo.Items.Add("M")
        age_combo.Items.Add("OM")
        age_combo.Items.Add("V")

    End Sub
    Private Sub load_le_combo()
        If exp_combo.Items.Count <> 0 Then exp_combo.Items.Clear()
        exp_combo.Items.Add("")
        exp_combo.Items.Add("<10")
        exp_combo.Items.Add("10+")
        exp_combo.Items.Add("20+")
        exp_combo.Items.Add("40+")
    End Sub
    ''' <summary>
    ''' Unlike the other loaders, there is no blank item. moderation 0 gives ten codes, 1 gives
    ''' four, and any other value leaves the list empty.
    ''' </summary>
    Private Sub load_cat_combo()
        If cat_combo.Items.Count <> 0 Then cat_combo.Items.Clear()
        If moderation = 0 Then
            cat_combo.Items.Add("A1")
            cat_combo.Items.Add("A2")
            cat_combo.Items.Add("A3")
            cat_combo.Items.Add("B1")
            cat_combo.Items.Add("B2")
            cat_combo.Items.Add("B3")
            cat_combo.Items.Add("C1")
            cat_combo.Items.Add("C2")
            cat_combo.Items.Add("C3")
            cat_combo.Items.Add("U")
        End If
        If moderation = 1 Then
            cat_combo.Items.Add("AA")
            cat_combo.Items.Add("A")
            cat_combo.Items.Add("Z")
            cat_combo.Items.Add("ZZ")

        End If

    End Sub
    ''' <summary>
    ''' Zeroes element (0,0) and element (1,0) of user_circlez, then calls clr_user_crossovers.
    ''' </summary>
    Private Sub clr_user_circles()
        user_circlez(0, 0) = 0
        user_circlez(1, 0) = 0
        Call clr_user_crossovers()
    End Sub

End Class
