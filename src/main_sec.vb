Imports System.IO

Partial Module main_sec

    Friend line_start As Integer
    Friend circle_start As Integer
    Friend point_start As Integer
    Friend insert_start As Integer
    Friend line_count As Integer
    Friend circle_count As Integer
    Friend point_count As Integer
    Friend insert_count As Integer
    Friend ddm_changed As Boolean
    Friend Const ratx As String = "Demo Mode"

    Friend hadata As Byte = 0

    Friend temp_array(1) As String
    Friend temp_array_count As Short = 0
    Friend ddm1_tit As String = ""
    Friend ddm1_count As Short = 0
    Friend ddm1_list(1) As String
    Friend ddm2_tit As String = ""
    Friend ddm2_count As Short = 0
    Friend ddm2_list(1) As String
    Friend ddm3_tit As String = ""
    Friend ddm3_count As Short = 0
    Friend ddm3_list(1) As String
    Friend ddm4_tit As String = ""
    Friend ddm4_count As Short = 0
    Friend ddm4_list(1) As String
    Friend ddm5_tit As String = ""
    Friend ddm5_count As Short = 0
    Friend ddm5_list(1) As String

    Friend therune As Boolean = False
    Friend moderation As Byte = 0

    'Saving
    Friend last_read_id As String = ""
    Friend add_xyp As Byte = 0

    'Preference File Values:
    Friend map_loaded As Boolean = False
    Friend main_file_name As String = ""

    Friend aux_file_name As String = ""
    Friend group_plot(1, 75, 1) As Double
    Friend group_tot(1) As Byte

    Friend flag_def(14) As Byte
    Friend flag_text(15) As String

    Friend user_names(3) As String
    Friend user_heights(3) As String
    Friend user_uheights(3) As String
    Friend user_circlez(1, 4) As Double

    Friend changes As Boolean = False
    Friend font_1 As New Font("Tahoma", 8.0!, FontStyle.Regular)

    Friend control As Short = 0
    Friend ar(45, 3) As String
    Friend lockout As Boolean = True
    Friend update_map As Boolean = False
    Friend section_lists(1, 4) As ListBox

    'general preferences
    Friend commy_cbx(0) As Short
    Friend commy_cbx_count As Short

    Friend commy_sbz(0) As Short
    Friend reccy_cbx(0) As Short
    Friend reccy_cbx_count As Short

    Friend reccy_sbz(0) As Short
    Friend commy_cb(0) As CheckBox
    Friend reccy_cb(0) As CheckBox
    Friend perm_comm_array(0) As String
    Friend perm_comm_array_count As Short
    Friend perm_recc_array(0) As String
    Friend perm_recc_array_count As Short
    Friend hold_comm_array(0) As String
    Friend hold_comm_array_count As Short
    Friend hold_recc_array(0) As String
    Friend hold_recc_array_count As Short
    Friend hold_org_com_total As Short
    Friend hold_org_rec_total As Short
    Friend com_total As Short
    Friend rec_total As Short
    Friend pref_order_visiba As Boolean
    Friend map_link_flag As Boolean
    Friend map_link_path As String
    Friend map_link_unit As Short

    Friend org_s_top As Short
    Friend org_e_top As Short

    'GRAPHICS VARIABLES....................
    Friend gp_colour As Color
    Friend gp_pen As New Pen(Color.Black)
    Friend gp_brush As New SolidBrush(Color.Red)
    Friend gp_colour2 As Color
    Friend Const one_degree As Single = 0.0174532925!

    Friend Const aqf_file_id_int As Integer = 8859382
    Friend Const aqf_file_id_dub As Integer = 7729011
    Friend ent_stak(3, 1) As Double
    Friend ent_stak_total As Integer
    Friend x1 As Double
    Friend x2 As Double
    Friend y1 As Double
    Friend y2 As Double
    Private map_extent_set As Boolean
    Friend load_map_x1 As Double
    Friend load_map_x2 As Double
    Friend load_map_y1 As Double
    Friend load_map_y2 As Double

    Friend zoom_rate As Single
    Friend view_x As Single
    Friend view_y As Single

    Friend edit_mode As Byte

    'Preferences
    Friend apb_image As System.Drawing.Bitmap
    Friend apb_gra As System.Drawing.Graphics
    Friend mm_image As System.Drawing.Bitmap
    Friend mm_gra As System.Drawing.Graphics

    Friend gp_single As Single
    Friend gp_double As Double
    Friend gp_integer As Integer
    Friend gp_integer2 As Integer
    Friend gp_integer3 As Integer
    Friend gp_short As Short
    Friend gp_byte As Byte

    Friend tp As String
    Friend tp2 As String
    Friend gp_short2 As Short
    Friend current_tree As Short
    Friend total_trees As Short
    Friend picked_x As Double
    Friend picked_y As Double
    Friend divi_facta As Short

    Friend s_rr As StreamReader
    Friend s_rw As StreamWriter
    Friend paja_y As Short

    Friend com_designar As Byte
    Friend com_returna As Byte

    Friend sys_dir As String
    Friend comm_file_bak As String
    Friend com_file As String
    Friend comm_file_source As String
    Friend recc_file_bak As String
    Friend rec_file As String
    Friend recc_file_source As String
    Friend pro_file_name As String
    Friend prot_file_name As String
    Friend bak_file_name As String
    Friend name_file As String
    Friend name_file_source As String
    Friend name_file_bak As String
    Friend pref_file_name As String

    Friend Const crown_upper_limit As Byte = 30
    Friend Const height_upper_limit As Byte = 75
    Friend Const lheight_upper_limit As Byte = 60
    Friend Const dia_upper_limit As Short = 10000
    Friend names_changed As Boolean
    Friend cr_changes As Boolean
    Private Const nan_total As Byte = 15
    Friend plan_colour As Byte

    'General GP
    Friend Const file_idd As String = "AQF_CS2AZ6_6"
    Friend Const file_ae As String = "AQF_KK388_0_1"
    Friend Const old_file_id As String = "AQF_CS2AZ6_5"

    Friend Const pref_file_id As String = "AQ_206_885_3"
    Friend Const tot_fields As Byte = 46
    Friend Const version As Single = 2.04!
    Friend Const nl As String = ControlChars.NewLine

    Friend hold_cur_tag As String
    Friend hold_cur_name As String
    Friend hold_cur_cat As String
    Friend hold_cur_mxy As String
    Friend hold_cur_type As String
    Friend hold_cur_total As Short

    Friend Const gp_limit As Short = 75

    Friend flag_orpr As Byte
    Friend flag_orpr_text As String

    Friend Const row_hgt As Byte = 20

    Friend Const tot_header As Byte = 5

    Friend field_shown(17) As Boolean
    Friend field_txt(39) As String
    Friend field_erra(39) As Boolean
    Private nx As Short

    Friend edi_com_z As String
    Friend edi_rec_z As String
    Friend edi_ale_z As String
    Friend edi_com As String
    Friend edi_rec As String

    Friend Const gurr_type As Short = 0
    Friend Const gurr_taga As Short = 1
    Friend Const gurr_name As Short = 2
    Friend Const gurr_age As Short = 3
    Friend Const gurr_hgt As Short = 4
    Friend Const gurr_lhgt As Short = 5
    Friend Const gurr_uhgt As Short = 6

    Friend Const gurr_dia As Short = 7
    Friend Const gurr_cat As Short = 8
    Friend Const gurr_stem As Short = 9
    Friend Const gurr_n As Short = 10
    Friend Const gurr_s As Short = 11
    Friend Const gurr_e As Short = 12
    Friend Const gurr_w As Short = 13
    Friend Const gurr_ne As Short = 14
    Friend Const gurr_nw As Short = 15
    Friend Const gurr_se As Short = 16
    Friend Const gurr_sw As Short = 17
    Friend Const gurr_un As Short = 18
    Friend Const gurr_us As Short = 19
    Friend Const gurr_ue As Short = 20
    Friend Const gurr_uw As Short = 21
    Friend Const gurr_une As Short = 22
    Friend Const gurr_unw As Short = 23
    Friend Const gurr_use As Short = 24
    Friend Const gurr_usw As Short = 25
    Friend Const gurr_xyp As Short = 26
    Friend Const gurr_mxy As Short = 27
    Friend Const gurr_pc As Short = 28
    Friend Const gurr_exp As Short = 29
    Friend Const gurr_tpoo As Short = 30
    Friend Const gurr_coq As Short = 31
    Friend Const gurr_req As Short = 32
    Friend Const gurr_com_q As Short = 33
    Friend Const gurr_rec_q As Short = 34
    Friend Const gurr_ale_q As Short = 35
    Friend Const gurr_sp1 As Short = 36
    Friend Const gurr_sp2 As Short = 37
    Friend Const gurr_sp3 As Short = 38
    Friend Const gurr_sp4 As Short = 39
    Friend Const gurr_sp5 As Short = 40
    Friend Const gurr_batt As Short = 41
    Friend Const gurr_dssa As Short = 42
    Friend Const gurr_denst As Short = 43
    Friend Const gurr_fsb As Short = 44
    Friend Const gurr_sp6 As Short = 45

    Friend Sub parse_codes(ByVal jaz As String, ByVal voodoo As Byte)
        commy_cbx_count = 0
        reccy_cbx_count = 0
        Dim is_alt As Boolean
        Dim idx As Short = 0
        For idx = 0 To 14
            flag_def(idx) = 0
        Next
        flag_orpr = 0
        flag_orpr_text = ""
        If jaz <> "" Then
            tp = ""
            For gp_short = 1 To Len(jaz)
                If Mid(jaz, gp_short, 1) = "?" Then
                    If voodoo = 2 Then
                        is_alt = False
                        If Mid(tp, 1, 1) = "@" Then
                            is_alt = True
                            tp = Mid(tp, 2, Len(tp) - 1)
                        End If
                        If Mid(tp, 1, 1) = "A" Then
                            If Not is_alt Then
                                flag_orpr = 1
                            Else
                                flag_orpr = 2
                            End If
                            flag_orpr_text = Mid(tp, 2, Len(tp) - 1)
                        Else
                            idx = CShort(Val(tp))
                            If Not is_alt Then
                                If idx > 0 And idx < 16 Then
                                    flag_def(idx - 1) = 1
                                End If
                            Else
                                If idx > 0 And idx < 16 Then
                                    flag_def(idx - 1) = 2
                                End If
                            End If
                        End If
                    End If
                    If voodoo = 3 Then
                        idx = CShort(Val(tp))
                        commy_cbx(idx) = 1
                    End If
                    If voodoo = 6 Then
                        idx = CShort(Val(tp))
                        reccy_cbx(idx) = 1
                    End If
                    If voodoo = 9 Then
                        idx = CShort(Val(tp))
                        commy_sbz(idx) = 1
                    End If
                    If voodoo = 10 Then
                        idx = CShort(Val(tp))
                        reccy_sbz(idx) = 1
                    End If
                    If voodoo = 4 Then
                        idx = CShort(Val(tp))
                        commy_cbx(commy_cbx_count) = idx
                        commy_cbx_count = commy_cbx_count + 1
                    End If
                    If voodoo = 7 Then
                        idx = CShort(Val(tp))
                        reccy_cbx(reccy_cbx_count) = idx
                        reccy_cbx_count = reccy_cbx_count + 1
                    End If
                    If voodoo = 1 Then
                        idx = CShort(Val(tp))
                        If idx >= rec_total Then
                            Exit Sub
                        End If
                        reccy_cb(idx).Checked = True
                    End If
                    If voodoo = 0 Then
                        idx = CShort(Val(tp))
                        If idx >= com_total Then
                            Exit Sub
                        End If
                        commy_cb(idx).Checked = True
                    End If
                    tp = ""
                Else
                    tp &= Mid(jaz, gp_short, 1)
                End If
            Next
        End If
    End Sub

    Friend Sub save_prefs(ByVal nb As String)
        If nb = "" Then
            nb = pref_file_name
        End If
        Try
            Dim sw As New StreamWriter(nb)
            sw.WriteLine(pref_file_id)
            sw.WriteLine("Warning: Do not edit this file")
            sw.WriteLine(Form1.u1.Text)
            sw.WriteLine(Form1.u2.Text)
            sw.WriteLine(Form1.u3.Text)
            sw.WriteLine("")
            sw.WriteLine("")
            sw.WriteLine(plan_colour)
            sw.WriteLine(moderation)
            sw.WriteLine("")
            sw.WriteLine("")
            sw.WriteLine("")
            sw.WriteLine("")
            sw.WriteLine("")
            sw.WriteLine("")
            sw.WriteLine("")
            sw.WriteLine("")
            sw.WriteLine("pref_cont_1")
            For gp_integer = 0 To 39
                sw.WriteLine("field_error_" & CStr(gp_integer))
                sw.WriteLine(field_erra(gp_integer))
            Next
            sw.WriteLine("field_user1t")
            sw.WriteLine(Form1.u1l.Text)
            If Form1.u1c.Items.Count <> 0 Then
                For gp_integer = 0 To Form1.u1c.Items.Count - 1
                    sw.WriteLine("field_user1")
                    sw.WriteLine(Form1.u1c.Items(gp_integer))
                Next
            End If
            sw.WriteLine("field_user2t")
            sw.WriteLine(Form1.u2l.Text)
            If Form1.u2c.Items.Count <> 0 Then
                For gp_integer = 0 To Form1.u2c.Items.Count - 1
                    sw.WriteLine("field_user2")
                    sw.WriteLine(Form1.u2c.Items(gp_integer))
                Next
            End If
            sw.WriteLine("field_user3t")
            sw.WriteLine(Form1.u3l.Text)
            If Form1.u3c.Items.Count <> 0 Then
                For gp_integer = 0 To Form1.u3c.Items.Count - 1
                    sw.WriteLine("field_user3")
                    sw.WriteLine(Form1.u3c.Items(gp_integer))
                Next
            End If
            sw.WriteLine("field_user4t")
            sw.WriteLine(Form1.u4l.Text)
            If Form1.u4c.Items.Count <> 0 Then
                For gp_integer = 0 To Form1.u4c.Items.Count - 1
                    sw.WriteLine("field_user4")
                    sw.WriteLine(Form1.u4c.Items(gp_integer))
                Next
            End If
            sw.WriteLine("field_user5t")
            sw.WriteLine(Form1.u5l.Text)
            If Form1.u5c.Items.Count <> 0 Then
                For gp_integer = 0 To Form1.u5c.Items.Count - 1
                    sw.WriteLine("field_user5")
                    sw.WriteLine(Form1.u5c.Items(gp_integer))
                Next
            End If
            If Form1.aft.Items.Count <> 0 Then
                For gp_integer = 0 To Form1.aft.Items.Count - 1
                    sw.WriteLine("field_display")
                    sw.WriteLine(Form1.aft.Items(gp_integer))
                Next
            End If
            sw.WriteLine("pref_name_pan")
            sw.WriteLine(Form1.pref_tab_np.Checked)
            sw.WriteLine("pref_nesw_order")
            sw.WriteLine(Form1.pref_tab_order.Checked)
            sw.WriteLine("pref_xy_pan")
            sw.WriteLine(Form1.pref_tab_xyp.Checked)
            sw.WriteLine("pref_comm_pan")
            sw.WriteLine(Form1.pref_tab_cp.Checked)
            sw.WriteLine("rpr_value_rs1m")
            sw.WriteLine(Form1.rs1m.Value)
            sw.WriteLine("rpr_value_rm1m")
            sw.WriteLine(Form1.rm1m.Value)
            sw.WriteLine("rpr_value_rs1x")
            sw.WriteLine(Form1.rs1x.Value)
            sw.WriteLine("rpr_value_rm1x")
            sw.WriteLine(Form1.rm1x.Value)
            sw.WriteLine("rpr_value_rs2m")
            sw.WriteLine(Form1.rs2m.Value)
            sw.WriteLine("rpr_value_rm2m")
            sw.WriteLine(Form1.rm2m.Value)
            sw.WriteLine("rpr_value_rs2x")
            sw.WriteLine(Form1.rs2x.Value)
            sw.WriteLine("rpr_value_rm2x")
            sw.WriteLine(Form1.rm2x.Value)
            If Form1.et2.Items.Count <> 0 Then
                For gp_integer = 0 To Form1.et2.Items.Count - 1
                    sw.WriteLine("export_display")
                    sw.WriteLine(Form1.et2.Items(gp_integer))
                Next
            End If
            sw.WriteLine("export_cmd")
            sw.WriteLine(Form1.cmd.Checked)
            sw.WriteLine("export_dfhl")
            sw.WriteLine(Form1.dfhl.Checked)
            sw.WriteLine("export_ictt")
            sw.WriteLine(Form1.ictt.Checked)
            sw.WriteLine("export_prefto")
            sw.WriteLine(Form1.pref_tab_order.Checked)
            sw.Close()
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Information, "File Save Error")
        End Try
    End Sub

    Friend Function import_ddm(ByVal jn As String) As Boolean
        Dim result As Boolean
        Try
            Dim sr As New StreamReader(jn)
            tp = sr.ReadLine()
            tp = sr.ReadLine()
            tp = sr.ReadLine()
            Form1.fk1.Text = ""
            Form1.dk1.Text = ""
            Form1.fk2.Text = ""
            Form1.dk2.Text = ""
            Form1.fk3.Text = ""
            Form1.dk3.Text = ""
            Form1.fk4.Text = ""
            Form1.dk4.Text = ""
            Form1.fk5.Text = ""
            Form1.dk5.Text = ""
            While sr.Peek() >= 0
                tp = Trim(sr.ReadLine()).ToLower()
                If sr.Peek() >= 0 Then
                    tp2 = Trim(sr.ReadLine())
                    If tp = "field_user1t" Then
                        Form1.fk1.Text = tp2
                    End If
                    If tp = "field_user1" Then
                        Form1.dk1.Text = Form1.dk1.Text & tp2 & nl
                    End If
                    If tp = "field_user2t" Then
                        Form1.fk2.Text = tp2
                    End If
                    If tp = "field_user2" Then
                        Form1.dk2.Text = Form1.dk2.Text & tp2 & nl
                    End If
                    If tp = "field_user3t" Then
                        Form1.fk3.Text = tp2
                    End If
                    If tp = "field_user3" Then
                        Form1.dk3.Text = Form1.dk3.Text & tp2 & nl
                    End If
                    If tp = "field_user4t" Then
                        Form1.fk4.Text = tp2
                    End If
                    If tp = "field_user4" Then
                        Form1.dk4.Text = Form1.dk4.Text & tp2 & nl
                    End If
                    If tp = "field_user5t" Then
                        Form1.fk5.Text = tp2
                    End If
                    If tp = "field_user5" Then
                        Form1.dk5.Text = Form1.dk5.Text & tp2 & nl
                    End If
                End If
            End While
            sr.Close()
            result = True
        Catch ex As Exception
            MsgBox("File not found!", MsgBoxStyle.Information, "Warning")
            result = False
        End Try
        Return result
    End Function

    Friend Sub export_ddm(ByVal nb As String)
        Try
            Dim sw As New StreamWriter(nb)
            sw.WriteLine(" ")
            sw.WriteLine("")
            sw.WriteLine("")
            sw.WriteLine("field_user1t")
            sw.WriteLine(Form1.fk1.Text)
            convert_ddm(Form1.dk1.Text)
            If temp_array_count <> 0 Then
                For gp_integer = 0 To temp_array_count - 1
                    sw.WriteLine("field_user1")
                    sw.WriteLine(temp_array(gp_integer))
                Next
            End If
            sw.WriteLine("field_user2t")
            sw.WriteLine(Form1.fk2.Text)
            convert_ddm(Form1.dk2.Text)
            If temp_array_count <> 0 Then
                For gp_integer = 0 To temp_array_count - 1
                    sw.WriteLine("field_user2")
                    sw.WriteLine(temp_array(gp_integer))
                Next
            End If
            sw.WriteLine("field_user3t")
            sw.WriteLine(Form1.fk3.Text)
            convert_ddm(Form1.dk3.Text)
            If temp_array_count <> 0 Then
                For gp_integer = 0 To temp_array_count - 1
                    sw.WriteLine("field_user3")
                    sw.WriteLine(temp_array(gp_integer))
                Next
            End If
            sw.WriteLine("field_user4t")
            sw.WriteLine(Form1.fk4.Text)
            convert_ddm(Form1.dk4.Text)
            If temp_array_count <> 0 Then
                For gp_integer = 0 To temp_array_count - 1
                    sw.WriteLine("field_user4")
                    sw.WriteLine(temp_array(gp_integer))
                Next
            End If
            sw.WriteLine("field_user5t")
            sw.WriteLine(Form1.fk5.Text)
            convert_ddm(Form1.dk5.Text)
            If temp_array_count <> 0 Then
                For gp_integer = 0 To temp_array_count - 1
                    sw.WriteLine("field_user5")
                    sw.WriteLine(temp_array(gp_integer))
                Next
            End If
            sw.Close()
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Information, "File Save Error")
        End Try
    End Sub

    Friend Function load_prefs(ByVal jn As String, ByVal buh As Byte) As Boolean
        If jn = "" Then
            jn = pref_file_name
        End If
        Dim result As Boolean
        Dim sr As StreamReader = Nothing
        Try
            Dim cont_line As String
            sr = New StreamReader(jn)
            tp = sr.ReadLine()
            If tp <> pref_file_id Then
                MsgBox("Existing Preference File Format Incompatible! This may be as a result of an upgrade. Please redefine your settings.", MsgBoxStyle.Information, "Warning")
                sr.Close()
                Return False
            End If
            tp = sr.ReadLine()
            tp = sr.ReadLine()
            Form1.u1.Text = tp
            tp = sr.ReadLine()
            Form1.u2.Text = tp
            tp = sr.ReadLine()
            Form1.u3.Text = tp
            tp = sr.ReadLine()
            tp = sr.ReadLine()
            tp = sr.ReadLine()
            If Val(tp) < 0 Or Val(tp) > 3 Then
                tp = "0"
            End If
            plan_colour = CByte(Val(tp))
            tp = sr.ReadLine()
            If Val(tp) < 0 Or Val(tp) > 1 Then
                tp = "0"
            End If
            moderation = CByte(Val(tp))
            tp = sr.ReadLine()
            tp = sr.ReadLine()
            tp = sr.ReadLine()
            tp = sr.ReadLine()
            tp = sr.ReadLine()
            tp = sr.ReadLine()
            tp = sr.ReadLine()
            tp = sr.ReadLine()
            cont_line = sr.ReadLine()
            If cont_line.ToLower() = "pref_cont_1" Then
                If buh <> 1 Then
                    If Form1.u1c.Items.Count <> 0 Then
                        Form1.u1c.Items.Clear()
                    End If
                    If Form1.u2c.Items.Count <> 0 Then
                        Form1.u2c.Items.Clear()
                    End If
                    If Form1.u3c.Items.Count <> 0 Then
                        Form1.u3c.Items.Clear()
                    End If
                    If Form1.u4c.Items.Count <> 0 Then
                        Form1.u4c.Items.Clear()
                    End If
                    If Form1.u5c.Items.Count <> 0 Then
                        Form1.u5c.Items.Clear()
                    End If
                End If
                If Form1.aft.Items.Count <> 0 Then
                    Form1.aft.Items.Clear()
                End If
                If Form1.et2.Items.Count <> 0 Then
                    Form1.et2.Items.Clear()
                End If
            End If
            While sr.Peek() >= 0
                tp = Trim(sr.ReadLine()).ToLower()
                If sr.Peek() >= 0 Then
                    tp2 = Trim(sr.ReadLine())
                    If buh <> 1 Then
                        If tp = "field_user1t" Then
                            Form1.u1l.Text = tp2
                        End If
                        If tp = "field_user1" Then
                            Form1.u1c.Items.Add(tp2)
                        End If
                        If tp = "field_user2t" Then
                            Form1.u2l.Text = tp2
                        End If
                        If tp = "field_user2" Then
                            Form1.u2c.Items.Add(tp2)
                        End If
                        If tp = "field_user3t" Then
                            Form1.u3l.Text = tp2
                        End If
                        If tp = "field_user3" Then
                            Form1.u3c.Items.Add(tp2)
                        End If
                        If tp = "field_user4t" Then
                            Form1.u4l.Text = tp2
                        End If
                        If tp = "field_user4" Then
                            Form1.u4c.Items.Add(tp2)
                        End If
                        If tp = "field_user5t" Then
                            Form1.u5l.Text = tp2
                        End If
                        If tp = "field_user5" Then
                            Form1.u5c.Items.Add(tp2)
                        End If
                    End If
                    If tp = "field_display" Then
                        Form1.aft.Items.Add(tp2)
                    End If
                    If tp = "export_display" Then
                        Form1.et2.Items.Add(tp2)
                    End If
                    If tp = "rpr_value_rs1m" Then
                        Form1.rs1m.Value = CDec(Val(tp2))
                    End If
                    If tp = "rpr_value_rm1m" Then
                        Form1.rm1m.Value = CDec(Val(tp2))
                    End If
                    If tp = "rpr_value_rs1x" Then
                        Form1.rs1x.Value = CDec(Val(tp2))
                    End If
                    If tp = "rpr_value_rm1x" Then
                        Form1.rm1x.Value = CDec(Val(tp2))
                    End If
                    If tp = "rpr_value_rs2m" Then
                        Form1.rs2m.Value = CDec(Val(tp2))
                    End If
                    If tp = "rpr_value_rm2m" Then
                        Form1.rm2m.Value = CDec(Val(tp2))
                    End If
                    If tp = "rpr_value_rs2x" Then
                        Form1.rs2x.Value = CDec(Val(tp2))
                    End If
                    If tp = "rpr_value_rm2x" Then
                        Form1.rm2x.Value = CDec(Val(tp2))
                    End If
                    If tp2.ToLower() = "true" Or tp2.ToLower() = "false" Then
                        If tp = "export_cmd" Then
                            Form1.cmd.Checked = CBool(tp2)
                        End If
                        If tp = "export_dfhl" Then
                            Form1.dfhl.Checked = CBool(tp2)
                        End If
                        If tp = "export_ictt" Then
                            Form1.ictt.Checked = CBool(tp2)
                        End If
                        If tp = "export_prefto" Then
                            Form1.pref_tab_order.Checked = CBool(tp2)
                        End If
                        If tp = "pref_name_pan" Then
                            Form1.pref_tab_np.Checked = CBool(tp2)
                        End If
                        If tp = "pref_nesw_order" Then
                            Form1.pref_tab_order.Checked = CBool(tp2)
                        End If
                        If tp = "pref_xy_pan" Then
                            Form1.pref_tab_xyp.Checked = CBool(tp2)
                        End If
                        If tp = "pref_comm_pan" Then
                            Form1.pref_tab_cp.Checked = CBool(tp2)
                        End If
                        If Len(tp) > 12 Then
                            If Mid(tp, 1, 12) = "field_error_" Then
                                tp = Mid(tp, 13, Len(tp) - 12)
                                gp_short = CShort(Val(tp))
                                If gp_short >= 0 And gp_short < 40 Then
                                    If tp2.ToLower() = "true" Or tp2.ToLower() = "false" Then
                                        field_erra(gp_short) = CBool(tp2)
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End While
            sr.Close()
            Form1.apply_user_labels()
            result = True
        Catch ex As Exception
            If sr IsNot Nothing Then sr.Close()
            MsgBox("Preference File not found! This is expected if it is the programs first use, otherwise it may of been deleted or be in use.", MsgBoxStyle.Information, "Warning")
            result = False
        End Try
        Return result
    End Function

    Friend Sub sort_names()
        Dim swapped As Boolean = True
        If Form1.name_lb.Items.Count > 2 Then
            While swapped
                set_prog(Form1.name_lb.Items.Count, True)
                Dim first_name, second_name As String
                swapped = False
                For gp_integer = 0 To Form1.name_lb.Items.Count - 2
                    first_name = CStr(Form1.name_lb.Items(gp_integer))
                    For gp_short = gp_integer + 1 To Form1.name_lb.Items.Count - 1
                        second_name = CStr(Form1.name_lb.Items(gp_short))
                        If StrComp(first_name.ToUpper(), second_name.ToUpper(), CompareMethod.Text) = 1 Then
                            Form1.name_lb.Items(gp_integer) = second_name
                            Form1.name_lb.Items(gp_short) = first_name
                            swapped = True
                            Exit For
                        End If
                    Next
                    do_prog(gp_integer)
                Next
                set_prog(0, False)
            End While
        End If
    End Sub

    Friend Sub clr_link_map()
        map_link_flag = False
        map_link_unit = 0
        map_link_path = ""
    End Sub

    Friend Function get_codes_text(ByVal jaz As String, ByVal woch As Byte) As String
        Dim token As String
        Dim result As String = ""
        If jaz <> "" Then
            token = ""
            For gp_short = 1 To Len(jaz)
                If Mid(jaz, gp_short, 1) = "?" Then
                    If woch = 2 Then
                        If Mid(token, 1, 1) <> "@" Then
                            token = get_code_label(CShort(Val(token)), woch)
                            If token <> "" Then
                                result = result & token & ". "
                            End If
                        End If
                    Else
                        token = get_code_label(CShort(Val(token)), woch)
                        If token <> "" Then
                            result = result & token & ". "
                        End If
                    End If
                    token = ""
                Else
                    token &= Mid(jaz, gp_short, 1)
                End If
            Next
        End If
        Return result
    End Function

    Friend Sub source_delete(ByVal pcme As String)
        On Error Resume Next
        File.Delete(pcme)
    End Sub

    Friend Function get_flag_char(ByVal fg As String, ByVal fis As Short) As String
        If Len(fg) < fis Then
            Return ""
        End If
        Return Mid(fg, fis, 1).ToUpper()
    End Function

    Friend Function get_missing_code(ByVal ct As Byte) As Byte
        Dim missing As Byte = 0
        Dim xy_missing As Byte = 0
        If ar(0, 0) = "" Then
            missing = 1
        End If
        If ar(1, 0) = "" Then
            missing = 1
        End If
        If ct = 0 Then
            If ar(2, 0) = "" And Form1.pref_tab_np.Checked Then
                missing = 1
            End If
            If ar(3, 0) = "" And field_shown(0) Then
                missing = 1
            End If
            If ar(4, 0) = "" And field_shown(2) Then
                missing = 1
            End If
            If ar(5, 0) = "" And field_shown(4) Then
                missing = 1
            End If
            If ar(6, 0) = "" And field_shown(3) Then
                missing = 1
            End If
            If ar(7, 0) = "" And field_shown(1) Then
                missing = 1
            End If
            If ar(8, 0) = "" And field_shown(5) Then
                missing = 1
            End If
            If ar(9, 0) = "" And field_shown(1) Then
                missing = 1
            End If
            If ar(10, 0) = "" And field_shown(16) Then
                missing = 1
            End If
            If ar(11, 0) = "" And field_shown(16) Then
                missing = 1
            End If
            If ar(12, 0) = "" And field_shown(16) Then
                missing = 1
            End If
            If ar(13, 0) = "" And field_shown(16) Then
                missing = 1
            End If
            If ar(14, 0) = "" And field_shown(17) Then
                missing = 1
            End If
            If ar(15, 0) = "" And field_shown(17) Then
                missing = 1
            End If
            If ar(16, 0) = "" And field_shown(17) Then
                missing = 1
            End If
            If ar(17, 0) = "" And field_shown(17) Then
                missing = 1
            End If
            If ar(28, 0) = "" And field_shown(7) Then
                missing = 1
            End If
            If ar(29, 0) = "" And field_shown(6) Then
                missing = 1
            End If
            If ar(30, 0) = "" And field_shown(10) Then
                missing = 1
            End If
            If ar(41, 0) = "" And field_shown(8) Then
                missing = 1
            End If
            If ar(43, 0) = "" And field_shown(9) Then
                missing = 1
            End If
            If ar(36, 0) = "" And field_shown(11) Then
                missing = 1
            End If
            If ar(37, 0) = "" And field_shown(12) Then
                missing = 1
            End If
            If ar(38, 0) = "" And field_shown(13) Then
                missing = 1
            End If
            If ar(39, 0) = "" And field_shown(14) Then
                missing = 1
            End If
            If ar(40, 0) = "" And field_shown(15) Then
                missing = 1
            End If
        End If
        If ar(26, 0) = "" And field_erra(17) And Form1.pref_tab_xyp.Checked Then
            xy_missing = 2
        End If
        Return missing + xy_missing
    End Function

    Friend Function getaruner() As Boolean
        Return therune
    End Function

    Friend Function get_scrn_txt(ByVal vip As Byte, ByVal woof As Boolean) As String
        tp = ""
        If vip = 0 Or vip = 3 Then
            If woof Then
                tp &= get_codes_text(ar(35, 0), 2)
            Else
                tp &= get_codes_text(edi_ale_z, 2)
            End If
        End If
        If vip = 0 And Not tp = "" Then
            tp &= nl
        End If
        If vip = 0 Or vip = 1 Then
            If woof Then
                tp &= get_codes_text(ar(33, 0), 0)
                tp &= ar(31, 0)
            Else
                tp &= get_codes_text(edi_com_z, 0)
                tp &= convert_cr_bak(edi_com)
            End If
        End If
        If vip = 0 Then
            tp &= vbCrLf & vbCrLf
            tp &= "Recommendations:" & vbCrLf & vbCrLf
        End If
        If vip = 0 Or vip = 2 Then
            If woof Then
                tp &= get_codes_text(ar(34, 0), 1)
                tp &= ar(32, 0)
            Else
                tp &= get_codes_text(edi_rec_z, 1)
                tp &= convert_cr_bak(edi_rec)
            End If
        End If
        Return tp
    End Function

    Friend Sub load_group(ByVal goom As Byte)
        Dim pos As Short
        Dim axis As Byte = 0
        Dim token As String = ""
        group_tot(goom) = 0
        If ar(26, 0) = "" Then
            Exit Sub
        End If
        For pos = 1 To Len(ar(26, 0))
            If Mid(ar(26, 0), pos, 1) = "," Then
                group_plot(goom, group_tot(goom), axis) = Val(token)
                axis = axis + 1
                If axis > 1 Then
                    axis = 0
                    group_tot(goom) = group_tot(goom) + 1
                End If
                token = ""
            Else
                token &= Mid(ar(26, 0), pos, 1)
            End If
        Next
        group_plot(goom, group_tot(goom), axis) = Val(token)
        axis = axis + 1
        If axis > 1 Then
            group_tot(goom) = group_tot(goom) + 1
        End If
    End Sub

    Friend Function do_mboxx(ByVal rm As Short, Optional ByVal rt As Short = 0) As Boolean
        Dim msg As String = ""
        If rm = 0 Then
            msg = "Do you wish to use the default settings for Field display, RPR values, export, user fields etc?"
        End If
        If rm = 1 Then
            msg = "A map is linked with the selected file, do you wish to continue and load this map?"
        End If
        If rm = 2 Then
            msg = "Do you wish to delete this tree?"
        End If
        If rm = 3 Then
            msg = "Do you wish to overwite the existing preferences (inc dsp, export,error, etc)?"
        End If
        If rm = 4 Then
            msg = "Select Yes to Continue and Overwrite all data."
        End If
        If rm = 5 Then
            msg = "Do you wish to delete this name?"
        End If
        If rm = 6 Then
            msg = "The Load File has different User-Drop-Down menu settings than those within the program. It may be prudent to save your existing settings first. Do you wish to Continue with Load?"
        End If
        If rm = 7 Then
            msg = "Select Yes to Continue and Clear the data."
        End If
        If rm = 8 Then
            msg = "Select Yes to Continue and Overwrite the list."
        End If
        If rm = 9 Then
            msg = "Select Yes to Continue and Overwrite ALL lists with your previous settings."
        End If
        If rm = 10 Then
            msg = "Select Yes to Continue and Clear All lists."
        End If
        If rm = 11 Then
            msg = "Select Yes to overwrite the existing map?"
        End If
        If rm = 12 Then
            msg = "Select Yes to Clear the existing map?"
        End If
        If rm = 13 Then
            msg = "Select Yes to Overwrite the Name list." & vbCrLf & "WARNING: You will lose any changes!"
        End If
        If rm = 14 Then
            msg = "Unresolved diameter/stems found. Select Yes to Overide all unresolved diameter to use the single diameter."
        End If
        Dim title As String = ""
        If rt = 0 Then
            title = "Warning"
        End If
        If rt = 1 Then
            title = "Load Map"
        End If
        If rt = 2 Then
            title = "Delete Tree"
        End If
        If rt = 4 Then
            title = "Paste Data"
        End If
        If rt = 5 Then
            title = "Delete Name"
        End If
        If MsgBox(msg, MsgBoxStyle.YesNo, title) = MsgBoxResult.No Then
            Return False
        End If
        Return True
    End Function

    Friend Sub do_message(ByVal tita As Byte, ByVal messa As Short)
        tp2 = ""
        If tita = 0 Then
            tp2 = "Plot Multiple Points"
        End If
        If tita = 1 Then
            tp2 = "Plot Boundary Line Points"
        End If
        If tita = 2 Then
            tp2 = "Diameter/Stems Error"
        End If
        If tita = 3 Then
            tp2 = "Error"
        End If
        If tita = 4 Then
            tp2 = "Update Files"
        End If
        tp = ""
        If messa = 0 Then
            tp = "Multiple x/y points limit reached."
        End If
        If messa = 1 Then
            tp = "Picked Position already exists within this group."
        End If
        If messa = 2 Then
            tp = "Picked Position already exists within this group."
        End If
        If messa = 3 Then
            tp = "Stem/Diameter combination unresolved."
        End If
        If messa = 4 Then
            tp = "MS use illegal. Use OvR to use diameter as Mean value."
        End If
        If messa = 5 Then
            tp = "Can not Measure, tree does not have X/Y values!"
        End If
        If messa = 6 Then
            tp = "Height value must be greater than lower height value."
        End If
        If messa = 7 Then
            tp = "Map File not found or of wrong format."
        End If
        If messa = 8 Then
            tp = "Can not Measure, tree is located outside map extents."
        End If
        If messa = 9 Then
            tp = "Boundary Line points limit reached."
        End If
        If messa = 10 Then
            tp = "Can not Zoom, tree is located outside map extents."
        End If
        If messa = 11 Then
            tp = "Can not Zoom, tree does not have X/Y values!"
        End If
        If messa = 12 Then
            tp = "Comment/Recommendation Source Files have been updated."
        End If
        If messa = 13 Then
            tp = "Latin name already exists"
        End If
        If messa = 14 Then
            tp = "Backup file not found."
        End If
        If messa = 15 Then
            tp = "Error opening Backup file."
        End If
        If messa = 16 Then
            tp = "Sys Directory not found....Aborting"
        End If
        If messa = 17 Then
            tp = "File ID not found, file may be an old version or incompatible format."
        End If
        If messa = 18 Then
            tp = "Can not obtain File ID code"
        End If
        If messa = 19 Then
            tp = "File is not of correct format"
        End If
        If messa = 20 Then
            tp = "Load File Operation Aborted"
        End If
        If messa = 21 Then
            tp = "The Latin name box is empty or contains illegal characters"
        End If
        If messa = 22 Then
            tp = "You must define the type (tree, group etc)"
        End If
        MsgBox(tp, MsgBoxStyle.Exclamation, tp2)
    End Sub

    Friend Function countem(ByVal york As Short, ByVal fudge As String) As Byte
        total_trees = 0
        current_tree = 1
        gp_integer = processit(5, 0, fudge, False)
        If gp_integer >= 0 Then
            gp_short = CShort(Int(gp_integer / york))
            total_trees = gp_short
            If gp_short * york <> gp_integer Then
                MsgBox("Filesize incorrect. Part of file may be missing!", MsgBoxStyle.Critical, "File Error")
            End If
            Return 0
        End If
        MsgBox("Unable to Count trees", MsgBoxStyle.Critical, "File Error")
        Return 1
    End Function

    Friend Sub remind_save()
        If changes Then
            MsgBox("Dont forget to save your Schedule with the [File-Save] drop down menu.", MsgBoxStyle.Information, "Save File")
        End If
    End Sub

    Friend Sub autosave()
        If Not Form1.getarune() Or Not getaruner() Then
            Exit Sub
        End If
        hadata = hadata + 1
        If hadata <> 6 Then
            Exit Sub
        End If
        hadata = 0
        Try
            File.Delete(bak_file_name)
        Catch ex As Exception
        End Try
        Try
            File.Copy(pro_file_name, bak_file_name, True)
        Catch ex As Exception
        End Try
    End Sub

    Friend Sub make_first(ByVal mul As Byte)
        If mul > 2 Then
            mul = 0
        End If
        Try
            Dim sw As New StreamWriter(pro_file_name, False)
            sw.WriteLine(file_idd)
            sw.WriteLine("Warning: DO NOT EDIT THIS FILE")
            sw.WriteLine(map_link_flag)
            sw.WriteLine(map_link_path)
            sw.WriteLine(map_link_unit)
            For gp_short = 1 To 8
                sw.WriteLine("")
            Next
            sw.WriteLine("8")
            sw.WriteLine("")
            sw.WriteLine(Form1.u1.Text)
            sw.WriteLine(Form1.u2.Text)
            sw.WriteLine(Form1.u3.Text)
            sw.WriteLine("")
            sw.WriteLine("")
            sw.WriteLine("")
            sw.WriteLine("")
            sw.WriteLine("0")
            sw.WriteLine("0")
            sw.WriteLine("0")
            For gp_short = 1 To 27
                sw.WriteLine("")
            Next
            sw.WriteLine("M")
            For gp_short = 1 To 13
                sw.WriteLine("")
            Next
            sw.WriteLine("")
            sw.WriteLine("")
            sw.WriteLine("")
            sw.WriteLine("")
            sw.WriteLine("")
            sw.Close()
            current_tree = 1
            total_trees = 1
        Catch ex As Exception
            MsgBox("Unable to create system file. Make sure (source.aqq) file is not in use.", MsgBoxStyle.Critical, "File Error")
        End Try
    End Sub

    ''' <summary>
    ''' The survey-file engine. a is the opcode, b a 1-based tree (a type index for 7, a user menu
    ''' for 909), c the survey file; d is not used. Records are read into column 1 (scratch), so
    ''' the editor's column 0 stays as it is; every write goes through prot_file_name with a header
    ''' regenerated by save_header. Returns 0, or the count that 5, 7, 444 and 909 ask for; on an
    ''' error the files are closed and it returns -1 for 5, 1 otherwise (8 and 88 rethrow).
    ''' </summary>
    Friend Function processit(ByVal a As Short, ByVal b As Short, ByVal c As String, ByVal d As Boolean) As Integer
        Dim i, k As Short
        Dim result As Integer = 0
        Dim hc As Short = hold_comm_array_count
        Dim hr As Short = hold_recc_array_count
        Dim hits As String = ""
        s_rr = Nothing
        s_rw = Nothing
        Try
            Select Case a
                Case 0, 110
                    If b < 1 Or b > total_trees Then Return 1
                    ' 0 fills the current record (column 0), 110 the Store/Paste buffer (column 2).
                    k = 0
                    If a = 110 Then k = 2
                    s_rr = New StreamReader(c)
                    get_headr(1, 0, False, d)
                    For i = 1 To b
                        get_seggy_curr(k)
                    Next
                    s_rr.Close()
                    fill_seggy(k)
                Case 3, 6, 39, 320, 445, 951
                    If a = 3 And (b < 1 Or b > total_trees + 1) Then Return 1
                    If a = 6 And (b < 1 Or b > total_trees) Then Return 1
                    If (a = 39 Or a = 951) And (total_trees = 0 Or Not File.Exists(c)) Then Return 0
                    s_rw = New StreamWriter(prot_file_name, False)
                    save_header()
                    If total_trees <> 0 Then
                        s_rr = New StreamReader(c)
                        get_headr(1, 0, False, d)
                        For i = 1 To total_trees
                            get_seggy_urr()
                            fill_seggy(1)
                            If a = 3 And i = b Then
                                save_seggy_curr()
                            ElseIf a <> 6 Or i <> b Then
                                If a = 39 Then
                                    ' A user-field value that is no longer an item of its menu is cleared.
                                    For k = 0 To 4
                                        If ar(36 + k, 1) <> "" AndAlso Not in_menu(ar(36 + k, 1), k) Then ar(36 + k, 1) = ""
                                    Next
                                End If
                                If a = 445 And get_flag_char(ar(42, 1), 2) = "U" Then
                                    ' Unresolved becomes OvR: the diameter is used as given.
                                    ar(42, 1) = Left(ar(42, 1) & "#####", 5)
                                    Mid(ar(42, 1), 2, 1) = "O"
                                End If
                                If a = 951 Then
                                    ar(33, 1) = map_qlist(ar(33, 1), commy_sbz)
                                    ar(34, 1) = map_qlist(ar(34, 1), reccy_sbz)
                                End If
                                save_seggy_urr()
                            End If
                        Next
                        s_rr.Close()
                    End If
                    If a = 3 And b = total_trees + 1 Then save_seggy_curr()
                    s_rw.Close()
                    File.Copy(prot_file_name, c, True)
                    File.Delete(prot_file_name)
                    If a = 3 And b = total_trees + 1 Then total_trees = total_trees + 1
                    If a = 6 Then
                        total_trees = total_trees - 1
                        If current_tree > total_trees Then current_tree = total_trees
                    End If
                Case 7, 444, 509, 601, 909
                    If a = 601 Then
                        ReDim commy_sbz(hold_comm_array_count)
                        ReDim reccy_sbz(hold_recc_array_count)
                    End If
                    If total_trees <> 0 Then
                        s_rr = New StreamReader(c)
                        get_headr(1, 0, False, d)
                        For i = 1 To total_trees
                            get_seggy_urr()
                            fill_seggy(1)
                            If a = 7 AndAlso b >= 0 AndAlso b <= 8 AndAlso ar(0, 1) = Mid("TGSMRBWKH", b + 1, 1) Then
                                If Val(ar(1, 1)) > result Then result = CInt(Val(ar(1, 1)))
                            End If
                            If a = 444 And get_flag_char(ar(42, 1), 2) = "U" Then result = result + 1
                            If a = 509 Then
                                mark_qlist(ar(33, 1), commy_cbx)
                                mark_qlist(ar(34, 1), reccy_cbx)
                            End If
                            If a = 601 Then
                                mark_qlist(ar(33, 1), commy_sbz)
                                mark_qlist(ar(34, 1), reccy_sbz)
                            End If
                            If a = 909 AndAlso Trim(ar(36 + b, 1)) <> "" Then
                                For k = 0 To temp_array_count - 1
                                    If Trim(ar(36 + b, 1)).ToUpper() = Trim(temp_array(k)).ToUpper() Then
                                        If hits <> "" Then hits &= ", "
                                        hits &= ar(0, 1) & ar(1, 1)
                                        result = result + 1
                                        Exit For
                                    End If
                                Next
                            End If
                        Next
                        s_rr.Close()
                    End If
                Case 5
                    s_rr = New StreamReader(c)
                    get_headr(1, 0, False, d)
                    While s_rr.Peek() >= 0
                        s_rr.ReadLine()
                        result = result + 1
                    End While
                    s_rr.Close()
                Case 34
                    s_rr = New StreamReader(c)
                    get_headr(0, 0, False, d)
                    s_rr.Close()
                Case 35, 351, 600
                    ' 35 puts the header into the form, 351 reads the user menus into ddm1..5,
                    ' 600 the comment and recommendation lists into the hold arrays.
                    s_rr = New StreamReader(c)
                    If a = 35 Then get_headr(1, 1, False, d)
                    If a = 351 Then get_headr(1, 2, False, d)
                    If a = 600 Then get_headr(1, 0, True, d)
                    s_rr.Close()
                Case 8, 88
                    copy_seggy(0, 1)
                    s_rw = New StreamWriter(aux_file_name, False)
                    If a = 8 Or Form1.dfhl.Checked Then
                        For k = 0 To Form1.et2.Items.Count - 1
                            hits &= expo_cell(CStr(Form1.et2.Items(k)), a, k)
                        Next
                        s_rw.Write(hits & vbCrLf)
                    End If
                    If total_trees <> 0 Then
                        s_rr = New StreamReader(c)
                        get_headr(1, 0, False, d)
                        For i = 1 To total_trees
                            get_seggy_curr(0)
                            fill_seggy(0)
                            hits = ""
                            For k = 0 To Form1.et2.Items.Count - 1
                                hits &= expo_cell(get_expo(CStr(Form1.et2.Items(k))), a, k)
                            Next
                            s_rw.Write(hits & vbCrLf)
                        Next
                        s_rr.Close()
                    End If
                    s_rw.Close()
                    copy_seggy(1, 0)
            End Select
        Catch ex As Exception
            If s_rr IsNot Nothing Then s_rr.Close()
            If s_rw IsNot Nothing Then s_rw.Close()
            If a = 8 Or a = 88 Then
                copy_seggy(1, 0)
                Throw
            End If
            If a <> 600 Then hold_comm_array_count = hc : hold_recc_array_count = hr
            source_delete(prot_file_name)
            If a = 5 Then Return -1
            Return 1
        End Try
        If a <> 600 Then
            hold_comm_array_count = hc
            hold_recc_array_count = hr
        End If
        ' Set last: the header routines overwrite both.
        If a = 7 Then gp_integer = result
        If a = 909 Then tp = hits
        Return result
    End Function

    ''' <summary>
    ''' Turns the Nothing that get_seggy_curr stores past the end of the file into "".
    ''' </summary>
    Private Sub fill_seggy(ByVal bv As Short)
        For nx = 0 To 45
            If ar(nx, bv) Is Nothing Then ar(nx, bv) = ""
        Next
    End Sub

    ''' <summary>
    ''' True when txt is an item of user menu k (0 to 4), ignoring case.
    ''' </summary>
    Private Function in_menu(ByVal txt As String, ByVal k As Short) As Boolean
        Dim menu As ComboBox = {Form1.u1c, Form1.u2c, Form1.u3c, Form1.u4c, Form1.u5c}(k)
        For Each item As Object In menu.Items
            If CStr(item).ToUpper() = txt.ToUpper() Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Sets to 1 the entries of marks named by a "?" list such as " 0? 7?"; indexes outside marks
    ''' are skipped.
    ''' </summary>
    Private Sub mark_qlist(ByVal jaz As String, ByVal marks() As Short)
        Dim parts() As String = Split(jaz, "?")
        For p As Integer = 0 To UBound(parts) - 1
            Dim idx As Integer = CInt(Val(parts(p)))
            If idx >= 0 And idx <= UBound(marks) Then marks(idx) = 1
        Next
    End Sub

    ''' <summary>
    ''' Renumbers a "?" list through map: index v becomes map(v); a v outside map, or a negative
    ''' result, is dropped. " 0? 3?" with map {2, 0, 1, -1} gives " 2?".
    ''' </summary>
    Private Function map_qlist(ByVal jaz As String, ByVal map() As Short) As String
        Dim result As String = ""
        Dim parts() As String = Split(jaz, "?")
        For p As Integer = 0 To UBound(parts) - 1
            Dim idx As Integer = CInt(Val(parts(p)))
            If idx >= 0 And idx <= UBound(map) AndAlso map(idx) >= 0 Then result &= Str(map(idx)) & "?"
        Next
        Return result
    End Function

    ''' <summary>
    ''' One cell of an export line: a = 8 writes comma-separated values, quoted when they hold a
    ''' comma or a quote; a = 88 writes tab-separated values with any tab made a space.
    ''' </summary>
    Private Function expo_cell(ByVal v As String, ByVal a As Short, ByVal k As Short) As String
        If a = 88 Then
            v = Replace(v, vbTab, " ")
            If k = 0 Then Return v
            Return vbTab & v
        End If
        If InStr(v, ",") > 0 Or InStr(v, """") > 0 Then v = """" & Replace(v, """", """""") & """"
        If k = 0 Then Return v
        Return "," & v
    End Function

    ''' <summary>
    ''' The export column col (an et2 item) of the tree in column 0.
    ''' </summary>
    Private Function get_expo(ByVal col As String) As String
        Dim raw() As String = {"Type", "", "", "Age", "Height", "Low-Height", "Ult-Height", "", "Category", "Stems", _
            "North", "South", "East", "West", "N-East", "N-West", "S-East", "S-West", _
            "U-North", "U-South", "U-East", "U-West", "U-NE", "U-NW", "U-SE", "U-SW", _
            "", "", "Condition", "Life Exp", "TPO", "", "", "", "", "", "", "", "", "", "", "Bat Roost", "", "Density"}
        Dim idx As Integer = Array.IndexOf(raw, col)
        If idx >= 0 Then Return ar(idx, 0)
        Dim xy() As String = Split(ar(26, 0), ",")
        Dim result As String = ""
        Select Case col
            Case "Tag"
                If Form1.ictt.Checked Then Return ar(0, 0) & ar(1, 0)
                Return ar(1, 0)
            Case "Name", "Latin"
                For Each n As String In Split(ar(2, 0), ",")
                    If Trim(n) = "" Then Continue For
                    If result <> "" Then result &= "; "
                    If col = "Name" Then result &= get_name_part(n, 0) Else result &= get_name_part(n, 1)
                Next
                Return result
            Case "Diameter"
                If Not Form1.cmd.Checked Then Return ar(7, 0)
                idx = Form1.calc_diama()
                If idx = 0 Then Return ""
                Return CStr(idx)
            Case "Comments"
                Return Replace(get_codes_text(ar(33, 0), 0) & ar(31, 0), "^", " ")
            Case "Recommendations"
                Return Replace(get_codes_text(ar(34, 0), 1) & ar(32, 0), "^", " ")
            Case "Flags"
                Return Replace(get_codes_text(ar(35, 0), 2), "^", " ")
            Case "RPR", "RPR - 2", "RPA", "RPA - 2"
                Try
                    gp_double = get_tpz_radius(Mid(col, 4) <> " - 2") / 1000
                Catch ex As Exception
                    Return ""
                End Try
                If gp_double = 0 Then Return ""
                If Mid(col, 1, 3) = "RPR" Then Return Format(gp_double, "0.00")
                Return Format(Math.PI * gp_double * gp_double, "0.0")
            Case "RPR-Overide"
                For Each n As String In Split(ar(35, 0), "?")
                    If Mid(n, 1, 1) = "A" Then Return Mid(n, 2)
                Next
                Return ""
            Case "X Position"
                Return xy(0)
            Case "Y Position"
                If UBound(xy) > 0 Then Return xy(1)
                Return ""
            Case "FSB"
                If Len(ar(44, 0)) < 2 Then Return ""
                idx = CInt(Val(Mid(ar(44, 0), 1, 1)))
                If idx < Form1.fsbd_combo.Items.Count Then result = CStr(Form1.fsbd_combo.Items(idx))
                Return result & " " & Mid(ar(44, 0), 2)
        End Select
        ' U1- to U5-: the user fields, matched by their prefix as apply_user_labels does.
        For idx = 1 To 5
            If Mid(col, 1, 2).ToUpper() = "U" & idx Then Return ar(35 + idx, 0)
        Next
        Return ""
    End Function

    Friend Function save_header() As Object
        s_rw.WriteLine(file_idd)
        s_rw.WriteLine("Warning: DO NOT EDIT THIS FILE")
        s_rw.WriteLine(map_link_flag)
        s_rw.WriteLine(map_link_path)
        s_rw.WriteLine(map_link_unit)
        s_rw.WriteLine(Form1.dtb.Text)
        s_rw.WriteLine(Form1.site_tb.Text)
        s_rw.WriteLine(Form1.job_tb.Text)
        s_rw.WriteLine(Form1.surv_tb.Text)
        s_rw.WriteLine("")
        s_rw.WriteLine("")
        s_rw.WriteLine("")
        s_rw.WriteLine(convert_cr(Form1.notey_tb.Text))
        s_rw.WriteLine("8")
        s_rw.WriteLine("")
        s_rw.WriteLine(Form1.u1.Text)
        s_rw.WriteLine(Form1.u2.Text)
        s_rw.WriteLine(Form1.u3.Text)
        s_rw.WriteLine("")
        s_rw.WriteLine("")
        s_rw.WriteLine("")
        s_rw.WriteLine("")
        s_rw.WriteLine(perm_comm_array_count)
        For gp_short = 0 To perm_comm_array_count - 1
            s_rw.WriteLine(perm_comm_array(gp_short))
        Next
        s_rw.WriteLine(perm_recc_array_count)
        For gp_short = 0 To perm_recc_array_count - 1
            s_rw.WriteLine(perm_recc_array(gp_short))
        Next
        gp_integer = 20 + Form1.u1c.Items.Count + 1 + Form1.u2c.Items.Count + 1 + Form1.u3c.Items.Count + 1 + Form1.u4c.Items.Count + 1 + Form1.u5c.Items.Count + 1
        gp_integer = gp_integer + Form1.aft.Items.Count + 40 + Form1.et2.Items.Count + 8 + 3 + 3
        s_rw.WriteLine(gp_integer)
        s_rw.WriteLine(1 + Form1.u1c.Items.Count)
        s_rw.WriteLine(Form1.u1l.Text)
        If Form1.u1c.Items.Count <> 0 Then
            For gp_integer = 0 To Form1.u1c.Items.Count - 1
                s_rw.WriteLine(Form1.u1c.Items(gp_integer))
            Next
        End If
        s_rw.WriteLine(1 + Form1.u2c.Items.Count)
        s_rw.WriteLine(Form1.u2l.Text)
        If Form1.u2c.Items.Count <> 0 Then
            For gp_integer = 0 To Form1.u2c.Items.Count - 1
                s_rw.WriteLine(Form1.u2c.Items(gp_integer))
            Next
        End If
        s_rw.WriteLine(1 + Form1.u3c.Items.Count)
        s_rw.WriteLine(Form1.u3l.Text)
        If Form1.u3c.Items.Count <> 0 Then
            For gp_integer = 0 To Form1.u3c.Items.Count - 1
                s_rw.WriteLine(Form1.u3c.Items(gp_integer))
            Next
        End If
        s_rw.WriteLine(1 + Form1.u4c.Items.Count)
        s_rw.WriteLine(Form1.u4l.Text)
        If Form1.u4c.Items.Count <> 0 Then
            For gp_integer = 0 To Form1.u4c.Items.Count - 1
                s_rw.WriteLine(Form1.u4c.Items(gp_integer))
            Next
        End If
        s_rw.WriteLine(1 + Form1.u5c.Items.Count)
        s_rw.WriteLine(Form1.u5l.Text)
        If Form1.u5c.Items.Count <> 0 Then
            For gp_integer = 0 To Form1.u5c.Items.Count - 1
                s_rw.WriteLine(Form1.u5c.Items(gp_integer))
            Next
        End If
        s_rw.WriteLine(Form1.aft.Items.Count)
        If Form1.aft.Items.Count <> 0 Then
            For gp_integer = 0 To Form1.aft.Items.Count - 1
                s_rw.WriteLine(Form1.aft.Items(gp_integer))
            Next
        End If
        s_rw.WriteLine(40)
        For gp_integer = 0 To 39
            s_rw.WriteLine(field_erra(gp_integer))
        Next
        s_rw.WriteLine(Form1.et2.Items.Count)
        If Form1.et2.Items.Count <> 0 Then
            For gp_integer = 0 To Form1.et2.Items.Count - 1
                s_rw.WriteLine(Form1.et2.Items(gp_integer))
            Next
        End If
        s_rw.WriteLine(8)
        s_rw.WriteLine(Form1.rs1m.Value)
        s_rw.WriteLine(Form1.rm1m.Value)
        s_rw.WriteLine(Form1.rs1x.Value)
        s_rw.WriteLine(Form1.rm1x.Value)
        s_rw.WriteLine(Form1.rs2m.Value)
        s_rw.WriteLine(Form1.rm2m.Value)
        s_rw.WriteLine(Form1.rs2x.Value)
        s_rw.WriteLine(Form1.rm2x.Value)
        s_rw.WriteLine(6)
        s_rw.WriteLine(Form1.dfhl.Checked)
        s_rw.WriteLine(Form1.ictt.Checked)
        s_rw.WriteLine(Form1.pref_tab_order.Checked)
        s_rw.WriteLine(Form1.pref_tab_np.Checked)
        s_rw.WriteLine(Form1.pref_tab_cp.Checked)
        s_rw.WriteLine(Form1.pref_tab_xyp.Checked)
        s_rw.WriteLine("0")
        s_rw.WriteLine("0")
        s_rw.WriteLine("0")
        s_rw.WriteLine("0")
        s_rw.WriteLine("0")
        s_rw.WriteLine("0")
        s_rw.WriteLine("0")
        s_rw.WriteLine("0")
        s_rw.WriteLine("0")
        s_rw.WriteLine("0")
        Return 0
    End Function

    Friend Function get_headr(ByVal wopp As Byte, ByVal slok As Byte, ByVal clop As Boolean, ByVal bugga As Boolean) As Object
        last_read_id = s_rr.ReadLine()
        If wopp = 0 Then
            Return 0
        End If
        tp = s_rr.ReadLine()
        tp = s_rr.ReadLine()
        If slok = 1 Then
            map_link_flag = CBool(tp)
        End If
        tp = s_rr.ReadLine()
        If slok = 1 Then
            map_link_path = tp
        End If
        tp = s_rr.ReadLine()
        If slok = 1 Then
            map_link_unit = CShort(tp)
        End If
        tp = s_rr.ReadLine()
        If slok = 1 Then
            Form1.dtb.Text = tp
        End If
        tp = s_rr.ReadLine()
        If slok = 1 Then
            Form1.site_tb.Text = tp
        End If
        tp = s_rr.ReadLine()
        If slok = 1 Then
            Form1.job_tb.Text = tp
        End If
        tp = s_rr.ReadLine()
        If slok = 1 Then
            Form1.surv_tb.Text = tp
        End If
        tp = s_rr.ReadLine()
        tp = s_rr.ReadLine()
        tp = s_rr.ReadLine()
        tp = s_rr.ReadLine()
        If slok = 1 Then
            Form1.notey_tb.Text = convert_cr_bak(tp)
        End If
        tp = s_rr.ReadLine()
        Dim idx As Short
        Dim line_total As Single = CSng(Val(tp))
        If line_total > 0 Then
            tp = s_rr.ReadLine()
        End If
        If line_total > 1 Then
            tp = s_rr.ReadLine()
            If slok = 1 Then
                Form1.u1.Text = tp
            End If
        End If
        If line_total > 2 Then
            tp = s_rr.ReadLine()
            If slok = 1 Then
                Form1.u2.Text = tp
            End If
        End If
        If line_total > 3 Then
            tp = s_rr.ReadLine()
            If slok = 1 Then
                Form1.u3.Text = tp
            End If
        End If
        If line_total > 4 Then
            tp = s_rr.ReadLine()
        End If
        If line_total > 5 Then
            tp = s_rr.ReadLine()
        End If
        If line_total > 6 Then
            tp = s_rr.ReadLine()
        End If
        If line_total > 7 Then
            tp = s_rr.ReadLine()
        End If
        tp = s_rr.ReadLine()
        Dim item_total As Single = CSng(Val(tp))
        hold_comm_array_count = CShort(item_total)
        If item_total <> 0 Then
            If clop Then
                ReDim hold_comm_array(item_total - 1)
                For idx = 0 To item_total - 1
                    tp = s_rr.ReadLine()
                    hold_comm_array(idx) = Trim(tp)
                Next
            Else
                For idx = 0 To item_total - 1
                    tp = s_rr.ReadLine()
                Next
            End If
        End If
        tp = s_rr.ReadLine()
        item_total = CSng(Val(tp))
        hold_recc_array_count = CShort(item_total)
        If item_total <> 0 Then
            If clop Then
                ReDim hold_recc_array(item_total - 1)
                For idx = 0 To item_total - 1
                    tp = s_rr.ReadLine()
                    hold_recc_array(idx) = Trim(tp)
                Next
            Else
                For idx = 0 To item_total - 1
                    tp = s_rr.ReadLine()
                Next
            End If
        End If
        tp = s_rr.ReadLine()
        line_total = CSng(Val(tp))
        If line_total <> 0 Then
            If slok = 0 Then
                For gp_short = 0 To line_total - 1
                    tp = s_rr.ReadLine()
                Next
            Else
                tp = s_rr.ReadLine()
                line_total = CSng(Val(tp))
                tp = s_rr.ReadLine()
                If slok = 2 Then
                    ddm1_tit = tp
                    ddm1_count = 0
                    If line_total > 1 Then
                        ddm1_count = CShort(line_total - 1)
                        ReDim ddm1_list(ddm1_count)
                        For gp_integer = 0 To line_total - 2
                            ddm1_list(gp_integer) = s_rr.ReadLine()
                        Next
                    End If
                End If
                If slok = 1 AndAlso line_total > 1 Then
                    If Form1.u1c.Items.Count <> 0 Then
                        Form1.u1c.Items.Clear()
                    End If
                    Form1.u1l.Text = tp
                    For gp_integer = 0 To line_total - 2
                        Form1.u1c.Items.Add(s_rr.ReadLine())
                    Next
                End If
                tp = s_rr.ReadLine()
                line_total = CSng(Val(tp))
                tp = s_rr.ReadLine()
                If slok = 2 Then
                    ddm2_tit = tp
                    ddm2_count = 0
                    If line_total > 1 Then
                        ddm2_count = CShort(line_total - 1)
                        ReDim ddm2_list(ddm2_count)
                        For gp_integer = 0 To line_total - 2
                            ddm2_list(gp_integer) = s_rr.ReadLine()
                        Next
                    End If
                End If
                If slok = 1 AndAlso line_total > 1 Then
                    If Form1.u2c.Items.Count <> 0 Then
                        Form1.u2c.Items.Clear()
                    End If
                    Form1.u2l.Text = tp
                    For gp_integer = 0 To line_total - 2
                        Form1.u2c.Items.Add(s_rr.ReadLine())
                    Next
                End If
                tp = s_rr.ReadLine()
                line_total = CSng(Val(tp))
                tp = s_rr.ReadLine()
                If slok = 2 Then
                    ddm3_tit = tp
                    ddm3_count = 0
                    If line_total > 1 Then
                        ddm3_count = CShort(line_total - 1)
                        ReDim ddm3_list(ddm3_count)
                        For gp_integer = 0 To line_total - 2
                            ddm3_list(gp_integer) = s_rr.ReadLine()
                        Next
                    End If
                End If
                If slok = 1 AndAlso line_total > 1 Then
                    If Form1.u3c.Items.Count <> 0 Then
                        Form1.u3c.Items.Clear()
                    End If
                    Form1.u3l.Text = tp
                    For gp_integer = 0 To line_total - 2
                        Form1.u3c.Items.Add(s_rr.ReadLine())
                    Next
                End If
                tp = s_rr.ReadLine()
                line_total = CSng(Val(tp))
                tp = s_rr.ReadLine()
                If slok = 2 Then
                    ddm4_tit = tp
                    ddm4_count = 0
                    If line_total > 1 Then
                        ddm4_count = CShort(line_total - 1)
                        ReDim ddm4_list(ddm4_count)
                        For gp_integer = 0 To line_total - 2
                            ddm4_list(gp_integer) = s_rr.ReadLine()
                        Next
                    End If
                End If
                If slok = 1 AndAlso line_total > 1 Then
                    If Form1.u4c.Items.Count <> 0 Then
                        Form1.u4c.Items.Clear()
                    End If
                    Form1.u4l.Text = tp
                    For gp_integer = 0 To line_total - 2
                        Form1.u4c.Items.Add(s_rr.ReadLine())
                    Next
                End If
                tp = s_rr.ReadLine()
                line_total = CSng(Val(tp))
                tp = s_rr.ReadLine()
                If slok = 2 Then
                    ddm5_tit = tp
                    ddm5_count = 0
                    If line_total > 1 Then
                        ddm5_count = CShort(line_total - 1)
                        ReDim ddm5_list(ddm5_count)
                        For gp_integer = 0 To line_total - 2
                            ddm5_list(gp_integer) = s_rr.ReadLine()
                        Next
                    End If
                End If
                If slok = 1 AndAlso line_total > 1 Then
                    If Form1.u5c.Items.Count <> 0 Then
                        Form1.u5c.Items.Clear()
                    End If
                    Form1.u5l.Text = tp
                    For gp_integer = 0 To line_total - 2
                        Form1.u5c.Items.Add(s_rr.ReadLine())
                    Next
                End If
                tp = s_rr.ReadLine()
                line_total = CSng(Val(tp))
                If line_total > 0 Then
                    For gp_integer = 0 To line_total - 1
                        tp = s_rr.ReadLine()
                    Next
                End If
                tp = s_rr.ReadLine()
                line_total = CSng(Val(tp))
                If line_total > 0 Then
                    For gp_integer = 0 To line_total - 1
                        tp = s_rr.ReadLine()
                    Next
                End If
                tp = s_rr.ReadLine()
                line_total = CSng(Val(tp))
                If line_total > 0 Then
                    For gp_integer = 0 To line_total - 1
                        tp = s_rr.ReadLine()
                    Next
                End If
                tp = s_rr.ReadLine()
                line_total = CSng(Val(tp))
                If line_total > 0 Then
                    tp = s_rr.ReadLine()
                    tp = s_rr.ReadLine()
                    tp = s_rr.ReadLine()
                    tp = s_rr.ReadLine()
                    tp = s_rr.ReadLine()
                    tp = s_rr.ReadLine()
                    tp = s_rr.ReadLine()
                    tp = s_rr.ReadLine()
                End If
                tp = s_rr.ReadLine()
                line_total = CSng(Val(tp))
                If line_total > 0 Then
                    tp = s_rr.ReadLine()
                    tp = s_rr.ReadLine()
                    tp = s_rr.ReadLine()
                End If
                If line_total > 3 Then
                    tp = s_rr.ReadLine()
                    tp = s_rr.ReadLine()
                    tp = s_rr.ReadLine()
                End If
                tp = s_rr.ReadLine()
                tp = s_rr.ReadLine()
                tp = s_rr.ReadLine()
                tp = s_rr.ReadLine()
                tp = s_rr.ReadLine()
                tp = s_rr.ReadLine()
                tp = s_rr.ReadLine()
                tp = s_rr.ReadLine()
                tp = s_rr.ReadLine()
                tp = s_rr.ReadLine()
            End If
        End If
        Return 0
    End Function

    Friend Sub convert_ddm(ByVal azt As String)
        temp_array_count = 0
        ReDim temp_array(5)
        If Trim(azt) = "" Then
            Exit Sub
        End If
        ' A line feed alone (Mono's Return) ends an item as CR does; the empty item CR+LF leaves is skipped.
        tp = Replace(azt, vbLf, vbCr) & nl
        Dim found As Boolean
        Dim pos, idx As Short
        Dim entry As String = ""
        For pos = 1 To Len(tp)
            If Mid(tp, pos, 1) <> vbLf Then
                If Mid(tp, pos, 1) = vbCr Then
                    entry = Trim(entry)
                    If Len(entry) > 20 Then
                        entry = Mid(entry, 1, 20)
                    End If
                    If entry <> "" Then
                        found = False
                        If temp_array_count <> 0 Then
                            For idx = 0 To temp_array_count - 1
                                If entry.ToUpper() = temp_array(idx).ToUpper() Then
                                    found = True
                                    Exit For
                                End If
                            Next
                        End If
                        If Not found Then
                            If temp_array.GetUpperBound(0) = temp_array_count Then
                                ReDim Preserve temp_array(temp_array_count + 5)
                            End If
                            temp_array(temp_array_count) = entry
                            temp_array_count = temp_array_count + 1
                            If temp_array_count = 25 Then
                                Exit Sub
                            End If
                        End If
                    End If
                    entry = ""
                Else
                    entry &= Mid(tp, pos, 1)
                End If
            End If
        Next
    End Sub

    Friend Sub add_paja(ByVal fc As Short, ByVal dz As Short, ByVal wax As String, ByVal gp_i As Short, ByVal chak As Byte)
        If dz = 0 Then
            paja_y = CShort(paja_y + 18 / divi_facta)
            Dim lbl As New Label
            If chak = 0 And fc = 0 Then
                Form1.paja_gen.Controls.Add(lbl)
            End If
            If chak = 1 And fc = 0 Then
                Form1.paja_base.Controls.Add(lbl)
            End If
            If chak = 2 And fc = 0 Then
                Form1.paja_stem.Controls.Add(lbl)
            End If
            If chak = 3 And fc = 0 Then
                Form1.paja_crown.Controls.Add(lbl)
            End If
            If chak = 4 And fc = 0 Then
                Form1.paja_other.Controls.Add(lbl)
            End If
            If chak = 0 And fc = 1 Then
                Form1.kaja_gen.Controls.Add(lbl)
            End If
            If chak = 1 And fc = 1 Then
                Form1.kaja_base.Controls.Add(lbl)
            End If
            If chak = 2 And fc = 1 Then
                Form1.kaja_stem.Controls.Add(lbl)
            End If
            If chak = 3 And fc = 1 Then
                Form1.kaja_crown.Controls.Add(lbl)
            End If
            If chak = 4 And fc = 1 Then
                Form1.kaja_other.Controls.Add(lbl)
            End If
            lbl.Width = Form1.paja_base.Width
            lbl.Left = 0
            lbl.Font = New Font("Tahoma", 9.0!, FontStyle.Bold)
            lbl.Top = paja_y
            If fc = 0 Then
                lbl.ForeColor = Color.DarkOrange
            End If
            If fc = 1 Then
                lbl.ForeColor = Color.Yellow
            End If
            lbl.Height = CInt(32 / divi_facta)
            lbl.Visible = True
            lbl.Text = wax
            paja_y = CShort(paja_y + 36 / divi_facta)
            paja_y = CShort(paja_y + 18 / divi_facta)
        End If
        If dz = 1 Then
            Dim chk As New CheckBox
            If chak = 0 And fc = 0 Then
                Form1.paja_gen.Controls.Add(chk)
            End If
            If chak = 1 And fc = 0 Then
                Form1.paja_base.Controls.Add(chk)
            End If
            If chak = 2 And fc = 0 Then
                Form1.paja_stem.Controls.Add(chk)
            End If
            If chak = 3 And fc = 0 Then
                Form1.paja_crown.Controls.Add(chk)
            End If
            If chak = 4 And fc = 0 Then
                Form1.paja_other.Controls.Add(chk)
            End If
            If chak = 0 And fc = 1 Then
                Form1.kaja_gen.Controls.Add(chk)
            End If
            If chak = 1 And fc = 1 Then
                Form1.kaja_base.Controls.Add(chk)
            End If
            If chak = 2 And fc = 1 Then
                Form1.kaja_stem.Controls.Add(chk)
            End If
            If chak = 3 And fc = 1 Then
                Form1.kaja_crown.Controls.Add(chk)
            End If
            If chak = 4 And fc = 1 Then
                Form1.kaja_other.Controls.Add(chk)
            End If
            chk.Left = 0
            chk.Font = New Font("Tahoma", 9.0!, FontStyle.Regular)
            chk.Top = paja_y
            chk.Width = Form1.paja_base.Width
            chk.Height = CInt(32 / divi_facta)
            chk.Visible = True
            chk.Checked = False
            chk.Text = tp
            chk.AutoCheck = True
            paja_y = CShort(paja_y + 36 / divi_facta)
            If fc = 0 Then
                commy_cb(gp_i) = chk
            End If
            If fc = 1 Then
                reccy_cb(gp_i) = chk
            End If
        End If
        If chak = 0 And fc = 0 Then
            Form1.paja_gen.Height = CInt(paja_y + 18 / divi_facta)
        End If
        If chak = 1 And fc = 0 Then
            Form1.paja_base.Height = CInt(paja_y + 18 / divi_facta)
        End If
        If chak = 2 And fc = 0 Then
            Form1.paja_stem.Height = CInt(paja_y + 18 / divi_facta)
        End If
        If chak = 3 And fc = 0 Then
            Form1.paja_crown.Height = CInt(paja_y + 18 / divi_facta)
        End If
        If chak = 4 And fc = 0 Then
            Form1.paja_other.Height = CInt(paja_y + 18 / divi_facta)
        End If
        If chak = 0 And fc = 1 Then
            Form1.kaja_gen.Height = CInt(paja_y + 18 / divi_facta)
        End If
        If chak = 1 And fc = 1 Then
            Form1.kaja_base.Height = CInt(paja_y + 18 / divi_facta)
        End If
        If chak = 2 And fc = 1 Then
            Form1.kaja_stem.Height = CInt(paja_y + 18 / divi_facta)
        End If
        If chak = 3 And fc = 1 Then
            Form1.kaja_crown.Height = CInt(paja_y + 18 / divi_facta)
        End If
        If chak = 4 And fc = 1 Then
            Form1.kaja_other.Height = CInt(paja_y + 18 / divi_facta)
        End If
    End Sub

    Friend Function save_seggy_curr() As Object
        For nx = 0 To 45
            s_rw.WriteLine(ar(nx, 0))
        Next
        Return 0
    End Function

    Friend Sub remove_comments()
        ReDim commy_cb(0)
        com_total = 0
        clear_comment_panels()
    End Sub

    Friend Sub clear_comment_panels()
        Form1.paja_gen.Controls.Clear()
        Form1.paja_base.Controls.Clear()
        Form1.paja_stem.Controls.Clear()
        Form1.paja_crown.Controls.Clear()
        Form1.paja_other.Controls.Clear()
    End Sub

    Friend Sub remove_reccys()
        ReDim reccy_cb(0)
        rec_total = 0
        clear_recc_panels()
    End Sub

    Friend Sub clear_recc_panels()
        Form1.kaja_gen.Controls.Clear()
        Form1.kaja_base.Controls.Clear()
        Form1.kaja_stem.Controls.Clear()
        Form1.kaja_crown.Controls.Clear()
        Form1.kaja_other.Controls.Clear()
    End Sub

    Friend Sub do_prog(ByVal maxa As Integer)
        If maxa >= Form1.pbax.Maximum Then
            Exit Sub
        End If
        Form1.pbax.Value = maxa
    End Sub

    Friend Sub set_prog(ByVal maxa As Integer, ByVal vizz As Boolean)
        If vizz Then
            Form1.pbax.Value = 0
            Form1.pbax.Maximum = maxa
        End If
        Form1.pbax.Visible = vizz
    End Sub

    Friend Function save_seggy_urr() As Object
        For nx = 0 To 45
            s_rw.WriteLine(ar(nx, 1))
        Next
        Return 0
    End Function

    Friend Function compare_seggy(ByVal sseg As Short, ByVal dseg As Short) As Boolean
        For nx = 0 To 45
            If ar(nx, dseg) <> ar(nx, sseg) Then
                Return False
            End If
        Next
        Return True
    End Function

    Friend Sub copy_seggy(ByVal sseg As Short, ByVal dseg As Short)
        For nx = 0 To 45
            ar(nx, dseg) = ar(nx, sseg)
        Next
    End Sub

    Friend Function get_seggy_curr(ByVal bv As Short) As Object
        For nx = 0 To 45
            ar(nx, bv) = s_rr.ReadLine()
        Next
        Return 0
    End Function

    Friend Function get_seggy_urr() As Object
        For nx = 0 To 45
            ar(nx, 1) = s_rr.ReadLine()
        Next
        Return 0
    End Function

    Friend Function get_name_part(ByVal fc As String, ByVal wig As Byte) As String
        Dim pos As Short
        Dim prev_part As String = ""
        Dim ch As String = ""
        Dim part As String = ""
        For pos = 1 To Len(fc)
            ch = Mid(fc, pos, 1)
            If ch = ")" Then
                Exit For
            End If
            If ch = "(" Then
                If wig = 1 Then
                    Exit For
                End If
                prev_part = part
                part = ""
            Else
                part &= ch
            End If
        Next
        If wig = 0 AndAlso Trim(part) = "" Then
            part = prev_part
        End If
        Return Trim(part)
    End Function

    Friend Sub save_array_com_rec(ByVal gs As Boolean)
        Try
            s_rw = New StreamWriter(comm_file_bak)
            If gs Then
                For gp_short = 0 To perm_comm_array_count - 1
                    s_rw.WriteLine(perm_comm_array(gp_short))
                Next
            Else
                For gp_short = 0 To hold_comm_array_count - 1
                    s_rw.WriteLine(hold_comm_array(gp_short))
                Next
            End If
            s_rw.Close()
            ' Only a backup written in full is copied over the live file.
            File.Copy(comm_file_bak, com_file, True)
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Information, "Comment Update File Error 2")
        End Try
        Try
            s_rw = New StreamWriter(recc_file_bak)
            If gs Then
                For gp_short = 0 To perm_recc_array_count - 1
                    s_rw.WriteLine(perm_recc_array(gp_short))
                Next
            Else
                For gp_short = 0 To hold_recc_array_count - 1
                    s_rw.WriteLine(hold_recc_array(gp_short))
                Next
            End If
            s_rw.Close()
            File.Copy(recc_file_bak, rec_file, True)
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Information, "Recc Update File Error 2")
        End Try
    End Sub

    Friend Sub save_name_list()
        Try
            File.Copy(name_file, name_file_bak, True)
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Information, "Name Update File Error 1")
            MsgBox("Can not create backup file. Ensure " & name_file_bak & " is not in use, or try deleting it manually", MsgBoxStyle.Information, "Name Update File Error 1")
            Exit Sub
        End Try
        Try
            Dim sw As New StreamWriter(name_file)
            For gp_integer = 0 To Form1.name_lb.Items.Count - 1
                sw.WriteLine(Form1.name_lb.Items(gp_integer))
            Next
            sw.Close()
            names_changed = False
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Information, "Name Update File Error 2")
        End Try
    End Sub

    Friend Function find_latin_name(ByVal wam As String) As String
        wam = Trim(wam)
        Dim idx As Integer
        For idx = 0 To Form1.name_lb.Items.Count - 1
            tp = get_name_part(CStr(Form1.name_lb.Items(idx)), 1)
            If wam.ToUpper() = tp.ToUpper() Then
                Return CStr(Form1.name_lb.Items(idx))
            End If
        Next
        Return ""
    End Function

    Friend Function get_grp_text(ByVal gv As Byte) As String
        Dim result As String = ""
        Dim idx As Short
        For idx = 0 To group_tot(gv) - 1
            If idx <> 0 Then
                result &= ","
            End If
            result = result & CStr(group_plot(gv, idx, 0)) & "," & CStr(group_plot(gv, idx, 1))
        Next
        Return result
    End Function

    Friend Function get_tpz_radius(ByVal uh As Boolean) As Short
        If Not ar(7, 0) = "" And Not ar(9, 0) = "" Then
            Dim tpz As Integer
            Dim max_m As Short
            Dim diam As Integer = Form1.calc_diama()
            tpz = Convert.ToInt32(Form1.rs1m.Value)
            max_m = Convert.ToInt16(Form1.rs1x.Value)
            If Not uh Then
                tpz = Convert.ToInt32(Form1.rs2m.Value)
                max_m = Convert.ToInt16(Form1.rs2x.Value)
                If ar(9, 0).ToUpper() = "MS" Or Val(ar(9, 0)) > 1 Then
                    tpz = Convert.ToInt32(Form1.rm2m.Value)
                    max_m = Convert.ToInt16(Form1.rm2x.Value)
                End If
            ElseIf ar(9, 0).ToUpper() = "MS" Or Val(ar(9, 0)) > 1 Then
                tpz = Convert.ToInt32(Form1.rm1m.Value)
                max_m = Convert.ToInt16(Form1.rm1x.Value)
            End If
            tpz = Int(diam * tpz)
            If tpz > max_m * 1000 Then
                tpz = max_m * 1000
            End If
            Return CShort(tpz)
        End If
        Return 0
    End Function

    Friend Function get_tpz_text() As String
        Return CStr(Math.Round(get_tpz_radius(True) / 1000, 1)) & "m"
    End Function

    Friend Function get_code_label(ByVal nano As Short, ByVal wich As Byte) As String
        If wich = 2 Then
            If nano > 15 Then
                Return ""
            End If
            If nano <= 0 Then
                Return ""
            End If
            Return Trim(flag_text(nano - 1))
        End If
        If wich = 0 Then
            If nano >= com_total Then
                Return ""
            End If
            Return Trim(commy_cb(nano).Text)
        End If
        If wich = 1 Then
            If nano >= rec_total Then
                Return ""
            End If
            Return Trim(reccy_cb(nano).Text)
        End If
        Return ""
    End Function

    Friend Function convert_cr(ByVal fiu As String) As String
        If fiu = "" Then
            Return ""
        End If
        Dim pos As Short = 0
        Dim result As String = ""
        Dim ch As String = ""
        Dim cap_next As Boolean = True
        ' CR+LF and a line feed alone (Mono's Return) each become one CR, one line break.
        fiu = Replace(Replace(fiu, vbCrLf, vbCr), vbLf, vbCr)
        For pos = 1 To Len(fiu)
            ch = Mid(fiu, pos, 1)
            If ch = "^" Then
                ch = " "
            End If
            If Asc(ch) = 13 Then
                ch = "^"
            ElseIf Asc(ch) < 32 Or Asc(ch) > 126 Then
                ch = ""
            ElseIf ch = "." Then
                cap_next = True
            ElseIf cap_next And Not ch = " " Then
                ch = ch.ToUpper()
                cap_next = False
            End If
            result &= ch
        Next
        result = Trim(result)
        If result <> "" AndAlso Mid(result, Len(result), 1) <> "." Then
            result &= "."
        End If
        Return result
    End Function

    Friend Function get_mult_count(ByVal wollop As String) As Integer
        If Trim(wollop) = "" Then
            Return 0
        End If
        Dim pos As Short
        Dim total As Integer = 0
        Dim token As String = ""
        For pos = 1 To Len(wollop)
            If Mid(wollop, pos, 1) = "," Then
                total = total + 1
                token = ""
            Else
                token &= Mid(wollop, pos, 1)
            End If
        Next
        If token <> "" Then
            total = total + 1
        End If
        Return total
    End Function

    Friend Function convert_cr_bak(ByVal fiu As String) As String
        If fiu = "" Then
            Return ""
        End If
        Dim pos As Short = 0
        Dim result As String = ""
        For pos = 1 To Len(fiu)
            If Mid(fiu, pos, 1) = "^" Then
                result &= nl
            Else
                result &= Mid(fiu, pos, 1)
            End If
        Next
        Return result
    End Function

    Friend Function getak() As Short
        Dim field As Short = 0
        Dim pos, total As Short
        For field = 0 To 21
            For pos = 1 To Len(ar(field, 0))
                total = total + Asc(Mid(ar(field, 0), pos, 1))
            Next
        Next
        Return total
    End Function

    Friend Sub clr_map_extent()
        load_map_x1 = 0
        load_map_x2 = 0
        load_map_y1 = 0
        load_map_y2 = 0
    End Sub

    Friend Sub clear_plan_entities()
        ent_stak_total = 0
        ReDim ent_stak(3, 0)
    End Sub

    Friend Function load_aqf(ByVal cux As String) As Byte
        Dim br As BinaryReader
        Dim stage As String
        Dim ent_idx As Integer
        Dim ent_total As Integer = 0
        ent_idx = 0
        stage = "start"
        On Error GoTo open_err
        If Not File.Exists(cux) Then
            Return 1
        End If
        map_extent_set = False
        stage = "openfile"
        br = New BinaryReader(File.Open(cux, FileMode.Open))
        On Error GoTo read_err
        Dim file_type As Byte = 0
        gp_integer = br.ReadInt32()
        If gp_integer = aqf_file_id_int Then
            file_type = 1
            gp_integer = br.ReadInt32()
            gp_integer = br.ReadInt16()
            map_link_unit = CShort(gp_integer)
            gp_integer = br.ReadInt16()
            stage = "setup_cbx"
            set_prog(10000, True)
            stage = "redim"
            ReDim ent_stak(3, 5000)
            insert_count = 0
            line_count = 0
            circle_count = 0
            point_count = 0
            line_start = -1
            circle_start = -1
            point_start = -1
            insert_start = -1
            stage = "loop"
            Do
                gp_byte = br.ReadByte()
                If ent_stak.GetUpperBound(1) <= ent_idx Then
                    ReDim Preserve ent_stak(3, ent_idx + 1000)
                End If
                If gp_byte = 77 Then
                    Exit Do
                End If
                If gp_byte = 99 Then
                    MsgBox("This map file contains data which is no longer supported - use latest Plan Builder Program.", MsgBoxStyle.OkOnly)
                    ent_idx = 0
                    Exit Do
                End If
                If gp_byte = 1 Then
                    x1 = br.ReadInt32()
                    y1 = br.ReadInt32()
                    x2 = br.ReadInt32()
                    y2 = br.ReadInt32()
                    If line_start = -1 Then
                        line_start = ent_idx
                        line_count = 0
                    End If
                    grow_map_extent(x1, y1, 0)
                    grow_map_extent(x2, y2, 0)
                    ent_stak(0, ent_idx) = x1
                    ent_stak(1, ent_idx) = y1
                    ent_stak(2, ent_idx) = x2
                    ent_stak(3, ent_idx) = y2
                    ent_idx = ent_idx + 1
                    line_count = line_count + 1
                End If
                If gp_byte = 2 Or gp_byte = 20 Then
                    x1 = br.ReadInt32()
                    y1 = br.ReadInt32()
                    x2 = br.ReadInt32()
                    If circle_start = -1 Then
                        circle_start = ent_idx
                        circle_count = 0
                    End If
                    grow_map_extent(x1, y1, x2)
                    ent_stak(0, ent_idx) = x1
                    ent_stak(1, ent_idx) = y1
                    ent_stak(2, ent_idx) = x2
                    ent_stak(3, ent_idx) = 0
                    If gp_byte = 20 Then
                        ent_stak(3, ent_idx) = 1
                    End If
                    ent_idx = ent_idx + 1
                    circle_count = circle_count + 1
                End If
                If gp_byte = 4 Or gp_byte = 40 Then
                    x1 = br.ReadInt32()
                    y1 = br.ReadInt32()
                    If point_start = -1 Then
                        point_start = ent_idx
                        point_count = 0
                    End If
                    grow_map_extent(x1, y1, 0)
                    ent_stak(0, ent_idx) = x1
                    ent_stak(1, ent_idx) = y1
                    ent_stak(3, ent_idx) = 0
                    If gp_byte = 40 Then
                        ent_stak(3, ent_idx) = 1
                    End If
                    point_count = point_count + 1
                    ent_idx = ent_idx + 1
                End If
                If gp_byte = 3 Or gp_byte = 30 Then
                    x1 = br.ReadInt32()
                    x1 = br.ReadInt32()
                    x1 = br.ReadInt32()
                    x1 = br.ReadInt32()
                End If
                If Int(ent_idx / 500) * 500 = ent_idx Then
                    do_prog(ent_idx)
                End If
            Loop
            ent_stak_total = ent_idx
            br.Close()
            stage = "end loop"
        End If
        If gp_integer = aqf_file_id_dub Then
            file_type = 2
            x1 = br.ReadDouble()
            x1 = br.ReadDouble()
            gp_integer = br.ReadInt16()
            map_link_unit = CShort(gp_integer)
            gp_integer = CInt(br.ReadDouble())
            gp_integer = CInt(br.ReadDouble())
            x1 = br.ReadDouble()
            x1 = br.ReadDouble()
            x1 = br.ReadDouble()
            x1 = br.ReadDouble()
            x1 = br.ReadDouble()
            x1 = br.ReadDouble()
            x1 = br.ReadDouble()
            x1 = br.ReadDouble()
            x1 = br.ReadDouble()
            x1 = br.ReadDouble()
            ent_total = br.ReadInt32()
            If ent_total < 0 OrElse ent_total > br.BaseStream.Length - br.BaseStream.Position Then
                ent_total = 0
            End If
            stage = "setup_cbx"
            set_prog(ent_total, True)
            stage = "redim"
            ReDim ent_stak(3, ent_total + 5)
            line_count = 0
            circle_count = 0
            point_count = 0
            line_start = -1
            circle_start = -1
            point_start = -1
            insert_start = -1
            insert_count = 0
            stage = "loop"
            Do
                gp_byte = br.ReadByte()
                If ent_stak.GetUpperBound(1) <= ent_idx Then
                    ReDim Preserve ent_stak(3, ent_idx + 1000)
                End If
                If gp_byte = 77 Then
                    Exit Do
                End If
                If gp_byte = 50 Then
                    x1 = br.ReadDouble()
                    y1 = br.ReadDouble()
                    If insert_start = -1 Then
                        insert_start = ent_idx
                        insert_count = 0
                    End If
                    grow_map_extent(x1, y1, 0)
                    ent_stak(0, ent_idx) = x1
                    ent_stak(1, ent_idx) = y1
                    ent_stak(3, ent_idx) = 1
                    ent_idx = ent_idx + 1
                    insert_count = insert_count + 1
                End If
                If gp_byte = 1 Then
                    x1 = br.ReadDouble()
                    y1 = br.ReadDouble()
                    x2 = br.ReadDouble()
                    y2 = br.ReadDouble()
                    If line_start = -1 Then
                        line_start = ent_idx
                        line_count = 0
                    End If
                    grow_map_extent(x1, y1, 0)
                    grow_map_extent(x2, y2, 0)
                    ent_stak(0, ent_idx) = x1
                    ent_stak(1, ent_idx) = y1
                    ent_stak(2, ent_idx) = x2
                    ent_stak(3, ent_idx) = y2
                    ent_idx = ent_idx + 1
                    line_count = line_count + 1
                End If
                If gp_byte = 2 Or gp_byte = 20 Then
                    x1 = br.ReadDouble()
                    y1 = br.ReadDouble()
                    x2 = br.ReadDouble()
                    If circle_start = -1 Then
                        circle_start = ent_idx
                        circle_count = 0
                    End If
                    grow_map_extent(x1, y1, x2)
                    ent_stak(0, ent_idx) = x1
                    ent_stak(1, ent_idx) = y1
                    ent_stak(2, ent_idx) = x2
                    ent_stak(3, ent_idx) = 0
                    If gp_byte = 20 Then
                        ent_stak(3, ent_idx) = 1
                    End If
                    ent_idx = ent_idx + 1
                    circle_count = circle_count + 1
                End If
                If gp_byte = 4 Or gp_byte = 40 Then
                    x1 = br.ReadDouble()
                    y1 = br.ReadDouble()
                    If point_start = -1 Then
                        point_start = ent_idx
                        point_count = 0
                    End If
                    grow_map_extent(x1, y1, 0)
                    ent_stak(0, ent_idx) = x1
                    ent_stak(1, ent_idx) = y1
                    ent_stak(3, ent_idx) = 0
                    If gp_byte = 40 Then
                        ent_stak(3, ent_idx) = 1
                    End If
                    point_count = point_count + 1
                    ent_idx = ent_idx + 1
                End If
                If Int(ent_idx / 500) * 500 = ent_idx Then
                    do_prog(ent_idx)
                End If
            Loop
            ent_stak_total = ent_idx
            br.Close()
            stage = "end loop"
        End If
        If file_type = 0 Then
            MsgBox("File is of incorrect format", MsgBoxStyle.Critical, "Error - Can not load file")
            br.Close()
            Return 1
        End If
        set_prog(0, False)
        Return 0
open_err:
        MsgBox("Error in Load AQF: " & stage, MsgBoxStyle.OkOnly)
        set_prog(0, False)
        Return 1
read_err:
        br.Close()
        MsgBox("Error in Load AQF: " & stage, MsgBoxStyle.OkOnly)
        set_prog(0, False)
        Return 1
    End Function

    Private Sub grow_map_extent(ByVal ex1 As Double, ByVal ey1 As Double, ByVal ez1 As Double)
        If Not map_extent_set Then
            load_map_x1 = ex1
            load_map_x2 = ex1
            load_map_y1 = ey1
            load_map_y2 = ey1
        End If
        If ex1 - ez1 < load_map_x1 Then
            load_map_x1 = ex1 - ez1
        End If
        If ex1 + ez1 > load_map_x2 Then
            load_map_x2 = ex1 + ez1
        End If
        If ey1 - ez1 < load_map_y1 Then
            load_map_y1 = ey1 - ez1
        End If
        If ey1 + ez1 > load_map_y2 Then
            load_map_y2 = ey1 + ez1
        End If
        map_extent_set = True
    End Sub

    Friend Function calc_equal_stems_dia(ByVal fg As Double, ByVal jp As Short) As Integer
        If jp < 0 Then
            Return 0
        End If
        fg = fg * fg
        fg = fg * jp
        fg = Math.Sqrt(fg)
        Return CInt(Math.Round(fg, 0))
    End Function

End Module
