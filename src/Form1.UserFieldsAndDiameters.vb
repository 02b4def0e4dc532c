' Event handlers for one part of the main form: two pairs of source and target lists (afs to aft,
' et1 to et2), ten user-field boxes with focus tracking, two user circles on the map and their
' crossing points, the diameter list, and menu items that load, save or reset files and
' preferences. The handlers share form state rather than passing values: each box's GotFocus
' handler writes user_field_focus and refocus_user_field reads it, every user-field edit sets
' ddm_changed, and map_mode decides which user_circlez row Button78 fills. Circle entry runs in
' order: picked_xx and picked_yy must hold a point before Button78 stores it with the radius typed
' into ert, and then the map is redrawn. Several clears, rebuilds, imports and resets first call
' do_mboxx and stop when it returns False. The diameter handlers all defer to upd_diam unless
' ignore_changes is True.
Imports ValbeFen.main_sec
Imports System.IO
Imports System.ComponentModel
Imports Microsoft.WindowsCE.Forms
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the n_combo text into the s_combo, e_combo and w_combo boxes, so one entry fills all
    ''' four.
    ''' </summary>
    Private Sub ncb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ncb.Click
        s_combo.Text = n_combo.Text
        e_combo.Text = n_combo.Text
        w_combo.Text = n_combo.Text
    End Sub

    Private Sub lhbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lhbut.Click
        lhgt_combo.Text = add_half(lhgt_combo.Text)

    End Sub

    ''' <summary>
    ''' Adds the item selected in afs to the end of aft unless an equal item is already there, then
    ''' selects the new item. With nothing selected in afs, or a duplicate found, aft is left
    ''' unchanged.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim i As Int16

        If (afs.SelectedIndex >= 0) Then
            If (aft.Items.Count = 0) = False Then
                For i = 0 To aft.Items.Count - 1
                    ' The first equal item ends the handler, so aft never holds the same entry
                    ' twice through this button.
                    If afs.Items(afs.SelectedIndex) = aft.Items(i) Then
                        Exit Sub

                    End If
                Next
            End If
            aft.Items.Add(afs.Items(afs.SelectedIndex))
            ' The new item is always last, so its index is Count - 1.
            aft.SelectedIndex = aft.Items.Count - 1

        End If
    End Sub


    ''' <summary>
    ''' Removes only the selected aft item. With no selection, SelectedIndex is -1 and nothing
    ''' happens.
    ''' </summary>
    Private Sub Button67_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button67.Click
        If (aft.SelectedIndex >= 0) Then
            aft.Items.RemoveAt(aft.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected aft item up one place. Index 0 is excluded because there is no row above
    ''' it.
    ''' </summary>
    Private Sub Button68_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button68.Click
        If ((aft.Items.Count = 0) = False) Then
            If aft.SelectedIndex >= 1 Then
                Dim iz As Int16
                iz = aft.SelectedIndex
                ' tp is a shared field, not a local, and it is reused by every move handler to
                ' hold the item between RemoveAt and Insert.
                tp = aft.Items(iz)
                aft.Items.RemoveAt(iz)
                ' After RemoveAt the rows below shift up, so inserting at iz - 1 puts the item
                ' above its old neighbour. For example, with items A, B, C and B selected (iz =
                ' 1), the list becomes B, A, C and index 0 is selected.
                aft.Items.Insert(iz - 1, tp)
                aft.SelectedIndex = iz - 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected aft item down one place. The last item (index Count - 1) and a missing
    ''' selection (-1) are both excluded.
    ''' </summary>
    Private Sub Button70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button70.Click
        If ((aft.Items.Count = 0) = False) Then
            If aft.SelectedIndex >= 0 Then
                If aft.SelectedIndex < aft.Items.Count - 1 Then
                    Dim iz As Int16
                    iz = aft.SelectedIndex
                    tp = aft.Items(iz)
                    aft.Items.RemoveAt(iz)
                    ' After removal the list is one shorter, so inserting at iz + 1 puts the item
                    ' after its old lower neighbour. For example, with A, B, C and A selected, the
                    ' list becomes B, A, C.
                    aft.Items.Insert(iz + 1, tp)
                    aft.SelectedIndex = iz + 1

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each fk and dk GotFocus handler stores its own code (fk2 is 6), so refocus_user_field can
    ''' later return to the box last used.
    ''' </summary>
    Private Sub fk2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fk2.GotFocus
        user_field_focus = 6
    End Sub

    ''' <summary>
    ''' Any edit in a user-field box marks the user-field data as changed. Text set by code raises
    ''' the same event, so reset_user_fields(True) also sets the flag.
    ''' </summary>
    Private Sub fk2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fk2.TextChanged
        ddm_changed = True
    End Sub
    ''' <summary>
    ''' user_field_focus holds the last focused user-field box. Codes 0 to 4 are dk1 to dk5 and codes 5 to 9
    ''' are fk1 to fk5. Any other value moves focus nowhere.
    ''' </summary>
    Private Sub refocus_user_field()
        ' The tests are independent Ifs on one value, so at most one Focus call runs.
        If user_field_focus = 0 Then
            dk1.Focus()
        End If
        If user_field_focus = 1 Then
            dk2.Focus()
        End If
        If user_field_focus = 2 Then
            dk3.Focus()
        End If
        If user_field_focus = 3 Then
            dk4.Focus()
        End If
        If user_field_focus = 4 Then
            dk5.Focus()
        End If

        If user_field_focus = 5 Then
            fk1.Focus()
        End If
        If user_field_focus = 6 Then
            fk2.Focus()
        End If
        If user_field_focus = 7 Then
            fk3.Focus()
        End If
        If user_field_focus = 8 Then
            fk4.Focus()
        End If
        If user_field_focus = 9 Then
            fk5.Focus()
        End If

    End Sub
    ''' <summary>
    ''' The keyboard is toggled first and focus is then sent back to the last user-field box, so
    ''' typing continues in that box rather than on the button.
    ''' </summary>
    Private Sub Button72_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button72.Click
        toggle_keyboard()
        refocus_user_field()
    End Sub

    ''' <summary>
    ''' After confirmation, aft is replaced by a full copy of afs.
    ''' </summary>
    Private Sub Button75_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button75.Click
        If (do_mboxx(8) = False) Then
            Exit Sub

        End If
        fill_aft_from_afs()

    End Sub
    ''' <summary>
    ''' Clears aft and copies every afs item in order. Unlike Button2, it does no duplicate check,
    ''' so any repeats in afs are copied as they are.
    ''' </summary>
    Private Sub fill_aft_from_afs()
        If ((aft.Items.Count = 0) = False) Then
            aft.Items.Clear()

        End If
        Dim iz As Int16
        For iz = 0 To afs.Items.Count - 1
            aft.Items.Add(afs.Items(iz))

        Next

    End Sub

    ''' <summary>
    ''' After confirmation, empties aft. afs is not touched.
    ''' </summary>
    Private Sub Button76_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button76.Click
        If (do_mboxx(7) = False) Then
            Exit Sub

        End If
        If ((aft.Items.Count = 0) = False) Then
            aft.Items.Clear()

        End If

    End Sub

    ''' <summary>
    ''' Uses the same confirmation code (8) as Button75, which rebuilds aft alone.
    ''' </summary>
    Private Sub Button16_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        If (do_mboxx(8) = False) Then
            Exit Sub

        End If
        If ((et2.Items.Count = 0) = False) Then
            et2.Items.Clear()

        End If
        Dim iz As Int16
        ' et2 is rebuilt from et1, and then aft is rebuilt from afs by fill_aft_from_afs, so this button
        ' resets both target lists.
        For iz = 0 To et1.Items.Count - 1
            et2.Items.Add(et1.Items(iz))

        Next
        fill_aft_from_afs()
    End Sub

    ''' <summary>
    ''' After confirmation, empties et2 only. Unlike Button16, it leaves aft as it is.
    ''' </summary>
    Private Sub Button14_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        If (do_mboxx(7) = False) Then
            Exit Sub

        End If
        If ((et2.Items.Count = 0) = False) Then
            et2.Items.Clear()

        End If
    End Sub

    ''' <summary>
    ''' Same move-up logic as Button68, applied to et2. Index 0 cannot move.
    ''' </summary>
    Private Sub Button46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button46.Click
        If ((et2.Items.Count = 0) = False) Then
            If et2.SelectedIndex >= 1 Then
                Dim iz As Int16
                iz = et2.SelectedIndex
                tp = et2.Items(iz)
                et2.Items.RemoveAt(iz)
                et2.Items.Insert(iz - 1, tp)

                et2.SelectedIndex = iz - 1

            End If
        End If

    End Sub

    ''' <summary>
    ''' Same move-down logic as Button70, applied to et2. The last row cannot move.
    ''' </summary>
    Private Sub Button37_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button37.Click
        If ((et2.Items.Count = 0) = False) Then
            If et2.SelectedIndex >= 0 Then
                If et2.SelectedIndex < et2.Items.Count - 1 Then
                    Dim iz As Int16
                    iz = et2.SelectedIndex
                    tp = et2.Items(iz)
                    et2.Items.RemoveAt(iz)
                    et2.Items.Insert(iz + 1, tp)
                    et2.SelectedIndex = iz + 1

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirrors Button2 for et1 to et2: the selected et1 item is added only if et2 has no equal
    ''' item, and the new item is then selected.
    ''' </summary>
    Private Sub Button74_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button74.Click
        'add to list
        If (et1.SelectedIndex >= 0) Then
            If (et2.Items.Count = 0) = False Then
                Dim iz As Int16
                For iz = 0 To et2.Items.Count - 1
                    If et1.Items(et1.SelectedIndex) = et2.Items(iz) Then
                        Exit Sub

                    End If
                Next
            End If
            et2.Items.Add(et1.Items(et1.SelectedIndex))
            et2.SelectedIndex = et2.Items.Count - 1
        End If

    End Sub

    ''' <summary>
    ''' Removes the selected et2 item. Nothing happens without a selection.
    ''' </summary>
    Private Sub Button73_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button73.Click
        'remove from list
        If (et2.SelectedIndex >= 0) Then
            et2.Items.RemoveAt(et2.SelectedIndex)

        End If
    End Sub

    Private Sub rb20_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb20.CheckStateChanged

    End Sub

    ''' <summary>
    ''' Writes the date, site, job number, surveyor and notes boxes as five labelled lines to the
    ''' chosen text file. The StreamWriter constructor replaces any existing file at that path. Any
    ''' exception is shown in a message box, and no file name is kept.
    ''' </summary>
    Private Sub MenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem30.Click
        sd.FilterIndex = 1
        sd.Filter = "Text files (*.txt)|*.txt"
        If sd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                Dim sw As New StreamWriter(sd.FileName)
                sw.WriteLine("Date: " & dtb.Text)
                sw.WriteLine("Site: " & site_tb.Text)
                sw.WriteLine("Job No: " & job_tb.Text)
                sw.WriteLine("Surveyor: " & surv_tb.Text)
                sw.WriteLine("Notes: " & notey_tb.Text)
                sw.Close()
            Catch ex As Exception
                MsgBox(Err.Description, MsgBoxStyle.Information, "File Error")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Switches the map to mode 300 and lets map_menus update the menus for it. MenuItem37 does the
    ''' same for mode 301.
    ''' </summary>
    Private Sub MenuItem34_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        map_mode = 300
        map_menus()

    End Sub
    ''' <summary>
    ''' Zeroes columns 3 and 4 of both circle rows. Button78 stores the two crossing points there,
    ''' so clearing them first means that a new circle never shows the old pair's crossings, and
    ''' circles that do not cross leave zeros.
    ''' </summary>
    Private Sub clr_user_crossovers()
        user_circlez(0, 3) = 0
        user_circlez(0, 4) = 0

        user_circlez(1, 3) = 0
        user_circlez(1, 4) = 0

    End Sub
    ''' <summary>
    ''' Stores one user circle from the entry box and the picked point, then works out where the two
    ''' circles cross. A True result from either chk_num check ends the handler before anything is
    ''' stored.
    ''' </summary>
    Private Sub Button78_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button78.Click
        If chk_num_chars(ert.Text, 100, 1) Then
            Exit Sub

        End If
        If chk_num_range(ert.Text, 100, 1, 250) Then
            Exit Sub

        End If
        ' The row is map_mode minus 310, so mode 310 writes circle 0 and mode 311 writes circle 1.
        ' The typed value is multiplied by 1000 to give the radius, so an entry of 5 stores 5000.
        user_circlez(map_mode - 310, 0) = Val(ert.Text) * 1000
        user_circlez(map_mode - 310, 1) = picked_xx
        user_circlez(map_mode - 310, 2) = picked_yy
        clr_user_crossovers()
        ' A radius of zero marks a circle as unset, so crossings are only sought once both rows
        ' have a non-zero radius.
        If (user_circlez(0, 0) = 0) = False And (user_circlez(1, 0) = 0) = False Then
            'check for overlap
            Dim fata As Int16 = 0
            Dim hata As Int16 = 1
            ' fata indexes the smaller circle and hata the larger. When the radii are equal, fata
            ' stays 0.
            If user_circlez(0, 0) > user_circlez(1, 0) Then
                fata = 1
                hata = 0

            End If
            Dim dai As Byte
            Dim dist As Single
            Dim iz As Int16
            dai = 0
            dist = get_single_distance(user_circlez(0, 1), user_circlez(0, 2), user_circlez(1, 1), user_circlez(1, 2))
            ' dai = 1 flags circles that cannot cross: the smaller lies wholly inside the larger,
            ' or they are apart or just touching. For example, radii 3000 and 5000 with centres
            ' 1500 apart give 4500 <= 5000, so there is no crossing. With centres 4000 apart, 7000
            ' > 5000 and 4000 < 8000, so the circles cross.
            If (dist + user_circlez(fata, 0)) <= user_circlez(hata, 0) Then
                dai = 1
            End If
            If (dist >= user_circlez(fata, 0) + user_circlez(hata, 0)) Then
                dai = 1
            End If

            ' In the crossing case dai is reset to 0 here, so it now counts the crossing points
            ' found, from 0 to 2.
            If dai = 0 Then 'circles crossover 
                Dim wai As Byte
                wai = 0
                ' dist is reused as the step angle. There are 3600 steps of 0.1, so it runs from 0
                ' to 359.9 before being scaled by one_degree.
                dist = 0
                For iz = 0 To 3599
                    ' The point on the smaller circle is its centre plus sin times the radius in
                    ' x, minus cos times the radius in y. Angle 0 is therefore the point radius
                    ' units above the centre in y, at a smaller y value.
                    x1 = Math.Sin(dist * one_degree) * user_circlez(fata, 0)
                    y1 = Math.Cos(dist * one_degree) * user_circlez(fata, 0)
                    Dim crap As Double
                    crap = get_single_distance(user_circlez(hata, 1), user_circlez(hata, 2), user_circlez(fata, 1) + x1, user_circlez(fata, 2) - y1)
                    ' wai tracks which side of the larger circle the last sample lay on: 0 before
                    ' the first sample, 1 outside and 2 on or inside. The first sample only sets
                    ' the state and records nothing.
                    If wai = 0 Then
                        If crap <= user_circlez(hata, 0) Then
                            wai = 2

                        Else
                            wai = 1

                        End If
                    Else
                        If wai = 1 Then
                            ' An outside-to-inside change records the current sample as a crossing
                            ' point in row dai, columns 3 and 4. The stored point is the first
                            ' sample past the edge, so it is accurate to one 0.1 step of angle.
                            If crap <= user_circlez(hata, 0) Then
                                wai = 2
                                user_circlez(dai, 3) = user_circlez(fata, 1) + x1
                                user_circlez(dai, 4) = user_circlez(fata, 2) - y1
                                dai += 1
                                ' Two circles cross at most twice, so the walk stops once the
                                ' second point is stored.
                                If dai > 1 Then
                                    Exit For

                                End If
                            End If
                        Else
                            If wai = 2 Then
                                ' An inside-to-outside change is recorded the same way. Which
                                ' crossing lands in row 0 depends on where angle 0 falls relative
                                ' to the larger circle.
                                If crap > user_circlez(hata, 0) Then
                                    wai = 1
                                    user_circlez(dai, 3) = user_circlez(fata, 1) + x1
                                    user_circlez(dai, 4) = user_circlez(fata, 2) - y1
                                    dai += 1
                                    If dai > 1 Then
                                        Exit For

                                    End If

                                End If
                            End If

                        End If

                    End If

                    dist = dist + 0.1

                Next


            End If


        End If

        ' The entry box is hidden, ip is disabled and map_mode returns to 0 whether or not the
        ' circles crossed, and the map is then redrawn with the stored values.
        ent_box.Visible = False
        ip.Enabled = False
        map_mode = 0

        dsp_map()

    End Sub

    ''' <summary>
    ''' Leaves circle entry without storing anything, restoring the same controls and mode as
    ''' Button78, but calls map_menus instead of redrawing.
    ''' </summary>
    Private Sub Button79_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button79.Click
        ent_box.Visible = False
        ip.Enabled = False
        map_mode = 0

        map_menus()

    End Sub

    Private Sub MenuItem37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem37.Click
        map_mode = 301
        map_menus()


    End Sub

    Private Sub Button80_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button80.Click
        Call toggle_keyboard()

    End Sub

    ''' <summary>
    ''' Clears the user circles, leaves any entry mode and redraws the map without them.
    ''' </summary>
    Private Sub MenuItem41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem41.Click
        clr_user_circles()
        ent_box.Visible = False
        ip.Enabled = False
        map_mode = 0

        dsp_map()


    End Sub


    Private Sub TabPage19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage19.Click

    End Sub

    Private Sub lk2_ParentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lk2.ParentChanged

    End Sub


    Private Sub tk2_ParentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tk2.ParentChanged

    End Sub

    Private Sub uftc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uftc.SelectedIndexChanged
        ' The tab index is used directly as a user_field_focus code, so tab 0 to 4 maps to dk1 to dk5.
        user_field_focus = uftc.SelectedIndex
        refocus_user_field()

    End Sub

    ''' <summary>
    ''' fk3 to fk5 follow the fk2 pattern with codes 7, 8 and 9. Their TextChanged handlers set
    ''' ddm_changed.
    ''' </summary>
    Private Sub fk3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fk3.GotFocus
        user_field_focus = 7
    End Sub

    Private Sub fk3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fk3.TextChanged
        ddm_changed = True
    End Sub
    Private Sub fk4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fk4.GotFocus
        user_field_focus = 8
    End Sub

    Private Sub fk4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fk4.TextChanged
        ddm_changed = True
    End Sub

    Private Sub fk5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fk5.GotFocus
        user_field_focus = 9
    End Sub

    Private Sub fk5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fk5.TextChanged
        ddm_changed = True
    End Sub

    ''' <summary>
    ''' After confirmation with code 9, load_ddm_boxes refills the boxes. Their TextChanged handlers
    ''' may then set ddm_changed again.
    ''' </summary>
    Private Sub Button71_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button71.Click
        If (do_mboxx(9) = False) Then
            Exit Sub

        End If
        load_ddm_boxes()

    End Sub

    ''' <summary>
    ''' fk1 takes code 5, the first of the fk range.
    ''' </summary>
    Private Sub fk1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fk1.GotFocus
        user_field_focus = 5
    End Sub

    Private Sub fk1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fk1.TextChanged
        ddm_changed = True
    End Sub

    ''' <summary>
    ''' dk1 to dk5 take codes 0 to 4, which match the uftc tab indexes that
    ''' uftc_SelectedIndexChanged writes.
    ''' </summary>
    Private Sub dk1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dk1.GotFocus
        user_field_focus = 0
    End Sub

    Private Sub dk1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dk1.TextChanged
        ddm_changed = True
    End Sub

    Private Sub dk2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dk2.GotFocus
        user_field_focus = 1
    End Sub

    Private Sub dk2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dk2.TextChanged
        ddm_changed = True
    End Sub
    Private Sub dk3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dk3.GotFocus
        user_field_focus = 2

    End Sub

    Private Sub dk3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dk3.TextChanged
        ddm_changed = True

    End Sub

    Private Sub dk4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dk4.GotFocus
        user_field_focus = 3
    End Sub

    Private Sub dk4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dk4.TextChanged
        ddm_changed = True
    End Sub

    Private Sub dk5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dk5.GotFocus
        user_field_focus = 4
    End Sub

    Private Sub dk5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dk5.TextChanged
        ddm_changed = True

    End Sub

    ''' <summary>
    ''' After confirmation with code 10, only the fk and dk boxes are reset, through the True
    ''' branch.
    ''' </summary>
    Private Sub Button81_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button81.Click
        'reset user defaults

        If (do_mboxx(10) = False) Then
            Exit Sub

        End If
        reset_user_fields(True)


    End Sub
    ''' <summary>
    ''' fc chooses what is reset. False puts the default texts into the u1l to u5l labels and
    ''' empties the u1c to u5c combo lists. True puts the same defaults into fk1 to fk5 and blanks
    ''' dk1 to dk5.
    ''' </summary>
    Private Sub reset_user_fields(ByVal fc As Boolean)
        If fc = False Then
            u1l.Text = u1l_defs
            If u1c.Items.Count > 0 Then
                u1c.Items.Clear()

            End If
            u2l.Text = u2l_defs
            If u2c.Items.Count > 0 Then
                u2c.Items.Clear()

            End If
            u3l.Text = u3l_defs
            If u3c.Items.Count > 0 Then
                u3c.Items.Clear()

            End If
            u4l.Text = u4l_defs
            If u4c.Items.Count > 0 Then
                u4c.Items.Clear()

            End If
            u5l.Text = u5l_defs
            If u5c.Items.Count > 0 Then
                u5c.Items.Clear()

            End If
        Else
            fk1.Text = u1l_defs
            dk1.Text = ""
            fk2.Text = u2l_defs
            dk2.Text = ""
            fk3.Text = u3l_defs
            dk3.Text = ""
            fk4.Text = u4l_defs
            dk4.Text = ""
            fk5.Text = u5l_defs
            dk5.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' Zooms to circle 0's centre only when its radius is non-zero, that is when the circle has
    ''' been set. MenuItem43 does the same for circle 1.
    ''' </summary>
    Private Sub MenuItem40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem40.Click
        If (user_circlez(0, 0) = 0) = False Then
            zoom_to_point(user_circlez(0, 1), user_circlez(0, 2))

        End If


    End Sub
    ''' <summary>
    ''' Makes the given point the view centre, zooms by the step zoom_in(5) applies, moves both
    ''' scroll bars to match and redraws in mode 0. view_x and view_y are set before the bars are
    ''' written because in_bar takes the bar positions from them.
    ''' </summary>
    Private Sub zoom_to_point(ByVal zx As Single, ByVal zy As Single)
        view_x = zx
        view_y = zy
        zoom_in(5)

        ' avoid is held True only while the two scroll bar values are written, and is cleared
        ' straight after. The values are kept within the bars' range, so the view stops at the
        ' plan's edge.
        avoid = True
        vsb.Value = in_bar(vsb, view_y)
        hsb.Value = in_bar(hsb, view_x)
        avoid = False
        map_mode = 0
        dsp_map()


    End Sub

    Private Sub MenuItem43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem43.Click
        If (user_circlez(1, 0) = 0) = False Then
            zoom_to_point(user_circlez(1, 1), user_circlez(1, 2))

        End If
    End Sub

    ''' <summary>
    ''' After confirmation with code 4, imports the chosen .apd file. FileName is emptied first so
    ''' the dialog does not offer the previous name.
    ''' </summary>
    Private Sub Button85_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button85.Click
        'import
        If (do_mboxx(4) = False) Then
            Exit Sub

        End If
        od.FileName = ""
        od.FilterIndex = 1
        od.Filter = "APD Files (*.apd)|*.apd"
        If od.ShowDialog() = Windows.Forms.DialogResult.OK Then
            import_ddm(od.FileName)

        End If

    End Sub

    ''' <summary>
    ''' Exports to .apd without a confirmation step, since it does not change the form's data.
    ''' </summary>
    Private Sub Button86_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button86.Click
        'export
        sd.FileName = ""
        sd.FilterIndex = 1
        sd.Filter = "APD Files (*.apd)|*.apd"
        If sd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            export_ddm(sd.FileName)


        End If
    End Sub

    ''' <summary>
    ''' Loads preferences from an .aps file after confirmation with code 3, then calls dsp_lista so
    ''' the loaded settings are applied to the display.
    ''' </summary>
    Private Sub MenuItem35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem35.Click
        If (do_mboxx(3) = False) Then
            Exit Sub

        End If

        od.FileName = ""
        od.FilterIndex = 1
        od.Filter = "APS Files (*.aps)|*.aps"
        If od.ShowDialog() = Windows.Forms.DialogResult.OK Then
            load_prefs(od.FileName, 1)
            dsp_lista()


        End If
    End Sub

    ''' <summary>
    ''' Saves the current preferences to the chosen .aps file. Cancelling the dialog saves nothing.
    ''' </summary>
    Private Sub MenuItem36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem36.Click
        sd.FileName = ""
        sd.FilterIndex = 1
        sd.Filter = "APS Files (*.aps)|*.aps"
        If sd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            save_prefs(sd.FileName)

        End If

    End Sub

    ''' <summary>
    ''' After confirmation with code 0, resets the preferences to their defaults and calls dsp_lista
    ''' so the display follows them.
    ''' </summary>
    Private Sub MenuItem38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem38.Click
        If (do_mboxx(0) = False) Then
            Exit Sub

        End If
        set_default_prefs()
        dsp_lista()


    End Sub

    ''' <summary>
    ''' Opens page 3 of taby with errtab on page 2. MenuItem46 and MenuItem47 both open errtab page
    ''' 3.
    ''' </summary>
    Private Sub MenuItem45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem45.Click
        errtab.SelectedIndex = 2
        taby.SelectedIndex = 3
    End Sub

    Private Sub MenuItem46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem46.Click
        errtab.SelectedIndex = 3
        taby.SelectedIndex = 3
    End Sub

    Private Sub MenuItem47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem47.Click
        errtab.SelectedIndex = 3
        taby.SelectedIndex = 3
    End Sub

    Private Sub exp_combo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exp_combo.SelectedIndexChanged

    End Sub

    Private Sub pc_combo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pc_combo.SelectedIndexChanged

    End Sub

    Private Sub hgt_combo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hgt_combo.SelectedIndexChanged

    End Sub

    Private Sub cat_combo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cat_combo.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' All five u combos report code 0 to got_focus, so got_focus treats them alike.
    ''' </summary>
    Private Sub u1c_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles u1c.GotFocus
        got_focus(0)
    End Sub

    Private Sub u1c_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles u1c.SelectedIndexChanged

    End Sub

    Private Sub u2c_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles u2c.GotFocus
        got_focus(0)
    End Sub

    Private Sub u3c_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles u3c.GotFocus
        got_focus(0)

    End Sub

    Private Sub u4c_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles u4c.GotFocus
        got_focus(0)
    End Sub

    Private Sub u5c_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles u5c.GotFocus
        got_focus(0)
    End Sub

    Private Sub dia_combo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dia_combo.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Scrolls edi_t so that ubut's top edge is at the top of the view. ubut2 does the same for its
    ''' own position.
    ''' </summary>
    Private Sub ubut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubut.Click
        Dim pint As New Point
        pint.Y = ubut.Top
        pint.X = 0
        edi_t.AutoScrollPosition = pint

    End Sub

    Private Sub abg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles abg.Click
        Call toggle_paste_panel()

    End Sub

    Private Sub aby_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aby.Click
        toggle_keyboard()

    End Sub

    Private Sub ubut2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubut2.Click
        Dim pint As New Point
        pint.Y = ubut2.Top
        pint.X = 0
        edi_t.AutoScrollPosition = pint

    End Sub

    Private Sub abg2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles abg2.Click
        Call toggle_paste_panel()

    End Sub

    Private Sub aby2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aby2.Click
        Call toggle_keyboard()
    End Sub

    ''' <summary>
    ''' nesw_panel.Top is measured inside gen_panel, so the two offsets are added to give
    ''' nesw_panel's position within edi_t.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Dim pint As New Point
        pint.Y = gen_panel.Top + nesw_panel.Top
        pint.X = 0
        edi_t.AutoScrollPosition = pint

    End Sub

    ''' <summary>
    ''' Flips the sfo check and redraws the map so the change shows at once. map_showpp works the
    ''' same way.
    ''' </summary>
    Private Sub sfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sfo.Click
        If (sfo.Checked = False) Then
            sfo.Checked = True

        Else
            sfo.Checked = False
        End If
        dsp_map()

    End Sub

    Private Sub uhhbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uhhbut.Click
        uhgt_combo.Text = add_half(uhgt_combo.Text)

    End Sub

    Private Sub com_tbux_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles com_tbux.KeyDown

    End Sub

    Private Sub com_tbux_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles com_tbux.TextChanged

    End Sub

    ''' <summary>
    ''' Only the selected text is copied. With no selection, an empty string is placed on the
    ''' clipboard.
    ''' </summary>
    Private Sub Button50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button50.Click
        'copy com out to clipboard
        System.Windows.Forms.Clipboard.SetDataObject(com_tbux.SelectedText)
    End Sub

    Private Sub Button51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button51.Click
        'copy rec out to clipboard
        System.Windows.Forms.Clipboard.SetDataObject(rec_tbux.SelectedText)

    End Sub

    Private Sub Button82_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button82.Click
        toggle_keyboard()

    End Sub

    ''' <summary>
    ''' Whether map_shown is being turned on or off, map_showr and map_showh are always unchecked.
    ''' The three options are therefore never left on together by this click.
    ''' </summary>
    Private Sub map_shown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles map_shown.Click
        If (map_shown.Checked = False) Then
            map_shown.Checked = True

        Else
            map_shown.Checked = False
        End If
        map_showr.Checked = False
        map_showh.Checked = False
        dsp_map()
    End Sub

    Private Sub exp_menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exp_menu.Click

    End Sub

    Private Sub map_showpp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles map_showpp.Click
        If (map_showpp.Checked = False) Then
            map_showpp.Checked = True

        Else
            map_showpp.Checked = False
        End If

        dsp_map()

    End Sub

    Private Sub apb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles apb.Click

    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click

    End Sub

    Private Sub MenuItem51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem51.Click
        MsgBox("The backup file saves the survey data every 5 trees so that in the event of a mistake or system crash etc, data can be restored.", MsgBoxStyle.Information, "Restore Info")

    End Sub

    ''' <summary>
    ''' Both checks always run, because Or does not short-circuit. If either returns False, runic(0)
    ''' runs and no backup is opened.
    ''' </summary>
    Private Sub nres_but_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nres_but.Click

        If getarune() = False Or getaruner() = False Then
            runic(0)
            Exit Sub

        End If
        Try

            ' The backup opens only after the user confirms. main_file_name is emptied so the
            ' loaded data carries no file name, and changes is set. A missing file gives message
            ' 14, and any exception during the check or the load gives message 15.
            If System.IO.File.Exists(bak_file_name) Then
                If MsgBox("A backup file has been found, do you wish to open?", MsgBoxStyle.YesNo, "Open Backup") = MsgBoxResult.Yes Then
                    Call loadit(bak_file_name)
                    changes = True
                    main_file_name = ""
                    Call dsp_lista()
                End If
            Else
                Call do_message(3, 14)


            End If
        Catch

            Call do_message(3, 15)

        End Try

    End Sub

    Private Sub gen_panel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles gen_panel.GotFocus

    End Sub

    ''' <summary>
    ''' Only this diameter handler also calls layout_editor after upd_diam, so the editor layout
    ''' follows the state of dia_md_cb.
    ''' </summary>
    Private Sub dia_md_cb_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dia_md_cb.CheckStateChanged
        ' ignore_changes suppresses the diameter recalculation while it is True. All the
        ' diameter-related change handlers share this guard.
        If ignore_changes = True Then
            Exit Sub

        End If
        Call upd_diam()
        Call layout_editor()


    End Sub

    Private Sub Label8_ParentChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Removes the selected diameter only while the list holds more than one item, so this button
    ''' cannot empty the list; dcbut can. upd_diam runs even when nothing was removed.
    ''' </summary>
    Private Sub ddbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddbut.Click
        If (dia_md_lb.Items.Count > 1) Then
            If dia_md_lb.SelectedIndex >= 0 Then
                dia_md_lb.Items.RemoveAt(dia_md_lb.SelectedIndex)

            End If
        End If
        Call upd_diam()

    End Sub

    ''' <summary>
    ''' add_to_mdlb receives the raw combo text, not the value Val parsed from it.
    ''' </summary>
    Private Sub dabut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dabut.Click
        If Trim(Val(dia_combo.Text).ToString) = "" Then
            Exit Sub

        End If
        add_to_mdlb(dia_combo.Text)

    End Sub

    Private Sub Button87_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button87.Click
        If MsgBox("Clear All?", MsgBoxStyle.YesNo, "Name List") = MsgBoxResult.Yes Then
            name_lib.Items.Clear()
            ' upd_name_count runs after clearing so that whatever depends on the name list follows the
            ' empty list.
            upd_name_count()

        End If


    End Sub

    ''' <summary>
    ''' After a Yes, empties the diameter list and recalculates with upd_diam.
    ''' </summary>
    Private Sub dcbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dcbut.Click
        If MsgBox("Clear All?", MsgBoxStyle.YesNo, "Dia List") = MsgBoxResult.Yes Then
            dia_md_lb.Items.Clear()
            upd_diam()

        End If
    End Sub

    Private Sub dia_ov_cb_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dia_ov_cb.CheckStateChanged
        If ignore_changes = True Then
            Exit Sub

        End If
        Call upd_diam()

    End Sub

    Private Sub stem_combo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stem_combo.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' This handler is wired to both TextChanged and SelectedIndexChanged, so picking an item from
    ''' the list also calls upd_diam, subject to ignore_changes.
    ''' </summary>
    Private Sub stem_combo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stem_combo.TextChanged, stem_combo.SelectedIndexChanged
        If ignore_changes = True Then
            Exit Sub

        End If
        Call upd_diam()

    End Sub

    Private Sub dia_combo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dia_combo.TextChanged
        If ignore_changes = True Then
            Exit Sub

        End If
        Call upd_diam()

    End Sub

    Private Sub dia_md_lb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dia_md_lb.SelectedIndexChanged

    End Sub

    Private Sub Button83_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dia_md_cb.Checked = False

    End Sub

    Private Sub dia_ur_cb_CheckStateChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dia_ur_cb.CheckStateChanged
        If ignore_changes = True Then
            Exit Sub

        End If
        Call upd_diam()

    End Sub

    Private Sub comm_tb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comm_tb.TextChanged

    End Sub

    Private Sub name_lb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles name_lb.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' fsbd_combo reports code 26 and fsb_combo code 25 to got_focus.
    ''' </summary>
    Private Sub fsbd_combo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fsbd_combo.GotFocus
        got_focus(26)


    End Sub

    Private Sub fsbd_combo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fsbd_combo.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' fsb_combo gets its value through add_half, as lhgt_combo and uhgt_combo do.
    ''' </summary>
    Private Sub fsbbut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fsbbut.Click
        fsb_combo.Text = add_half(fsb_combo.Text)

    End Sub

    Private Sub lhgt_combo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lhgt_combo.SelectedIndexChanged

    End Sub

    Private Sub fsb_combo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles fsb_combo.GotFocus
        got_focus(25)


    End Sub

    Private Sub fsb_combo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fsb_combo.SelectedIndexChanged


    End Sub

    Private Sub aft_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aft.SelectedIndexChanged

    End Sub

    Private Sub Button83_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button83.Click
        ' Code 13 guards the reload. Refusing leaves the name list and names_changed as they were.
        If do_mboxx(13) = False Then
            Exit Sub

        End If
        ' The name list is reloaded and the menus rebuilt. names_changed is then set so the reload
        ' counts as an unsaved change.
        load_name_list(2)
        place_name_panel()
        names_changed = True
    End Sub
End Class
