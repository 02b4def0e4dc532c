Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns 0 after a load. Returns 1 when the file cannot be read, when its first line is empty
    ''' or not one of the three accepted headers, or when the user declines the menu mismatch
    ''' prompt. Only "AQF_KK388_0_1" sets vjo; the other two leave it False, which runs the comment
    ''' compare and merge below.
    ''' </summary>
    Private Function loadit(ByVal jo As String) As Byte

        'The Main thing we do here is test
        'the passed file to see if it is compatible
        'with this version of the software

        Dim m_hold As Short
        Dim m_mobby As String

        Dim jrk As Boolean
        Dim br() As Boolean
        Dim vjo As Boolean


        vjo = False

        Try
            s_rr = New StreamReader(jo)
            m_mobby = ""
            ' An empty file leaves m_mobby empty, which falls to Case Else.
            If s_rr.Peek() >= 0 Then
                m_mobby = s_rr.ReadLine
            End If
            s_rr.Close()

            Select Case m_mobby

                ' This case and the next have empty bodies. VB cases do not fall through, so both
                ' leave vjo False.
                Case file_idd

                Case old_file_id
                Case file_ae
                    vjo = True

                Case Else
                    'report error
                    do_message(3, 19)
                    Return (1)

            End Select

        Catch A As Exception
            MsgBox(Err.Description, vbCritical, "File Load Error 2")
            Return (1)
        End Try
        'This part determines which comments were used
        'in the save file
        processit(351, 0, jo, vjo)
        'next determine which are actually retrieveable by the
        'current general user menus

        'the array map variable is named for the number of the array as
        'it appears on the menu rows not for the number of the menu array
        'i.e. Array #1 is the arraymap variable 0

        jrk = False
        Dim qqd As Byte
        ' ReDim gives five False flags, and only the checks below set one True. A True flag means
        ' that combo and label are reloaded after the copy.
        ReDim br(4)

        'Look at the tile components that need to be analyzed against
        'the user supplied menus

        qqd = compare_user_list(u1c, 1)
        ' A 0 means the lists disagree. It sets jrk, which asks do_mboxx(6, 0) before anything is
        ' copied.
        If qqd = 0 Then
            jrk = True
        End If
        ' A 2 marks this menu for reloading from ddm1_list. It is cancelled, and jrk set, only
        ' when the label differs from ddm1_tit and ddm1_tit is not the default "User 1". Both
        ' tests ignore case.
        If qqd = 2 Then
            br(0) = True
            If u1l.Text.ToUpper <> ddm1_tit.ToUpper Then

                If ddm1_tit.ToUpper <> u1l_defs.ToUpper Then
                    jrk = True
                    br(0) = False
                End If
            End If

        End If
        Dim qq As Short

        'Look at the tile components that need to be analyzed against
        'the user supplied menus

        qqd = compare_user_list(u2c, 2)
        If qqd = 0 Then
            jrk = True
        End If
        If qqd = 2 Then
            br(1) = True
            If u2l.Text.ToUpper <> ddm2_tit.ToUpper Then
                If ddm2_tit.ToUpper <> u2l_defs.ToUpper Then
                    jrk = True
                    br(1) = False
                End If
            End If
        End If


        'Look at the tile components that need to be analyzed against
        'the user supplied menus

        qqd = compare_user_list(u3c, 3)
        If qqd = 0 Then
            jrk = True
        End If
        If qqd = 2 Then
            br(2) = True
            If u3l.Text.ToUpper <> ddm3_tit.ToUpper Then
                If ddm3_tit.ToUpper <> u3l_defs.ToUpper Then
                    jrk = True
                    br(2) = False
                End If
            End If

        End If


        'Look at the tile components that need to be analyzed against
        'the user supplied menus

        qqd = compare_user_list(u4c, 4)
        If qqd = 0 Then
            jrk = True
        End If
        If qqd = 2 Then
            br(3) = True
            If u4l.Text.ToUpper <> ddm4_tit.ToUpper Then
                If ddm4_tit.ToUpper <> u4l_defs.ToUpper Then
                    jrk = True
                    br(3) = False
                End If
            End If

        End If


        'Look at the tile components that need to be analyzed against
        'the user supplied menus

        qqd = compare_user_list(u5c, 5)
        If qqd = 0 Then
            jrk = True
        End If
        If qqd = 2 Then
            br(4) = True
            If u5l.Text.ToUpper <> ddm5_tit.ToUpper Then
                If ddm5_tit.ToUpper <> u5l_defs.ToUpper Then
                    jrk = True
                    br(4) = False
                End If
            End If

        End If


        ' Declining returns 1 before copy_user_lists and the file copy, so the program file stays as it
        ' was.
        If jrk = True Then
            If do_mboxx(6, 0) = False Then
                Return (1)
            End If
        End If

        'Now with a green flag ...WE GO!!
        copy_user_lists()
        clr_link_map()
        ' Now Copy the user save file into the program file
        File.Copy(jo, pro_file_name, True)
        'and initialize our new program file to desired
        'starting conditions
        group_tot(0) = 0
        countem(tot_fields, pro_file_name)
        'Copy the passed file name to the main file for
        'direct return to user!
        processit(35, 0, pro_file_name, vjo)
        ' Set after processit(35) has run on the program file. main_file_name keeps the user's
        ' path jo, not the copy.
        main_file_name = jo


        ' Load the menus with the perministed comments from
        'The original file without any file specific comments

        If br(0) = True Then
            u1l.Text = ddm1_tit
            If u1c.Items.Count <> 0 Then
                u1c.Items.Clear()
            End If

            ' With a count of 0 the combo stays cleared and only the label changes.
            If ddm1_count <> 0 Then
                For gp_integer = 0 To ddm1_count - 1
                    u1c.Items.Add(ddm1_list(gp_integer))
                Next
            End If
        End If

        If br(1) = True Then

            u2l.Text = ddm2_tit

            If u2c.Items.Count <> 0 Then
                u2c.Items.Clear()
            End If

            If ddm2_count <> 0 Then
                For gp_integer = 0 To ddm2_count - 1
                    u2c.Items.Add(ddm2_list(gp_integer))
                Next
            End If
        End If


        If br(2) = True Then
            u3l.Text = ddm3_tit
            If u3c.Items.Count <> 0 Then
                u3c.Items.Clear()
            End If

            If ddm3_count <> 0 Then
                For gp_integer = 0 To ddm3_count - 1
                    u3c.Items.Add(ddm3_list(gp_integer))
                Next
            End If
        End If


        If br(3) = True Then
            u4l.Text = ddm4_tit
            If u4c.Items.Count <> 0 Then
                u4c.Items.Clear()

            End If

            If ddm4_count <> 0 Then
                For gp_integer = 0 To ddm4_count - 1
                    u4c.Items.Add(ddm4_list(gp_integer))
                Next
            End If
        End If


        If br(4) = True Then
            u5l.Text = ddm5_tit
            If u5c.Items.Count <> 0 Then
                u5c.Items.Clear()
            End If

            If ddm5_count <> 0 Then
                For gp_integer = 0 To ddm5_count - 1
                    u5c.Items.Add(ddm5_list(gp_integer))
                Next
            End If
        End If
        apply_user_labels()

        ' Only files with vjo False have their comment lists compared, merged or replaced.
        If vjo = False Then
            'not vjo
            processit(600, 0, pro_file_name, vjo)

            'Loading A Non Universal File Retain Support Logic

            'Get Comparison Data for Present Comments and the present
            'Program Comments arrays

            jrk = False

            ' Any count difference skips the element compare and goes straight to the prompt.
            If perm_comm_array_count <> hold_comm_array_count Then
                jrk = True
            End If

            If perm_recc_array_count <> hold_recc_array_count Then
                jrk = True
            End If

            ' This loop indexes hold_comm_array with perm's count. That is valid only because the
            ' loop runs when the two counts are equal.
            If jrk = False Then
                For qq = 0 To perm_comm_array_count - 1
                    If hold_comm_array(qq).ToUpper <> perm_comm_array(qq).ToUpper Then
                        jrk = True
                    End If
                Next
            End If

            If jrk = False Then
                For qq = 0 To perm_recc_array_count - 1
                    If hold_recc_array(qq).ToUpper <> perm_recc_array(qq).ToUpper Then
                        jrk = True
                    End If
                Next
            End If

            'Deal with live data not matching next
            If jrk = True Then
                ' YES keeps jrk True and runs the merge below. NO leads to the replace path after
                ' two more YES answers. Any other answer runs do_message(3, 20) and new_survey(False).
                ' Both the replace and the other-answer path clear jrk, so the merge is skipped.
                If MsgBox("The Loaded File Comment layout does NOT exactly match the existing Program Comments." & ControlChars.CrLf & "Select YES to Merge any Used File Comments with the Program Comments." & ControlChars.CrLf & "Or select NO for further options.", _
      MsgBoxStyle.YesNo, "Load File") = MsgBoxResult.No Then
                    If MsgBox("Select YES to remove all existing program comments and replace them with the loaded file comments.", _
     MsgBoxStyle.YesNo, "Load File") = MsgBoxResult.Yes Then

                        If MsgBox("Are You sure you want to remove all program comments? They will be lost and replaced by the loaded file comments." & ControlChars.CrLf & "Select YES to proceed with deletion.", _
      MsgBoxStyle.YesNo, "Confirm Action") = MsgBoxResult.Yes Then
                            save_array_com_rec(False)
                            loadarray_com_rec(3)
                            loadarray_com_rec(4)
                            loadcb_com_rec(5) 'Can cause problems
                            loadcb_com_rec(6)   'Can cause problems
                            jrk = False
                        Else
                            do_message(3, 20)
                            new_survey(False)
                            jrk = False
                        End If
                    Else
                        do_message(3, 20)
                        new_survey(False)
                        jrk = False

                    End If

                End If
                If jrk = True Then

                    processit(601, 0, pro_file_name, vjo)
                    m_hold = 0
                    m_hold = 0
                    For gp_short = 0 To hold_comm_array_count - 1
                        If Mid(hold_comm_array(gp_short), 1, 1) = ">" Or Mid(hold_comm_array(gp_short), 1, 1) = "#" Then

                            Continue For

                        End If

                        ' m_hold counts only entries not starting with ">" or "#", so commy_sbz is
                        ' indexed by position among those entries, not by position in
                        ' hold_comm_array. Only values above 0 are looked up, and a match sets -1.
                        ' Any still above 0 afterwards have no case-insensitive match in
                        ' perm_comm_array and are inserted below.
                        If commy_sbz(m_hold) > 0 Then
                            For qq = 0 To perm_comm_array_count - 1
                                If Mid(perm_comm_array(qq), 1, 1) = ">" Or Mid(perm_comm_array(qq), 1, 1) = "#" Then

                                    Continue For

                                End If
                                If hold_comm_array(gp_short).ToUpper = perm_comm_array(qq).ToUpper Then
                                    'no need to do anything
                                    commy_sbz(m_hold) = -1
                                    Exit For
                                End If
                            Next
                        End If


                        m_hold = m_hold + 1
                    Next
                    m_hold = 0
                    For gp_short = 0 To hold_recc_array_count - 1
                        If Mid(hold_recc_array(gp_short), 1, 1) = ">" Or Mid(hold_recc_array(gp_short), 1, 1) = "#" Then

                            Continue For

                        End If

                        If reccy_sbz(m_hold) > 0 Then
                            For qq = 0 To perm_recc_array_count - 1
                                If Mid(perm_recc_array(qq), 1, 1) = ">" Or Mid(perm_recc_array(qq), 1, 1) = "#" Then

                                    Continue For

                                End If
                                If hold_recc_array(gp_short).ToUpper = perm_recc_array(qq).ToUpper Then
                                    'no need to do anything
                                    reccy_sbz(m_hold) = -1
                                    Exit For
                                End If
                            Next
                        End If


                        m_hold = m_hold + 1
                    Next
                    'Before we get to the main show we need to run a dummy
                    'Compare count to see if we have any new Headers to add

                    'Hold_comm_array contains the new entries!!
                    'Perm_comm_array contains the original array header!
                    'commy_sbz() contains what to do with each Perm_comm_array
                    'entry.
                    jrk = False
                    m_hold = 0


                    Dim asdfJ As Short
                    Dim otherlid As Short

                    jrk = False
                    gp_short2 = 0
                    For gp_short = 0 To hold_comm_array_count - 1

                        ' The "#" count is taken before the header skip below, so a "#" entry
                        ' raises gp_short2 for the entries after it.
                        If Mid(hold_comm_array(gp_short), 1, 1) = "#" Then
                            gp_short2 = gp_short2 + 1
                        End If


                        If Mid(hold_comm_array(gp_short), 1, 1) = ">" Or Mid(hold_comm_array(gp_short), 1, 1) = "#" Then

                            Continue For

                        End If

                        If commy_sbz(m_hold) > 0 Then
                            asdfJ = 0
                            jrk = True
                            ' gp_short2 is the number of "#" headers met in hold_comm_array before
                            ' this entry, so groups are matched by position, not by name. This
                            ' scan stops qq on the "#" header that opens the next group in
                            ' perm_comm_array, so the entry lands at the end of the matching
                            ' group. Example: gp_short2 = 1 and perm headers at 0 and 5 give qq =
                            ' 5. If there is no such header the loop runs out with qq equal to
                            ' perm_comm_array_count, which appends.
                            For qq = 0 To perm_comm_array_count - 1
                                If Mid(perm_comm_array(qq), 1, 1) = "#" Then
                                    If gp_short2 = asdfJ Then
                                        Exit For
                                    End If
                                    asdfJ = asdfJ + 1

                                End If


                            Next
                            'Roger that cowboy now please insert!
                            'This section fixes the offset insert problem
                            ReDim Preserve perm_comm_array(1 + perm_comm_array_count)


                            otherlid = perm_comm_array_count
' Moves perm_comm_array(qq) up to the old last entry one slot higher, from the top down so nothing
' is overwritten before it is copied. The body runs at least once; when qq equals the old count
' the copied value is replaced by the assignment after the loop.
lUp1:
                            perm_comm_array(otherlid) = perm_comm_array(otherlid - 1)
                            otherlid = otherlid - 1
                            If otherlid > 0 Then
                                If otherlid > qq Then
                                    GoTo lUp1
                                End If
                            End If

                            perm_comm_array(qq) = hold_comm_array(gp_short)
                            perm_comm_array_count = perm_comm_array_count + 1

                        End If


                        m_hold = m_hold + 1
                    Next
                    m_hold = 0
                    gp_short2 = 0
                    For gp_short = 0 To hold_recc_array_count - 1
                        If Mid(hold_recc_array(gp_short), 1, 1) = "#" Then
                            gp_short2 = gp_short2 + 1
                        End If
                        If Mid(hold_recc_array(gp_short), 1, 1) = ">" Or Mid(hold_recc_array(gp_short), 1, 1) = "#" Then

                            Continue For

                        End If

                        If reccy_sbz(m_hold) > 0 Then
                            asdfJ = 0
                            jrk = True

                            For qq = 0 To perm_recc_array_count - 1
                                If Mid(perm_recc_array(qq), 1, 1) = "#" Then
                                    If gp_short2 = asdfJ Then
                                        Exit For
                                    End If
                                    asdfJ = asdfJ + 1
                                End If
                            Next
                            'Roger that cowboy now please insert!
                            ReDim Preserve perm_recc_array(1 + perm_recc_array_count)
                            otherlid = perm_recc_array_count
lUp2:

                            perm_recc_array(otherlid) = perm_recc_array(otherlid - 1)
                            otherlid = otherlid - 1
                            If otherlid > 0 Then
                                If otherlid > qq Then
                                    GoTo lUp2
                                End If
                            End If
                            perm_recc_array(qq) = hold_recc_array(gp_short)
                            perm_recc_array_count = perm_recc_array_count + 1

                        End If
                        m_hold = m_hold + 1
                    Next
                    ' Rebuilt as a map from each non-header hold entry to the index of its match
                    ' among the non-header perm entries, or -1 where none matches. Example: perm
                    ' {"#G","a",">h","b"} and hold entry "b" give 1.
                    ReDim commy_sbz(hold_comm_array_count - 1)
                    For qq = 0 To hold_comm_array_count - 1
                        commy_sbz(qq) = -1
                    Next
                    m_hold = 0
                    For gp_short = 0 To hold_comm_array_count - 1
                        If Mid(hold_comm_array(gp_short), 1, 1) = ">" Or Mid(hold_comm_array(gp_short), 1, 1) = "#" Then
                            Continue For
                        End If

                        otherlid = 0
                        For qq = 0 To perm_comm_array_count - 1
                            If Mid(perm_comm_array(qq), 1, 1) = ">" Or Mid(perm_comm_array(qq), 1, 1) = "#" Then
                                Continue For
                            End If
                            If hold_comm_array(gp_short).ToUpper = perm_comm_array(qq).ToUpper Then
                                commy_sbz(m_hold) = otherlid
                                otherlid = otherlid + 1
                                Exit For
                            End If
                            ' otherlid advances only on non-header perm entries, because headers
                            ' reach Continue For first.
                            otherlid = otherlid + 1
                        Next
                        m_hold = m_hold + 1
                    Next

                    ReDim reccy_sbz(hold_recc_array_count - 1)
                    For qq = 0 To hold_recc_array_count - 1
                        reccy_sbz(qq) = -1
                    Next
                    m_hold = 0
                    For gp_short = 0 To hold_recc_array_count - 1
                        If Mid(hold_recc_array(gp_short), 1, 1) = ">" Or Mid(hold_recc_array(gp_short), 1, 1) = "#" Then
                            Continue For
                        End If

                        otherlid = 0
                        For qq = 0 To perm_recc_array_count - 1
                            If Mid(perm_recc_array(qq), 1, 1) = ">" Or Mid(perm_recc_array(qq), 1, 1) = "#" Then
                                Continue For
                            End If
                            If hold_recc_array(gp_short).ToUpper = perm_recc_array(qq).ToUpper Then
                                reccy_sbz(m_hold) = otherlid
                                otherlid = otherlid + 1
                                Exit For
                            End If
                            otherlid = otherlid + 1

                        Next
                        m_hold = m_hold + 1
                    Next
                    save_array_com_rec(True)

                    loadarray_com_rec(3)
                    loadarray_com_rec(4)
                    loadcb_com_rec(5)
                    loadcb_com_rec(6)
                    ReDim commy_cbx(hold_comm_array_count - 1)
                    ReDim reccy_cbx(hold_recc_array_count - 1)
                    processit(951, 0, pro_file_name, vjo)

                    If jrk = False Then
                        MsgBox("All USED Comments in the Loaded File have been sucessfully located and linked within the program comment list.", _
MsgBoxStyle.Information, "Load File")
                    Else
                        MsgBox("Some Comments within the Loaded File could not be matched against any existing program Comments so these have been Added. You may wish to adjust the Comment listing layout.", _
MsgBoxStyle.Information, "Load File")

                    End If

                End If

            End If

            ' Hold and map arrays go back to one element and the counts to 0 whichever path was
            ' taken, so nothing carries into the next load.
            ReDim hold_comm_array(0)
            ReDim hold_recc_array(0)
            hold_comm_array_count = 0
            hold_recc_array_count = 0
            ReDim commy_cbx(0)
            ReDim reccy_cbx(0)
            ReDim commy_sbz(0)
            ReDim reccy_sbz(0)
        End If
        'Analyse the Unit Table for changes.

        gp_integer = processit(444, 0, pro_file_name, vjo)

        ' A nonzero result asks do_mboxx(14, 0), and processit(445) runs only on True.
        ' processit(320) below runs either way.
        If gp_integer <> 0 Then
            If do_mboxx(14, 0) = True Then

                processit(445, 0, pro_file_name, vjo)
            End If
        End If

        If vjo = True Then
            processit(450, 0, pro_file_name, vjo)

        End If
        'Now either merge or overwrite the contents of the
        'unit table with the file!
        processit(320, 0, pro_file_name, vjo)
        'now see if this is the real initial load and if so
        'we then want to autoload the data if its there

        map_loaded = False

        'Clear Place Array To Help Protect against
        'a possible crash on loading
        clear_plan_entities()
        clear_map_screen()
        auto_map_load()

        ctab.SelectedIndex = 1
        rtab.SelectedIndex = 1
        'set the text array to the beginning by default
        load_flag_texts()
        Return (0)
    End Function

    ''' <summary>
    ''' Compares combo box al with the ddm list chosen by calh (1 to 5), ignoring case. Returns 1
    ''' when al is empty, or when every al entry is found in a list at least as long. Returns 2 when
    ''' the list is empty, or when every list entry is found in a longer al. Returns 0 otherwise.
    ''' </summary>
    Friend Function compare_user_list(ByVal al As ComboBox, ByVal calh As Short) As Byte

        Dim alro As String() = New String(1) {}

        Dim qq As Short
        Dim jp As Short
        Dim ljk As Short
        Dim ent As Short
        Dim kp As Short

        Dim dd As String
        'finds out if menu match is good, incomplete or bad

        'just return 1 if al is empty
        If al.Items.Count = 0 Then
            Return (1)
        End If


        Select Case calh
            Case 1
                ReDim alro(ddm1_count)
                alro = ddm1_list
                ljk = ddm1_count
            Case 2
                ReDim alro(ddm2_count)
                alro = ddm2_list
                ljk = ddm2_count
            Case 3
                ReDim alro(ddm3_count)
                alro = ddm3_list
                ljk = ddm3_count
            Case 4
                ReDim alro(ddm4_count)
                alro = ddm4_list
                ljk = ddm4_count
            Case 5
                ReDim alro(ddm5_count)
                alro = ddm5_list
                ljk = ddm5_count

        End Select

        ' A calh outside 1 to 5 also leaves ljk at 0 and returns 2. The caller then marks that
        ' combo to be replaced by the list.
        If ljk = 0 Then Return (2)

        jp = 0
        kp = 0

        ' Equal sizes can only give 1 or 0, never 2, so the caller leaves that combo as it is.
        If al.Items.Count = ljk Then
            For qq = 0 To ljk - 1
                'get text of that entry
                dd = CType(al.Items.Item(qq), String)
                'scan menu for match
                For ent = 0 To ljk - 1
                    If alro(ent).ToUpper = dd.ToUpper Then
                        kp = kp + 1
                        Exit For
                    End If
                Next

            Next
            If kp = ljk Then
                Return (1)

            Else
                Return (0)
            End If

        End If

        ' Combo longer than list: all list entries found gives 2. Example: combo {A,B,C} and list
        ' {a,c} give 2, and the caller may cut the combo down to {a,c}.
        If ljk < al.Items.Count Then

            kp = 0

            For qq = 0 To ljk - 1


                For ent = 0 To al.Items.Count - 1
                    dd = CType(al.Items.Item(ent), String)
                    If alro(qq).ToUpper = dd.ToUpper Then
                        kp = kp + 1
                        Exit For
                    End If
                Next

            Next

            If kp = ljk Then
                Return (2)
            Else
                Return (0)

            End If
        End If


        'Finally if the menu array has more
        'entries than the list box has
        'then we have an incomplete match
        '(adjust list to menu?)

        If ljk > al.Items.Count Then

            ' List longer than combo: 1 when every combo entry is in the list. Example: combo
            ' {A,B} and list {A,B,C}.
            kp = 0

            For qq = 0 To al.Items.Count - 1

                'get text of that entry
                dd = CType(al.Items.Item(qq), String)


                'scan menu for match
                For ent = 0 To ljk - 1

                    If alro(ent).ToUpper = dd.ToUpper Then
                        kp = kp + 1

                        Exit For
                    End If

                Next
            Next
            If kp = al.Items.Count Then
                Return (1)

            Else
                Return (0)

            End If

        End If

    End Function

End Class
