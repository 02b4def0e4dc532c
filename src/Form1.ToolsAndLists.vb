' Handles the form's tool actions. It edits and exports the species name list, saves and loads the
' comment and recommendation files, and manages the paste panel and the on-screen keyboard. It
' also runs the drag-to-pan gesture on the map and edits five user drop-down lists, with bearing
' and distance helpers for the map code. Form-level state links the handlers. names_changed marks
' any change to the name list. press_px_x, press_px_y and tap_state carry a press through to
' apb_MouseUp. avoid is held True while scroll bars are set in code. temp_array and
' temp_array_count pass lists from convert_ddm and find_removed_items to fill_ddm_combo.
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the selected name with the name built from lat_tb and comm_tb. The duplicate check
    ''' runs before the old entry is removed, so an edit that keeps the same Latin name is refused
    ''' with message 3,13.
    ''' </summary>
    Private Sub np_r_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles np_r.Click
        If chk_latin_name() = False Then Exit Sub
        If find_latin_name(lat_tb.Text) <> "" Then
            do_message(3, 13)
            Exit Sub
        End If
        If MsgBox("Do you wish to replace the selected name with your edit name?", MsgBoxStyle.YesNo, "Replace Name") = MsgBoxResult.No Then Exit Sub
        ' The old entry is removed before the new one is inserted, so insert_namelist sees a list
        ' without it.
        name_lb.Items.RemoveAt(name_lb.SelectedIndex)

        insert_namelist(combined)
        place_name_panel()

        names_changed = True

    End Sub
    ''' <summary>
    ''' Builds the list entry as the trimmed Latin name, a space, then the trimmed common name in
    ''' brackets. For example, "Acer " and " Maple" give "Acer (Maple)", and an empty common box
    ''' gives "Acer ()".
    ''' </summary>
    Private Function combined() As String
        combined = Trim(lat_tb.Text) & " (" & Trim(comm_tb.Text) & ")"
    End Function
    ''' <summary>
    ''' Adds a new entry to the name list, using the same validation and duplicate check as the
    ''' replace button.
    ''' </summary>
    Private Sub np_a_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles np_a.Click
        If chk_latin_name() = False Then Exit Sub
        If find_latin_name(lat_tb.Text) <> "" Then
            do_message(3, 13)
            Exit Sub
        End If

        insert_namelist(combined)
        place_name_panel()

        names_changed = True
    End Sub
    ''' <summary>
    ''' Needs a selected entry and a Yes from do_mboxx(5, 5). The panel is redrawn after the entry
    ''' is removed.
    ''' </summary>
    Private Sub np_d_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles np_d.Click
        If name_lb.SelectedIndex < 0 Then Exit Sub
        If do_mboxx(5, 5) = False Then Exit Sub
        name_lb.Items.RemoveAt(name_lb.SelectedIndex)
        names_changed = True
        place_name_panel()
    End Sub
    Private Sub np_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles np_c.Click
        If name_lb.SelectedIndex < 0 Then Exit Sub
        ' Splits the selected entry back into its Latin part (1) and its common part (2) so it can
        ' be edited and then replaced or added.
        lat_tb.Text = get_name_part(CStr(name_lb.Items.Item(name_lb.SelectedIndex)), 1)
        comm_tb.Text = get_name_part(CStr(name_lb.Items.Item(name_lb.SelectedIndex)), 2)
        place_name_panel()
    End Sub
    ''' <summary>
    ''' Saves the name list to a text file, one entry per line. An empty list never opens the
    ''' dialog.
    ''' </summary>
    Private Sub np_e_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles np_e.Click

        If name_lb.Items.Count <= 0 Then Exit Sub
        sd.FileName = ""
        sd.FilterIndex = 1
        sd.Filter = "Text files (*.txt)|*.txt"
        If sd.ShowDialog = System.Windows.Forms.DialogResult.OK Then

            Dim cool As StreamWriter
            Try
                cool = New StreamWriter(sd.FileName)
                ' gp_integer is a shared form-level counter, not a local, so any other code that
                ' uses it sees the last index written here.
                For gp_integer = 0 To name_lb.Items.Count - 1
                    cool.WriteLine(name_lb.Items.Item(gp_integer))
                Next
                cool.Close()
            Catch
                MsgBox(Err.Description, MsgBoxStyle.Information, "File Save Error")
            End Try
        End If
    End Sub

    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        ' Opens tab 3 with its first sub-tab selected. MenuItem7 below does the same.
        errtab.SelectedIndex = 0
        taby.SelectedIndex = 3
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        ' Builds the information box text in the shared tp string, with the program version after
        ' the name.
        tp = "ValbeFen V" & version & vbCrLf & vbCrLf
        tp = tp & "Design and Programming by" & vbCrLf
        tp = tp & "Dana Whitfield" & vbCrLf & vbCrLf
        tp = tp & "Copyright 2009/2012" & vbCrLf & vbCrLf
        MsgBox(tp, MsgBoxStyle.OkOnly, "Information")
    End Sub

    ''' <summary>
    ''' Reloads the built-in comments and recommendations, but only when no trees are loaded. The
    ''' two arrays are filled first, then the two combos, then the arrays are saved and the edit
    ''' view is refreshed, so each step reads what the step before it produced.
    ''' </summary>
    Private Sub Button34_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button34.Click
        If total_trees <> 0 Then
            MsgBox("This option is only available when NO trees are present within the list. Save your file and select NEW and then return to this option.", MsgBoxStyle.Exclamation, "Load Defaults")
            Exit Sub
        End If
        If MsgBox("Select YES to Load the default comments and recommendations. Existing comments and recommendations will be lost.", MsgBoxStyle.YesNo, "Load Defaults") = MsgBoxResult.No Then Exit Sub
        loadarray_com_rec(7)
        loadarray_com_rec(8)
        loadcb_com_rec(5)
        loadcb_com_rec(6)
        save_array_com_rec(True)
        load_com_rec_edit()


    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        modd_tab.SelectedIndex = 1
        taby.SelectedIndex = 4
    End Sub

    Private Sub MenuItem18_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click

        modd_tab.SelectedIndex = 0
        taby.SelectedIndex = 4
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        errtab.SelectedIndex = 1
        taby.SelectedIndex = 3
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        errtab.SelectedIndex = 0
        taby.SelectedIndex = 3
    End Sub

    ''' <summary>
    ''' While from_edit is nonzero, the user cannot leave page 1. Setting SelectedIndex here raises
    ''' this event again, and that second pass stops at the first test because the index is now 1.
    ''' </summary>
    Private Sub modd_tab_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles modd_tab.SelectedIndexChanged
        If modd_tab.SelectedIndex <> 1 Then
            If from_edit <> 0 Then
                modd_tab.SelectedIndex = 1 : Exit Sub
            End If
        End If

    End Sub

    Private Sub Button35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button35.Click
        If do_mboxx(7, 0) = False Then Exit Sub
        clear_details()
    End Sub

    Private Sub Button36_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button36.Click
        If do_mboxx(13, 0) = False Then Exit Sub

        load_name_list(0)
        place_name_panel()
        names_changed = True

    End Sub

    Private Sub taby_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles taby.Validating

    End Sub

    ''' <summary>
    ''' Unchecks all three map range options, so the caller can then check just one.
    ''' </summary>
    Private Sub clear_all_show()
        show_5000.Checked = False
        show_1000.Checked = False
        show_all.Checked = False
    End Sub

    Private Sub show_5000_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles show_5000.Click
        set_5000()
        dsp_map()
    End Sub

    ''' <summary>
    ''' avoid stays True while set_dsp_all changes the view. The map is then drawn once with
    ''' dsp_map.
    ''' </summary>
    Private Sub za_menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles za_menu.Click
        avoid = True
        set_dsp_all()
        avoid = False
        dsp_map()
    End Sub


    ''' <summary>
    ''' Stores the current zoom and scroll position. store_stat records that a stored view exists,
    ''' and map_menus refreshes the menus.
    ''' </summary>
    Private Sub sv_menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sv_menu.Click
        store_stat = True
        store_zoom = zoom_rate
        store_x = view_x
        store_y = view_y
        map_menus()
    End Sub

    ''' <summary>
    ''' Restores the stored view and does nothing if none was stored. The zoom is set before the
    ''' scroll bars, and with avoid raised, so the map is drawn once at the end.
    ''' </summary>
    Private Sub zs_menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zs_menu.Click
        If store_stat = False Then Exit Sub
        avoid = True
        zoom_rate = store_zoom
        vsb.Value = CInt(store_y)
        hsb.Value = CInt(store_x)
        avoid = False
        dsp_map()

    End Sub

    Private Sub pp_tb3_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pp_tb3.GotFocus
        ' Each paste box reports its own focus code: pp_tb1 to pp_tb4 use 100 to 103.
        got_focus(102)
    End Sub

    Private Sub pp_tb3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pp_tb3.TextChanged

    End Sub

    Private Sub pp_tb4_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pp_tb4.GotFocus
        got_focus(103)
    End Sub

    Private Sub pp_tb4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pp_tb4.TextChanged

    End Sub

    Private Sub Button43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button43.Click
        ' Empties all four paste boxes at once.
        pp_tb1.Text = "" : pp_tb2.Text = "" : pp_tb3.Text = "" : pp_tb4.Text = ""

    End Sub

    Private Sub Button44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button44.Click
        ppan.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the paste panel at the top of the visible part of the scrolled edi_t, or hides it if
    ''' it is already shown.
    ''' </summary>
    Private Sub toggle_paste_panel()
        If ppan.Visible = False Then
            ' When content is scrolled down, AutoScrollPosition.Y is negative, so negating it
            ' gives the scroll offset. For example, a scroll of 250 px gives Y = -250 and Top =
            ' 250.
            ppan.Top = edi_t.AutoScrollPosition.Y * -1
            ' Centres the panel across edit_panel. An 800 px panel and a 400 px ppan give Left =
            ' 200, and CInt rounds a half-pixel result to even.
            ppan.Left = CInt((edit_panel.Width - ppan.Width) / 2)
            ppan.Visible = True
        Else
            ppan.Visible = False
        End If

    End Sub


    Private Sub pp_b1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pp_b1.Click
        ' Each of the four paste buttons sends the text of its own box to paste_text.
        paste_text(pp_tb1.Text)
    End Sub

    Private Sub Button38_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button38.Click
        paste_text(pp_tb2.Text)
    End Sub

    Private Sub Button39_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button39.Click
        paste_text(pp_tb3.Text)
    End Sub

    Private Sub Button42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button42.Click
        paste_text(pp_tb4.Text)
    End Sub

    Private Sub age_combo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles age_combo.SelectedIndexChanged

    End Sub

    Private Sub Button45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button45.Click
        toggle_paste_panel()
    End Sub

    Private Sub Button47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button47.Click
        toggle_paste_panel()
    End Sub

    Private Sub rb10_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb10.CheckStateChanged

    End Sub

    Private Sub x_tb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles x_tb.TextChanged

    End Sub

    Private Sub pp_tb1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pp_tb1.GotFocus
        got_focus(100)
    End Sub

    Private Sub pp_tb1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pp_tb1.TextChanged

    End Sub

    Private Sub pp_tb2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pp_tb2.GotFocus
        got_focus(101)
    End Sub

    Private Sub MenuItem22_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        ' A True result from chk_changes stops the demo load. sys_dir is joined directly to the
        ' file name, so it must already end with a path separator.
        If chk_changes() = True Then Exit Sub

        loadit(sys_dir & "demo4_valbefen.aqs")
        dsp_lista()
    End Sub

    Private Sub pb3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb3.Click

    End Sub

    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        ' The map is redrawn only when open_plan(1) reports success.
        If open_plan(1) = False Then Exit Sub
        dsp_map()
    End Sub

    Private Sub zam_but_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zam_but.Click
        ' Sets control to 77, or to 78 in Button48, before opening tab 1, so code there can tell
        ' which button opened it.
        control = 77
        taby.SelectedIndex = 1
    End Sub

    Private Sub Button48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button48.Click
        control = 78
        taby.SelectedIndex = 1
    End Sub
    ''' <summary>
    ''' Flips ip.Enabled. Each of the many keyboard buttons below calls this one method.
    ''' </summary>
    Private Sub toggle_keyboard()
        If ip.Enabled = True Then
            ip.Enabled = False
        Else
            ip.Enabled = True
        End If
    End Sub

    Private Sub Button49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button49.Click
        toggle_keyboard()
    End Sub
    Private Sub Button52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button52.Click
        toggle_keyboard()
    End Sub
    Private Sub Button53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button53.Click
        ' The focus moves to the comment box after the toggle. Button54 does the same for the
        ' recommendation box.
        toggle_keyboard() : com_tbux.Focus()
    End Sub
    Private Sub Button54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button54.Click
        toggle_keyboard() : rec_tbux.Focus()
    End Sub
    Private Sub Button59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button59.Click
        toggle_keyboard()
    End Sub
    Private Sub Button77_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button77.Click
        toggle_keyboard()
    End Sub
    Private Sub Button58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button58.Click
        toggle_keyboard()
    End Sub

    Private Sub Button60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button60.Click
        toggle_keyboard()
    End Sub
    Private Sub Button61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button61.Click
        toggle_keyboard()
    End Sub
    Private Sub Button62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button62.Click
        toggle_keyboard()
    End Sub
    Private Sub Button57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button57.Click
        ' Puts the text of the recommendation box on the clipboard.
        Clipboard.SetDataObject(rec_tbux.Text)
    End Sub
    Private Sub Button56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button56.Click

        Dim iData As System.Windows.Forms.IDataObject
        ' Reads whatever is on the clipboard. Data in other formats is ignored.
        iData = Clipboard.GetDataObject()

        ' If the data is available in text format, append the text to the TextBox.
        If iData.GetDataPresent(DataFormats.Text) Then
            rec_tbux.Text = rec_tbux.Text & CStr(iData.GetData(DataFormats.Text))
        End If

    End Sub
    Private Sub Button55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button55.Click

        If MsgBox("Clear All Text?", MsgBoxStyle.YesNo, "TextBox") = MsgBoxResult.Yes Then
            rec_tbux.Text = ""
        End If

    End Sub

    Private Sub map_showh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles map_showh.Click
        ' Flips this option's tick and always clears map_showr and map_shown, then redraws the
        ' map.
        If map_showh.Checked = False Then
            map_showh.Checked = True
        Else
            map_showh.Checked = False
        End If

        map_showr.Checked = False
        map_shown.Checked = False
        dsp_map()


    End Sub

    Private Sub Button64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button64.Click
        toggle_keyboard()
    End Sub

    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        ' Or, unlike OrElse, runs both getarune and getaruner every time. runic(1) is called, and
        ' the save stopped, only when one of them fails and chk_list(1) also fails.
        If getarune() = False Or getaruner() = False Then

            If chk_list(1) = False Then
                runic(1)
                Exit Sub
            End If
        End If

        sd.FileName = aux_file_name
        sd.FilterIndex = 1
        sd.Filter = "Text files (*.txt)|*.txt"
        If sd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Try
                ' aux_file_name is updated before processit runs, so it keeps the new path even if
                ' processing throws.
                aux_file_name = sd.FileName
                processit(88, current_tree, pro_file_name, False)
                remind_save()
            Catch
                MsgBox(Err.Description, MsgBoxStyle.Information, "File Error")
            End Try
        End If


    End Sub

    Private Sub Button65_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button65.Click
        ' com_returna is set before moving to tab 0: 2 here and 0 in Button66.
        com_returna = 2
        taby.SelectedIndex = 0
    End Sub

    Private Sub Button66_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button66.Click
        com_returna = 0
        taby.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Writes the current comment file, then a single marker line, then the recommendation file,
    ''' into one file. The import handler below splits it back at that marker.
    ''' </summary>
    Private Sub exp_but_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exp_but.Click
        sd.FileName = ""
        sd.FilterIndex = 1
        sd.Filter = "ATM Files (*.atm)|*.atm"
        If sd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Try
                ' File.Delete does not throw when the file does not exist, and a failure here only
                ' shows a message, so writing still goes ahead.
                File.Delete(sd.FileName)
            Catch
                MsgBox(Err.Description, MsgBoxStyle.Information, "File Delete Error")
            End Try
            Dim conny As StreamWriter = Nothing
            Dim connyread As StreamReader = Nothing
            Try
                conny = New StreamWriter(sd.FileName)
                connyread = New StreamReader(com_file)
                While connyread.Peek <> -1
                    tp = connyread.ReadLine : conny.WriteLine(tp)
                End While
                connyread.Close()
                connyread = New StreamReader(rec_file)
                conny.WriteLine("thefountainofautumn")
                While connyread.Peek <> -1
                    tp = connyread.ReadLine : conny.WriteLine(tp)
                End While
                connyread.Close()
                conny.Close()

            Catch
                MsgBox(Err.Description, MsgBoxStyle.Information, "File Save Error")
                If connyread IsNot Nothing Then connyread.Close()
                If conny IsNot Nothing Then conny.Close()
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Imports a file made by the export handler, and only when no trees are loaded. Lines before
    ''' the marker go to com_file and lines after it go to rec_file, and the marker itself is
    ''' dropped. A file with no marker puts every line into com_file and leaves rec_file empty.
    ''' </summary>
    Private Sub Button69_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button69.Click
        If total_trees <> 0 Then
            MsgBox("This option is only available when NO trees are present within the schedule list. Save your file and select NEW and then return to this option.", MsgBoxStyle.Exclamation, "Load Defaults")
            Exit Sub
        End If
        od.FileName = ""
        od.FilterIndex = 1
        od.Filter = "ATM Files (*.atm)|*.atm"
        If od.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Dim conny As StreamWriter = Nothing
            Dim connyread As StreamReader
            Try
                ' The import file is opened before the current files are deleted, so a file that
                ' cannot be read leaves the old comments and recommendations in place.
                connyread = New StreamReader(od.FileName)
            Catch
                MsgBox(Err.Description, MsgBoxStyle.Information, "File Error")
                Exit Sub
            End Try
            Try
                File.Delete(com_file)
                File.Delete(rec_file)
            Catch
                MsgBox(Err.Description, MsgBoxStyle.Information, "File Delete Error")
            End Try
            Try
                conny = New StreamWriter(com_file)

                While connyread.Peek <> -1
                    tp = connyread.ReadLine
                    ' Exit While leaves the reader just after the marker, so the second loop
                    ' carries on from the recommendation lines.
                    If tp = "thefountainofautumn" Then Exit While
                    conny.WriteLine(tp)
                End While
                conny.Close()
                conny = New StreamWriter(rec_file)

                While connyread.Peek <> -1
                    tp = connyread.ReadLine
                    conny.WriteLine(tp)
                End While
                connyread.Close()
                conny.Close()
                ' The arrays are reloaded from the new files, then the two combos and the edit
                ' view are rebuilt from those arrays.
                loadarray_com_rec(3)
                loadarray_com_rec(4)
                loadcb_com_rec(5)
                loadcb_com_rec(6)
                load_com_rec_edit()
            Catch
                MsgBox(Err.Description, MsgBoxStyle.Information, "File Save Error")
                connyread.Close()
                If conny IsNot Nothing Then conny.Close()
            End Try

        End If

    End Sub
    ''' <summary>
    ''' Returns a bearing from 0 up to 360 degrees. 0 points along +y, 90 along +x, 180 along -y and
    ''' 270 along -x. For example, dx = 10 and dy = -10 give a raw 45 and then 180 - 45 = 135. dx =
    ''' -10 and dy = 0 give a raw 90 and then 180 + 90 = 270.
    ''' </summary>
    Friend Function get_bearing(ByVal sourcex As Double, ByVal sourcey As Double, ByVal targx As Double, ByVal targy As Double) As Single
        Dim diffx As Double, diffy As Double
        Dim rower As Double
        diffx = targx - sourcex : diffy = targy - sourcey
        ' Converts the slope to a bearing in degrees; one_degree is one degree in radians. When
        ' diffy is 0 the ratio is infinite and Atan gives 90, so a purely sideways move still gets
        ' a bearing.
        rower = Math.Atan(Math.Abs(diffx) / Math.Abs(diffy)) / one_degree
        ' The three tests map the 0 to 90 raw angle into its quadrant. When dx >= 0 and dy >= 0,
        ' the raw angle is kept.
        If diffx > 0 And diffy < 0 Then rower = 180 - rower
        If diffx <= 0 And diffy <= 0 Then rower = 180 + rower
        If diffx < 0 And diffy > 0 Then rower = 360 - rower
        get_bearing = CSng(rower)

    End Function

    ''' <summary>
    ''' Straight-line distance in Double. For example, (0,0) to (3,4) gives 5.
    ''' </summary>
    Friend Function get_double_distance(ByVal sourcex As Double, ByVal sourcey As Double, ByVal targx As Double, ByVal targy As Double) As Double
        targx = Math.Abs(targx - sourcex) : targy = Math.Abs(targy - sourcey)
        get_double_distance = Math.Pow(Math.Pow(targx, 2) + Math.Pow(targy, 2), 0.5)

    End Function

    ''' <summary>
    ''' The same straight-line distance in Single. Math.Pow works in Double, and CSng narrows only
    ''' the final result.
    ''' </summary>
    Friend Function get_single_distance(ByVal sourcex As Single, ByVal sourcey As Single, ByVal targx As Single, ByVal targy As Single) As Single
        targx = Math.Abs(targx - sourcex)
        targy = Math.Abs(targy - sourcey)
        get_single_distance = CSng(Math.Pow(Math.Pow(targx, 2) + Math.Pow(targy, 2), 0.5))

    End Function

    ''' <summary>
    ''' The scroll bar value nearest to v within the bar's Minimum to Maximum, so the view stops at
    ''' the plan's edge.
    ''' </summary>
    Private Function in_bar(ByVal sb As ScrollBar, ByVal v As Double) As Integer
        ' For example, with Minimum 0 and Maximum 1000, v = -30 gives 0, v = 1250 gives 1000 and v
        ' = 412.6 gives 413.
        in_bar = CInt(Math.Min(Math.Max(v, sb.Minimum), sb.Maximum))
    End Function

    ''' <summary>
    ''' Ends a press on the map. A release more than 20 px from the press point in either axis is a
    ''' drag. A drag draws orange arrowheads along its path and scrolls the view by the drag scaled
    ''' by zoom_rate.
    ''' </summary>
    Private Sub apb_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles apb.MouseUp

        Dim dbl As Single, bdx As Single, hyp As Single
        Dim dx As Single, dy As Single

        If map_loaded = False Then Exit Sub
        If draw_interrupt <> 0 Then Exit Sub
        If tap_state = 0 Then Exit Sub

        If tap_state = 1 Or tap_state = 2 Then

            ' dx and dy are taken before the arrowhead loop moves press_px_x and press_px_y, so
            ' the scroll below uses the whole drag. For example, dx = 15 and dy = -25 counts as a
            ' drag because |dy| > 20.
            dx = e.X - press_px_x : dy = e.Y - press_px_y

            If Math.Abs(dx) > 20 Or Math.Abs(dy) > 20 Then

                gp_pen.Width = 2 : gp_pen.Color = Color.Orange

                ' Each arrowhead has two 16 px arms set 40 degrees either side of the drag
                ' bearing. The arms point back from the tip along the drag.
                dbl = get_bearing(press_px_x, press_px_y, e.X, e.Y)
                bdx = CSng(Math.Sin((dbl - 40) * one_degree) * 16)
                Dim bdy As Single = CSng(Math.Cos((dbl - 40) * one_degree) * 16)
                hyp = CSng(Math.Sin((dbl + 40) * one_degree) * 16)
                Dim hyy As Single = CSng(Math.Cos((dbl + 40) * one_degree) * 16)

                ' Draws ten arrowheads along the drag line, moving one ninth of the drag each
                ' time. The tenth one (gp_short = 9) lands exactly on the release point. Note that
                ' this moves press_px_x and press_px_y.
                For gp_short = 0 To 9
                    apb_gra.DrawLine(gp_pen, CInt(press_px_x - bdx), CInt(press_px_y - bdy), CInt(press_px_x), CInt(press_px_y))
                    apb_gra.DrawLine(gp_pen, CInt(press_px_x - hyp), CInt(press_px_y - hyy), CInt(press_px_x), CInt(press_px_y))
                    press_px_x = press_px_x + dx / 9 : press_px_y = press_px_y + dy / 9


                Next
                apb.Refresh()
                ' The new scroll values are clamped by in_bar, so a long drag stops the view at
                ' the edge.
                avoid = True : vsb.Value = in_bar(vsb, view_y + dy * zoom_rate) : hsb.Value = in_bar(hsb, view_x + dx * zoom_rate) : avoid = False
                tap_state = 0 : map_mode = 0
                ' If the map is still drawing, draw_interrupt = 1 hands the redraw over and
                ' dsp_map is not called here.
                If map_running = True Then draw_interrupt = 1 : set_scroll_rates() : Exit Sub

                set_scroll_rates()
                dsp_map()
                Exit Sub
            End If
        End If


        ' A short release in mode 2 becomes event 2 when the map is running. Otherwise it just
        ' resets tap_state.
        If tap_state = 2 Then
            tap_state = 0
            If map_running = True Then
                draw_interrupt = 2
                Exit Sub
            End If

        End If
        tap_state = 0
    End Sub

    ''' <summary>
    ''' Copies the five user lists into their edit boxes. Each label goes to its fk box, and each
    ''' combo becomes one line per non-blank item in its dk box. For example, items "", "Red",
    ''' "Blue" give "Red" CRLF "Blue" CRLF. ddm_changed is then cleared, so later edits can be
    ''' detected.
    ''' </summary>
    Private Sub load_ddm_boxes()
        fk1.Text = u1l.Text : dk1.Text = ""
        If u1c.Items.Count > 0 Then
            For gp_integer = 0 To u1c.Items.Count - 1
                If u1c.Items(gp_integer) <> "" Then dk1.Text = dk1.Text & u1c.Items(gp_integer) & vbCrLf
            Next
        End If
        fk2.Text = u2l.Text : dk2.Text = ""
        If u2c.Items.Count > 0 Then
            For gp_integer = 0 To u2c.Items.Count - 1
                If u2c.Items(gp_integer) <> "" Then dk2.Text = dk2.Text & u2c.Items(gp_integer) & vbCrLf
            Next
        End If

        fk3.Text = u3l.Text : dk3.Text = ""
        If u3c.Items.Count > 0 Then
            For gp_integer = 0 To u3c.Items.Count - 1
                If u3c.Items(gp_integer) <> "" Then dk3.Text = dk3.Text & u3c.Items(gp_integer) & vbCrLf
            Next
        End If

        fk4.Text = u4l.Text : dk4.Text = ""
        If u4c.Items.Count > 0 Then
            For gp_integer = 0 To u4c.Items.Count - 1
                If u4c.Items(gp_integer) <> "" Then dk4.Text = dk4.Text & u4c.Items(gp_integer) & vbCrLf
            Next
        End If

        fk5.Text = u5l.Text : dk5.Text = ""
        If u5c.Items.Count > 0 Then
            For gp_integer = 0 To u5c.Items.Count - 1
                If u5c.Items(gp_integer) <> "" Then dk5.Text = dk5.Text & u5c.Items(gp_integer) & vbCrLf
            Next
        End If


        ddm_changed = False

    End Sub
    ''' <summary>
    ''' Works in two calls that share temp_array. The first call copies the combo's items into
    ''' temp_array and returns True. The next call keeps only items not already stored, comparing
    ''' without case, and returns True if any remain. Index 0 is skipped because fill_ddm_combo always
    ''' puts a blank entry there. A combo with one item or fewer returns False and leaves temp_array
    ''' as it was.
    ''' </summary>
    Private Function find_removed_items(ByVal zig As System.Windows.Forms.ComboBox) As Boolean

        Dim aha As Short, gaaa() As String, gah As Short
        If zig.Items.Count > 1 Then
            If temp_array_count = 0 Then
                ' temp_array gets one more slot than the items it will hold, because the blank
                ' item 0 is not copied.
                ReDim temp_array(zig.Items.Count)
                For aha = 1 To CShort(zig.Items.Count - 1)
                    temp_array(temp_array_count) = zig.Items(aha) : temp_array_count = CShort(temp_array_count + 1)
                Next : find_removed_items = True
                Exit Function
            End If
            If temp_array_count <> 0 Then
                ' gaaa holds items 1 up to Count-1 at indices 0 up to Count-2, and the loops below
                ' use that same range.
                ReDim gaaa(zig.Items.Count - 1)
                For aha = 1 To CShort(zig.Items.Count - 1)
                    gaaa(aha - 1) = zig.Items(aha)
                Next
                For aha = 0 To CShort(zig.Items.Count - 2)
                    For gah = 0 To CShort(temp_array_count - 1)
                        ' For example, a first call with "", "A", "B" stores [A, B]. A second call
                        ' with "", "b", "D" clears "b" to leave [D], and returns True.
                        If temp_array(gah).ToUpper = gaaa(aha).ToUpper Then gaaa(aha) = ""
                    Next
                Next
                ' After the second call, temp_array holds only the leftovers. When none remain,
                ' the count is 0, so the next call acts as a first call again.
                temp_array_count = 0 : ReDim temp_array(zig.Items.Count)
                For aha = 0 To CShort(zig.Items.Count - 2)
                    If gaaa(aha) <> "" Then temp_array(temp_array_count) = gaaa(aha) : temp_array_count = CShort(temp_array_count + 1)
                Next
                If temp_array_count <> 0 Then find_removed_items = True : Exit Function

            End If
        End If

    End Function
    ''' <summary>
    ''' fill_ddm_combo fills a combo from temp_array. Each convert_ddm call must therefore come right
    ''' before its own fill_ddm_combo, or a combo gets the previous list.
    ''' </summary>
    Private Sub apply_ddm_boxes()
        ' Each label is trimmed and stored. convert_ddm then parses the edit box text, and
        ' fill_ddm_combo rebuilds the combo from that result. apply_user_labels runs once, after
        ' all five lists are rebuilt.
        u1l.Text = Trim(fk1.Text) : convert_ddm(dk1.Text) : fill_ddm_combo(u1c)
        u2l.Text = Trim(fk2.Text) : convert_ddm(dk2.Text) : fill_ddm_combo(u2c)
        u3l.Text = Trim(fk3.Text) : convert_ddm(dk3.Text) : fill_ddm_combo(u3c)
        u4l.Text = Trim(fk4.Text) : convert_ddm(dk4.Text) : fill_ddm_combo(u4c)
        u5l.Text = Trim(fk5.Text) : convert_ddm(dk5.Text) : fill_ddm_combo(u5c)

        apply_user_labels()
    End Sub

    ''' <summary>
    ''' The list always starts with a blank entry, even when temp_array is empty. find_removed_items and
    ''' load_ddm_boxes both rely on that leading blank.
    ''' </summary>
    Private Sub fill_ddm_combo(ByVal az As System.Windows.Forms.ComboBox)
        Dim gah As Short
        ' The combo is cleared before the leading blank and the items from temp_array are added in
        ' order. Repeated items are kept.
        If az.Items.Count <> 0 Then az.Items.Clear()
        az.Items.Add("")
        If temp_array_count = 0 Then Exit Sub
        For gah = 0 To CShort(temp_array_count - 1)
            az.Items.Add(temp_array(gah))
        Next

    End Sub

    Private Sub MenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        ' Sets map_mode to 243 here, or 244 in MenuItem29, and then refreshes the map menus.
        map_mode = 243
        map_menus()
    End Sub

    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        map_mode = 244
        map_menus()
    End Sub

    ''' <summary>
    ''' Adds a half step to the number at the start of the text. Val reads only the leading numeric
    ''' part, so "3.5m" gives " 4" and an empty box gives " .5". Str puts a leading space before
    ''' non-negative results.
    ''' </summary>
    Private Function add_half(ByVal rum As String) As String
        add_half = Str(CSng(Val(rum) + 0.5))
    End Function

    Private Sub ehbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ehbut.Click
        ' Each half-step button adds 0.5 to its own combo in place.
        e_combo.Text = add_half(e_combo.Text)
    End Sub

    Private Sub whbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles whbut.Click
        w_combo.Text = add_half(w_combo.Text)
    End Sub

    Private Sub nhbut_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nhbut.Click
        n_combo.Text = add_half(n_combo.Text)
    End Sub

    Private Sub shbut_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shbut.Click
        s_combo.Text = add_half(s_combo.Text)
    End Sub

    Private Sub uhgt_but_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uhgt_but.Click
        ' Copies the height value across unchanged, with no half step added.
        uhgt_combo.Text = hgt_combo.Text
    End Sub

    Private Sub phbut_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles phbut.Click
        hgt_combo.Text = add_half(hgt_combo.Text)
    End Sub
End Class
