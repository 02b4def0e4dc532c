' Switches the main tab control between the tree list, map, editor, preferences and list-modify
' pages, and reads a key file whose lines must pass a checksum. The shared control code records
' the screen being left: the handler first finishes that screen (closing the editor, taking
' preferences, applying drop-down or comment edits) and then loads the page that was clicked, or
' forces a different one. Every tab change the code makes itself is wrapped in lockout =
' True/False, so the re-raised event returns at once instead of recursing. The form-level scratch
' string tp is shared between these methods and is overwritten by most of them, so callers must
' not expect it to survive a call. get_bee reads the key file and hands it to gekoe, which fills
' the four shared key strings and returns a status code.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic

Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.IO
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Builds a "?"-terminated list of codes from the source selected by ws; any other ws returns
	''' "". Str puts a leading space before non-negative numbers, so with ws=0 and boxes 2 and 5
	''' checked the result is " 2? 5?". The result is also left in tp.
	''' </summary>
	Friend Function get_checked_codes(ByVal ws As Byte) As String
		Dim lup As Byte
		tp = ""
		' ws=4 and ws=7 list the stored values themselves, skip negative ones, and do nothing when
		' the count is zero.
		If ws = 4 AndAlso commy_cbx_count <> 0 Then 'get com_special
			For gp_short = 0 To commy_cbx_count - 1
				If commy_cbx(gp_short) >= 0 Then tp = tp & Str(commy_cbx(gp_short)) & "?"
			Next
		End If
		If ws = 7 AndAlso reccy_cbx_count <> 0 Then 'get rec_special
			For gp_short = 0 To reccy_cbx_count - 1
				If reccy_cbx(gp_short) >= 0 Then tp = tp & Str(reccy_cbx(gp_short)) & "?"
			Next
		End If
		' ws=3 lists indexes rather than values, walking com_total entries, so commy_cbx must hold
		' at least com_total elements.
		If ws = 3 Then 'specials
			For gp_short = 0 To com_total - 1
				If commy_cbx(gp_short) <> 0 Then tp = tp & Str(gp_short) & "?"
			Next
		End If
		If ws = 0 Then 'get com_cb
			For gp_short = 0 To com_total - 1
				If commy_cb(gp_short).Checked Then tp = tp & Str(gp_short) & "?"
			Next
		End If
		If ws = 1 Then 'get rec_cb
			For gp_short = 0 To rec_total - 1
				If reccy_cb(gp_short).Checked Then tp = tp & Str(gp_short) & "?"
			Next
		End If
		If ws = 2 Then
			' CheckState 1 (Checked) gives plain codes 1 to 15, with the um boxes taking 9 to 11
			' between acb8 and acb9; all checked codes come before the indeterminate ones.
			If acb1.CheckState = 1 Then tp = tp & "1?"
			If acb2.CheckState = 1 Then tp = tp & "2?"
			If acb3.CheckState = 1 Then tp = tp & "3?"
			If acb4.CheckState = 1 Then tp = tp & "4?"
			If acb5.CheckState = 1 Then tp = tp & "5?"
			If acb6.CheckState = 1 Then tp = tp & "6?"
			If acb7.CheckState = 1 Then tp = tp & "7?"
			If acb8.CheckState = 1 Then tp = tp & "8?"


			If um1.CheckState = 1 Then tp = tp & "9?"
			If um2.CheckState = 1 Then tp = tp & "10?"
			If um3.CheckState = 1 Then tp = tp & "11?"


			If acb9.CheckState = 1 Then tp = tp & "12?"
			If acb10.CheckState = 1 Then tp = tp & "13?"
			If acb11.CheckState = 1 Then tp = tp & "14?"
			If acb12.CheckState = 1 Then tp = tp & "15?"

			' The orpr code carries the text box contents straight after "A".
			If orpr.CheckState = 1 Then tp = tp & "A" & orpr_tb.Text & "?"

            ' CheckState 2 (Indeterminate) adds the same numbers prefixed with "@".
            If acb1.CheckState = 2 Then tp = tp & "@1?"
            If acb2.CheckState = 2 Then tp = tp & "@2?"
            If acb3.CheckState = 2 Then tp = tp & "@3?"
            If acb4.CheckState = 2 Then tp = tp & "@4?"
            If acb5.CheckState = 2 Then tp = tp & "@5?"
            If acb6.CheckState = 2 Then tp = tp & "@6?"
            If acb7.CheckState = 2 Then tp = tp & "@7?"
            If acb8.CheckState = 2 Then tp = tp & "@8?"


            If um1.CheckState = 2 Then tp = tp & "@9?"
            If um2.CheckState = 2 Then tp = tp & "@10?"
            If um3.CheckState = 2 Then tp = tp & "@11?"


            If acb9.CheckState = 2 Then tp = tp & "@12?"
            If acb10.CheckState = 2 Then tp = tp & "@13?"
            If acb11.CheckState = 2 Then tp = tp & "@14?"
            If acb12.CheckState = 2 Then tp = tp & "@15?"

		End If
		get_checked_codes = tp
	End Function
	''' <summary>
	''' Stores both text boxes through convert_cr; load_com_rec_text applies convert_cr_bak to put
	''' them back, so the two are used as a pair.
	''' </summary>
	Private Sub save_com_rec_text()

		edi_com = convert_cr(com_tbux.Text)
		edi_rec = convert_cr(rec_tbux.Text)

	End Sub
	Private Sub load_com_rec_text()


		com_tbux.Text = convert_cr_bak(edi_com)
		rec_tbux.Text = convert_cr_bak(edi_rec)

	End Sub
	Private Sub dsp_com_rec_summary()
		comm_tb_x.Text = get_scrn_txt(0, False)
	End Sub

	''' <summary>
	''' Returns 2 when tp is empty on entry or any error is raised, 3 when the file length is
	''' outside 1000 to 9000 characters or gekoe fails, and 6 when nceen differs from the expected
	''' constant. On success it exits without assigning, so the Byte default 0 is returned. therune
	''' and runethe are flipped only on that success path.
	''' </summary>
	Friend Function get_bee() As Byte
		' Any exception, such as the file being missing, jumps to the label that returns 2.
		On Error GoTo 2345

		Dim myStreamReader As System.IO.StreamReader

		Dim um As String
		therune = False
		um = ""
		runethe = True
		' tp only gates entry here; its content is then replaced by the file text.
		If tp = "" Then get_bee = 2 : Exit Function
		myStreamReader = New StreamReader(sys_dir & "valbefen_key.txt")
		tp = myStreamReader.ReadToEnd
		myStreamReader.Close()

		' gekoe commits a line only when it meets a line feed, so the appended CRLF makes the
		' final line count.
		tp = tp & vbCrLf
		If Len(tp) > 9000 Then get_bee = 3 : Exit Function
		If Len(tp) < 1000 Then get_bee = 3 : Exit Function
		If gekoe(0, tp) Then get_bee = 3 : Exit Function
		If nceen <> "P33XQ" Then get_bee = 6 : Exit Function
		therune = True
		runethe = False
		Exit Function
2345:
		get_bee = 2
	End Function
	''' <summary>
	''' Only yum=0 is handled; any other value returns 2. Returns 1 for too few lines or a checksum
	''' mismatch, 2 for too many lines, and 0 once the four key strings are stored.
	''' </summary>
	Private Function gekoe(ByVal yum As Byte, ByVal gun As String) As Byte
		Dim lup As Short
		Dim dis As String
		Dim ng As Short
		Dim sx(3) As String
		Dim fruit(260) As Integer
		Dim trun As Short
		Dim lupe As Integer
		Dim tuni As String
		Dim kimp As Integer
		Dim waken As String
		Dim wayken(3) As Integer
		Dim ldex As Integer
		dis = ""

		sx(0) = "7,14,19,52,56,62,66,72,78,113,128,132,133,134,146,155,170,171,172,178,187,191,194,196,198,"
		sx(1) = "27,31,36,41,44,45,53,69,74,80,81,86,87,92,97,99,100,102,106,114,118,126,131,135,140,142,150,151,158,162,166,175,183,185,201,205,209,216,218,221,224,229,233,237,240,242,245,247,249,"
		sx(2) = "10,40,93,109,212,"
		sx(3) = "34,59,125,160,227,"

		If yum = 0 Then 'checksum fruit look up time
			kimp = 0
			ng = 0
            ' Clears all 261 entries, 0 to 260 inclusive.
            Do
                fruit(ng) = 0
                ng = ng + 1
            Loop While ng <= 260

            ng = 0
			tuni = "" : waken = ""
			tp = gun
			For lupe = 1 To Len(tp)
				' A line feed ends a line. Characters above code 13 are kept, while CR, tab and
				' other control characters are dropped. Blank lines still advance ng but leave
				' fruit at 0.
				If Asc(Mid(tp, lupe, 1)) = 10 Then
					If tuni <> "" Then
						' The ninth line (ng=8) holds the checksum with its last four characters
						' dropped; "12345abcd" gives kimp=12345. If the line is four characters or
						' shorter, kimp stays 0.
						If ng = 8 Then
							If Len(tuni) > 4 Then
								tuni = Mid(tuni, 1, Len(tuni) - 4)
								kimp = Val(tuni)
							End If
						ElseIf ng < 260 Then
							' Other lines contribute characters 5 to 7 as a number. For example,
							' 600 becomes Chr(45), which konv maps to mck's 14th character. 555
							' becomes Chr(0) and 683 becomes Chr(128); konv returns both
							' unchanged, and later filtering drops them. Non-numeric text gives
							' Val 0 and so a fruit value of 0.
							tuni = Mid(tuni, 5, 3)
							If Val(tuni) < 555 Or Val(tuni) > 683 Then
								fruit(ng) = 0
							Else
								tuni = konv(1, Chr(Val(tuni) - 555))
								fruit(ng) = Asc(tuni)
							End If
						End If
					End If
					ng = ng + 1
					tuni = ""
				ElseIf Asc(Mid(tp, lupe, 1)) > 13 Then
					tuni = tuni & Mid(tp, lupe, 1)
				End If
			Next lupe
			' ng counts every line ended by a line feed, blank ones included.
			If ng < 250 Then gekoe = 1 : Exit Function
			If ng > 450 Then gekoe = 2 : Exit Function

			'user 0 information obtained so try key?
			For ng = 0 To 3 'which user are we working with?
				wayken(ng) = 0
				tp = "" : waken = ""
				For lupe = 1 To Len(sx(ng))
					If Mid(sx(ng), lupe, 1) = "," Then 'enter for this number
						If fruit(Val(waken) - 1) >= 32 And fruit(Val(waken) - 1) < 128 Then tp = tp & Chr(fruit(Val(waken) - 1)) : wayken(ng) = wayken(ng) + Asc(Chr(fruit(Val(waken) - 1)))
						waken = "" 'increase the wayken by the real val of the thing
					Else
						waken = waken & Mid(sx(ng), lupe, 1)
					End If
				Next lupe
				' The index list is replaced by the string built from it, which is then published
				' below.
				sx(ng) = tp
			Next ng
            ' The four sums together must equal the checksum from the ninth line.
            If wayken(0) + wayken(1) + wayken(2) + wayken(3) <> kimp Then gekoe = 1 : Exit Function
			'use keys now for real
			nneen = sx(0)
			naeen = sx(1)
			nceen = sx(2)
			nueen = sx(3)

			gekoe = 0


		Else
			gekoe = 2 'catastrophic error
		End If

    End Function
	''' <summary>
	''' typ 0 maps a character at position n of mck to Chr(n+31); typ 1 reverses this for codes 32
	''' to 127. If mck's first character is given to typ 0, the result is a space, and typ 1 turns a
	''' space back into it. Unmatched, out-of-range or multi-character input, and any other typ, are
	''' returned unchanged.
	''' </summary>
	Private Function konv(ByVal typ As Byte, ByVal we As String) As String

		Dim mck As String
		Dim bk As Short
		mck = "Dq8tASdklRoIYLfpj5yQH mn7VTz1MBwUab0Gs2gx3NW6OuCXvZcPFiJe9hr4KE"

		If typ = 0 Then 'str to int
			For bk = 1 To Len(mck)
				If we = Mid(mck, bk, 1) Then konv = Chr(bk + 31) : Exit Function
			Next bk
			konv = we
		ElseIf typ = 1 Then 'int to str
			If Asc(we) > 31 And Asc(we) < 128 Then
				bk = Asc(we) - 31
				If bk > Len(mck) Then konv = we : Exit Function
				konv = Mid(mck, bk, 1)
			Else
				konv = we
			End If

		Else 'obvious in this instance
			konv = we
		End If
    End Function
	''' <summary>
	''' bv and xc are not used. This returns True only when the user picks Yes, and it overwrites tp
	''' with the message text.
	''' </summary>
	Private Function confirm_field_removal(ByVal bv As String, ByVal xc As Byte) As Boolean

		tp = "Your changes include the removal of a Menu Field which is also used by a tree."
		If MsgBox(tp & vbCrLf & "Select YES to continue and remove both the field AND the tree field data.", MsgBoxStyle.YesNo, "Warning") = MsgBoxResult.No Then 'issue a warning
			Return False
		End If
		Return True

	End Function
	''' <summary>
	''' control holds the screen being left: 0 list, 1 map, 10 editor, 500 prefs, 888 list modify,
	''' plus transient codes set by menus. The tab indexes are 0 list, 1 map, 2 editor, 3 prefs and
	''' 4 list modify.
	''' </summary>
	Private Sub taby_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles taby.SelectedIndexChanged

		Dim trunk As Boolean

		' ppan is hidden on every change, including locked-out ones.
		ppan.Visible = False
		If lockout Then Exit Sub


		If control = 78 Then 'EDITOR closing
			' If the editor refuses to close, the user is returned to the editor page with control
			' 10.
			If Not close_edit(True) Then
				lockout = True
				control = 10
				etab.SelectedIndex = 0
				taby.SelectedIndex = 2
				lockout = False
				Exit Sub
			End If

			control = 1
			lockout = True
			' After the editor closes, the map is shown whatever tab was clicked.
			taby.SelectedIndex = 1 'go on and show the map
			lockout = False
			zoom_to_tree()
		ElseIf control = 77 Then 'Map closing
			control = 1
			zoom_to_tree()

		ElseIf control = 500 Then 'PREFS -closing
			' A nonzero from_edit means prefs were opened from the editor (see the editor branch
			' below), so the handler returns there instead of going to the clicked tab.
			If from_edit Then 'for consistency - dont want to review prefs on the results screen though
				take_prefs()
				from_edit = 0
				layout_editor()

				control = 10
				lockout = True
				taby.SelectedIndex = 2 'editor tree
				lockout = False
				Exit Sub
			End If
			If taby.SelectedIndex = 1 Then 'MAP
				control = 1
				take_prefs()
				dsp_map()

			ElseIf taby.SelectedIndex = 4 Then 'LIST MODIFY
				control = 888
				take_prefs()
				map_menus()
				clear_name_boxes()
				load_ddm_boxes()
				load_com_rec_edit()

			ElseIf taby.SelectedIndex = 0 Then 'TREE LIST
				control = 0
				take_prefs()
				dsp_lista()

			Else
				If taby.SelectedIndex = 2 Then 'EDITOR
					take_prefs()
					' total_trees is used as a Boolean here; with no trees, control drops to the
					' redirect that keeps prefs showing.
					If total_trees Then


						' If either flag is false and chk_list fails, runic(2) runs and the user
						' stays on prefs. The list and map branches below send the user back to
						' their own pages instead.
						If getarune = False Or getaruner = False Then
							If chk_list(False) = False Then
								runic(2)
								lockout = True
								control = 500
								taby.SelectedIndex = 3
								lockout = False
								map_menus()
								Exit Sub
							End If
						End If

						etab.SelectedIndex = 0
						control = 10 ' edit mode is 10, EDITOR
						edit_mode = 0
						add_xyp = 0 'default us the center
						load_edit(current_tree, 0, 0)
						map_menus()
						Exit Sub
					End If
				End If
				lockout = True
				taby.SelectedIndex = 3
				lockout = False
				map_menus()
			End If
		ElseIf control = 888 Then 'modify dropdown menu system
			' The five drop-down boxes are checked in order. trunk turns True once the user
			' accepts a removal, which skips the remaining checks. Declining any prompt returns to
			' list modify through force_mod without applying anything.
			If ddm_changed Then
				tp = "You have made changes to the User Drop Down menu's."
				If MsgBox(tp & vbCrLf & "Select YES to APPLY these changes or NO to cancel and lose them.", MsgBoxStyle.YesNo, "Modifications") = MsgBoxResult.Yes Then
					If total_trees > 0 Then 'nothing to modify anyway and this is pointless
						trunk = False
						convert_ddm(dk1.Text) 'check for removal
						If find_removed_items(u1c) Then
							processit(909, 0, pro_file_name, False)
							' A non-empty tp after processit(909, box index) is what triggers the
							' removal prompt.
							If tp <> "" Then
								If confirm_field_removal(tp, 1) = False Then force_mod() : Exit Sub Else trunk = True
							End If
						End If
						If trunk = False Then
							convert_ddm(dk2.Text) 'check for removal
							If find_removed_items(u2c) Then
								processit(909, 1, pro_file_name, False)
								If tp <> "" Then
									If confirm_field_removal(tp, 2) = False Then force_mod() : Exit Sub Else trunk = True
								End If
							End If
						End If
						If trunk = False Then
							convert_ddm(dk3.Text) 'check for removal
							If find_removed_items(u3c) Then
								processit(909, 2, pro_file_name, False)
								If tp <> "" Then
									If confirm_field_removal(tp, 3) = False Then force_mod() : Exit Sub Else trunk = True
								End If
							End If
						End If
						If trunk = False Then
							convert_ddm(dk4.Text) 'check for removal
							If find_removed_items(u4c) Then
								processit(909, 3, pro_file_name, False)
								If tp <> "" Then
									If confirm_field_removal(tp, 4) = False Then force_mod() : Exit Sub Else trunk = True
								End If
							End If
						End If
						If trunk = False Then
							convert_ddm(dk5.Text) 'check for removal
							If find_removed_items(u5c) Then
								processit(909, 4, pro_file_name, False)
								If tp <> "" Then
									If confirm_field_removal(tp, 5) = False Then force_mod() : Exit Sub Else trunk = True
								End If
							End If
						End If

					End If
					' Runs after a Yes even when there are no trees to check.
					apply_ddm_boxes()
				End If
			End If 'ddm_changed
			' Runs on every exit from list modify, whether or not changes were applied.
			processit(39, 0, pro_file_name, False) 'extra checks for tree menus found (from ddm)

			If names_changed Then
				save_name_list()
				load_name_combo(True)
			End If
			If from_edit Then
				from_edit = 0
				layout_editor()
				map_menus()

				control = 10
				lockout = True
				taby.SelectedIndex = 2 'editor tree
				lockout = False
				Exit Sub
			End If
			' com_returna picks the prompt: 2 asks to proceed and 1 reports changes. Afterwards
			' the state is reset, the four arrays shrink to one element, and the list page is
			' forced whatever tab was clicked.
			If cr_changes And com_returna <> 0 And com_designar <> 0 Then 'tab change to listview 0
				If com_returna = 2 Then
					tp = "Do you wish to proceed and use your changes to the Comments and/or Recommendations?"
				End If
				If com_designar <> 0 And com_returna = 1 Then
					tp = "You have made changes to the Comments and/or Recommendations."
				End If
				If MsgBox(tp & vbCrLf & "Select YES to APPLY these changes or NO to cancel and lose them.", MsgBoxStyle.YesNo, "Modifications") = MsgBoxResult.Yes Then
					apply_com_rec_edit()
				End If

				com_designar = 0
				com_returna = 1
				ReDim commy_cbx(0)
				ReDim reccy_cbx(0)

				ReDim commy_sbz(0)
				ReDim reccy_sbz(0)
				control = 0
				lockout = True
				taby.SelectedIndex = 0
				lockout = False
				dsp_lista()

			ElseIf taby.SelectedIndex = 2 AndAlso total_trees <> 0 Then 'EDITOR
				If getarune = False Or getaruner = False Then
					If chk_list(False) = False Then
						runic(2)
						lockout = True
						control = 0
						taby.SelectedIndex = 0
						lockout = False
						map_menus()
						Exit Sub
					End If
				End If

				etab.SelectedIndex = 0
				control = 10 ' edit mode is 10, EDITOR
				edit_mode = 0
				add_xyp = 0 'default us the center
				load_edit(current_tree, 0, 0)
				map_menus()

			ElseIf taby.SelectedIndex = 1 Then
				control = 1
				map_menus()

			ElseIf taby.SelectedIndex = 3 Then
				control = 500
				set_prefs()
				map_menus()

			ElseIf taby.SelectedIndex = 0 Then
				control = 0
				lockout = True
				taby.SelectedIndex = 0
				lockout = False
				dsp_lista()

			Else
				' An unrecognised tab keeps the user on list modify.
				force_mod()
			End If

		ElseIf control = 0 Then 'LIST changing
			' Leaving the list always clears from_edit.
			from_edit = 0
			If taby.SelectedIndex = 0 Then
				map_menus()
			ElseIf taby.SelectedIndex = 1 Then
				control = 1

				' The map is redrawn only when update_map is set; otherwise only the menus are
				' refreshed.
				If update_map Then
					dsp_map()
				Else
					map_menus()
				End If

			ElseIf taby.SelectedIndex = 2 AndAlso total_trees <> 0 Then
				If getarune = False Or getaruner = False Then
					If chk_list(False) = False Then
						runic(2)
						lockout = True
						control = 0
						taby.SelectedIndex = 0
						lockout = False
						map_menus()
						Exit Sub
					End If
				End If

				etab.SelectedIndex = 0
				control = 10 ' edit mode is 10, EDITOR
				edit_mode = 0
				add_xyp = 0 'default us the center
				load_edit(current_tree, 0, 0)
				map_menus()

			ElseIf taby.SelectedIndex = 3 Then
				control = 500
				set_prefs()
				map_menus()

			ElseIf taby.SelectedIndex = 4 Then
				control = 888
				clear_name_boxes()
				load_ddm_boxes()
				load_com_rec_edit()
				map_menus()
			Else
				' This also catches the editor tab when there are no trees, forcing the list back.
				lockout = True
				taby.SelectedIndex = 0
				lockout = False
				map_menus()
			End If

		ElseIf control = 11 Then 'NEW tree to add
			' Codes 11, 12 and 14 open the editor with edit_mode 0, while 13 below uses edit_mode
			' 1.
			etab.SelectedIndex = 0 'VEG tab
			control = 10 ' edit mode is 10, EDITOR
			edit_mode = 0
			add_xyp = 0 'default us the center

			load_edit(current_tree, 0, 0)
			map_menus()
		ElseIf control = 12 Then 'user stopped NEW tree to add
			etab.SelectedIndex = 0 'VEG tab
			control = 10 ' edit mode is 10, EDITOR
			edit_mode = 0
			add_xyp = 0 'default us the center

			load_edit(current_tree, 0, 0)
			map_menus()


		ElseIf control = 14 Then 'clone a tree
			etab.SelectedIndex = 0 'VEG tab
			control = 10 ' edit mode is 10, EDITOR
			edit_mode = 0
			add_xyp = 0 'default us the center
			load_edit(current_tree, 0, 0)
			map_menus()
		ElseIf control = 13 Then 'edit a chosen tree
			etab.SelectedIndex = 0 'VEG tab
			control = 10 ' edit mode is 10, EDITOR
			edit_mode = 1
			add_xyp = 0
			load_edit(current_tree, 0, 0)
			map_menus()
		ElseIf control = 745 Then
			'chosen page 2 for the second page of attributes
			control = 10
			map_menus()
		ElseIf control = 45 Then 'from x/y pick from map screen nad returned to editor
			control = 10
			' Copies the coordinates picked on the map into the editor's X/Y boxes.
			x_tb.Text = picked_x
			y_tb.Text = picked_y
			map_menus()

		ElseIf control = 130 Or control = 131 Or control = 766 Or control = 438 Then 'EDITOR
			etab.SelectedIndex = 0 'VEG tab
			map_menus()
			If control = 130 Then
				load_edit(current_tree, 0, 0)
			End If
			If control = 131 Then
				load_edit(current_tree, 1, 0)
			End If
			If control = 766 Then 'clone a tree
				load_edit(current_tree, 0, 0)
			End If
			If control = 438 Then 'clone a tree
				load_edit(current_tree, 0, 0)
			End If
			control = 10
			map_mode = 0
			map_menus()

		ElseIf control = 437 Then 'Special selected conditions
			control = 10
			' Codes 437 and 46 store get_grp_text(0) in ar(26, 0), reset group_tot(0), choose
			' combo entry 0 or 1 and put placeholder text in the X/Y boxes.
			ar(26, 0) = get_grp_text(0)
			group_tot(0) = 0
			mxy_combo.SelectedIndex = 0
			x_tb.Text = "Multiple X/Y"
			y_tb.Text = "Multiple X/Y"
			map_mode = 0
			map_menus()

		ElseIf control = 46 Then 'line of boundary
			control = 10
			ar(26, 0) = get_grp_text(0)
			group_tot(0) = 0
			mxy_combo.SelectedIndex = 1 'point it to the line
			x_tb.Text = "Boundary Line"
			y_tb.Text = "Boundary Line"
			map_mode = 0
			map_menus()


		ElseIf control = 120 Or control = 121 Or control = 79 Or control = 80 Or control = 81 Or control = 171 Or control = 36 Or control = 35 Then 'next/previous/Map NOW a middle of the road screen
			'THe above lines is a mixture of the menu and the tab control because thats the way I programmed it
			If taby.SelectedIndex = 1 Then Exit Sub
			lockout = True
			taby.SelectedIndex = 1
			lockout = False
			map_menus()

		ElseIf control = 25 Then
			' Codes 25, 26 and 27 set map_mode 1, 3 and 2 and move control to 35 or 36, which the
			' branch above treats as map states. Code 26 does not refresh the menus.
			control = 35
			reset_map_mode()
			map_mode = 1
			dsp_plan_entities(1)
			map_menus()
		ElseIf control = 26 Then
			control = 36
			reset_map_mode()
			map_mode = 3
			dsp_plan_entities(1)
		ElseIf control = 27 Then
			control = 36
			reset_map_mode()
			map_mode = 2
			dsp_map()

		ElseIf control = 1 Then 'Map FULL/ENTITY  in alternate versions of the original control--------------MAP
			' A running map draw is told to stop (draw_interrupt = 2) before the new page loads.
			If map_running Then draw_interrupt = 2 : map_menus()
			If taby.SelectedIndex = 3 Then
				control = 500
				set_prefs()
				map_menus()
			ElseIf taby.SelectedIndex = 2 AndAlso total_trees <> 0 Then 'EDITOR
				If getarune = False Or getaruner = False Then
					If chk_list(False) = False Then
						runic(2)
						lockout = True
						control = 1
						taby.SelectedIndex = 1
						lockout = False
						map_menus()
						Exit Sub
					End If
				End If

				etab.SelectedIndex = 0
				control = 10 ' edit mode is 10, EDITOR
				edit_mode = 0
				add_xyp = 0 'default us the center

				load_edit(current_tree, 0, 0)
				map_menus()

			ElseIf taby.SelectedIndex = 1 Then
				map_menus()
			ElseIf taby.SelectedIndex = 4 Then
				' Unlike the list branch, this path does not call map_menus.
				control = 888
				clear_name_boxes()
				load_ddm_boxes()
				load_com_rec_edit()
			ElseIf taby.SelectedIndex = 0 Then
				control = 0
				dsp_lista()

			Else
				lockout = True
				taby.SelectedIndex = 1
				lockout = False
				map_menus()
			End If


		ElseIf control = 10 Then 'EDITOR
			' The editor must close before the list shows; the list is rebuilt if edits were made
			' or its item count differs from total_trees.
			If taby.SelectedIndex = 0 Then
				If close_edit(True) = False Then
					lockout = True
					etab.SelectedIndex = 0
					taby.SelectedIndex = 2
					lockout = False
					Exit Sub
				End If

				control = 0
                    If edi_changes Then
                        dsp_lista()
                    Else
                        If alb.Items.Count <> total_trees Then dsp_lista()
                        map_menus()
                    End If

			ElseIf taby.SelectedIndex = 4 Then

				' from_edit 2 skips closing the editor and loading the boxes; it only clears the
				' name boxes.
				If from_edit = 2 Then 'user did not modify tree but did modify users drop down selections
					control = 888
					clear_name_boxes()
					Exit Sub
				End If

				If close_edit(True) = False Then
					lockout = True
					etab.SelectedIndex = 0
					taby.SelectedIndex = 2
					lockout = False
					Exit Sub
				End If

				control = 888
				load_com_rec_edit()
				load_ddm_boxes()
				clear_name_boxes()
			ElseIf taby.SelectedIndex = 1 Then
				If close_edit(True) = False Then
					lockout = True
					etab.SelectedIndex = 0 'VEG tab
					taby.SelectedIndex = 2
					lockout = False
					Exit Sub
				End If
				control = 1
				dsp_map()
			ElseIf taby.SelectedIndex = 3 Then
				' Marks prefs as opened from the editor unless from_edit is already 2, which
				' instead selects errtab's second page.
				If from_edit = 0 Then from_edit = 1
				If from_edit = 2 Then errtab.SelectedIndex = 1
				control = 500
				set_prefs()
				map_menus()
			Else
				lockout = True
				taby.SelectedIndex = 2
				lockout = False
				map_menus()
			End If
		End If
	End Sub
	''' <summary>
	''' Returns the user to list modify under lockout so the event does not re-enter, then refreshes
	''' the menus.
	''' </summary>
	Private Sub force_mod()
		lockout = True
		taby.SelectedIndex = 4
		lockout = False
		map_menus()
	End Sub


End Class
