Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.file_menu = New System.Windows.Forms.MenuItem
        Me.new_menu = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.save_menu = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.load_menu = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem22 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem32 = New System.Windows.Forms.MenuItem
        Me.MenuItem35 = New System.Windows.Forms.MenuItem
        Me.MenuItem36 = New System.Windows.Forms.MenuItem
        Me.MenuItem39 = New System.Windows.Forms.MenuItem
        Me.MenuItem38 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.res_but = New System.Windows.Forms.MenuItem
        Me.nres_but = New System.Windows.Forms.MenuItem
        Me.MenuItem51 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.list_menu = New System.Windows.Forms.MenuItem
        Me.sc = New System.Windows.Forms.MenuItem
        Me.stpr = New System.Windows.Forms.MenuItem
        Me.shgt = New System.Windows.Forms.MenuItem
        Me.map_menu = New System.Windows.Forms.MenuItem
        Me.l_map_m = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.za_menu = New System.Windows.Forms.MenuItem
        Me.ztree = New System.Windows.Forms.MenuItem
        Me.czscreen = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.sv_menu = New System.Windows.Forms.MenuItem
        Me.zs_menu = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.MenuItem33 = New System.Windows.Forms.MenuItem
        Me.MenuItem34 = New System.Windows.Forms.MenuItem
        Me.MenuItem37 = New System.Windows.Forms.MenuItem
        Me.MenuItem42 = New System.Windows.Forms.MenuItem
        Me.MenuItem40 = New System.Windows.Forms.MenuItem
        Me.MenuItem43 = New System.Windows.Forms.MenuItem
        Me.MenuItem44 = New System.Windows.Forms.MenuItem
        Me.MenuItem41 = New System.Windows.Forms.MenuItem
        Me.MenuItem26 = New System.Windows.Forms.MenuItem
        Me.MenuItem28 = New System.Windows.Forms.MenuItem
        Me.MenuItem29 = New System.Windows.Forms.MenuItem
        Me.MenuItem27 = New System.Windows.Forms.MenuItem
        Me.MenuItem24 = New System.Windows.Forms.MenuItem
        Me.map_showpp = New System.Windows.Forms.MenuItem
        Me.MenuItem48 = New System.Windows.Forms.MenuItem
        Me.map_showc = New System.Windows.Forms.MenuItem
        Me.map_showuc = New System.Windows.Forms.MenuItem
        Me.map_showr = New System.Windows.Forms.MenuItem
        Me.map_showh = New System.Windows.Forms.MenuItem
        Me.map_shown = New System.Windows.Forms.MenuItem
        Me.MenuItem49 = New System.Windows.Forms.MenuItem
        Me.sfo = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.eshow = New System.Windows.Forms.MenuItem
        Me.show_all = New System.Windows.Forms.MenuItem
        Me.show_5000 = New System.Windows.Forms.MenuItem
        Me.show_1000 = New System.Windows.Forms.MenuItem
        Me.tool_menu = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.MenuItem45 = New System.Windows.Forms.MenuItem
        Me.MenuItem46 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.exp_menu = New System.Windows.Forms.MenuItem
        Me.MenuItem25 = New System.Windows.Forms.MenuItem
        Me.exp_arb_menu = New System.Windows.Forms.MenuItem
        Me.MenuItem31 = New System.Windows.Forms.MenuItem
        Me.MenuItem30 = New System.Windows.Forms.MenuItem
        Me.MenuItem47 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.zam_but = New System.Windows.Forms.Button
        Me.Button28 = New System.Windows.Forms.Button
        Me.cop_but = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.del_but = New System.Windows.Forms.Button
        Me.new_but = New System.Windows.Forms.Button
        Me.ed_but = New System.Windows.Forms.Button
        Me.alb = New System.Windows.Forms.ListBox
        Me.sd = New System.Windows.Forms.SaveFileDialog
        Me.od = New System.Windows.Forms.OpenFileDialog
        Me.main_lab = New System.Windows.Forms.Label
        Me.taby = New System.Windows.Forms.TabControl
        Me.list_tab = New System.Windows.Forms.TabPage
        Me.map_tab = New System.Windows.Forms.TabPage
        Me.ent_box = New System.Windows.Forms.Panel
        Me.Button80 = New System.Windows.Forms.Button
        Me.Button79 = New System.Windows.Forms.Button
        Me.Button78 = New System.Windows.Forms.Button
        Me.ert = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.apb = New System.Windows.Forms.PictureBox
        Me.vsb = New System.Windows.Forms.VScrollBar
        Me.hsb = New System.Windows.Forms.HScrollBar
        Me.mil = New System.Windows.Forms.Label
        Me.map_pan = New System.Windows.Forms.Panel
        Me.pb3 = New System.Windows.Forms.PictureBox
        Me.edit_tab = New System.Windows.Forms.TabPage
        Me.etab = New System.Windows.Forms.TabControl
        Me.edi_t = New System.Windows.Forms.TabPage
        Me.edit_panel = New System.Windows.Forms.Panel
        Me.ubut2 = New System.Windows.Forms.Button
        Me.ubut = New System.Windows.Forms.Button
        Me.abg2 = New System.Windows.Forms.Button
        Me.abg = New System.Windows.Forms.Button
        Me.aby2 = New System.Windows.Forms.Button
        Me.aby = New System.Windows.Forms.Button
        Me.ppan = New System.Windows.Forms.Panel
        Me.Button44 = New System.Windows.Forms.Button
        Me.Button43 = New System.Windows.Forms.Button
        Me.Button42 = New System.Windows.Forms.Button
        Me.pp_tb4 = New System.Windows.Forms.TextBox
        Me.Button39 = New System.Windows.Forms.Button
        Me.pp_tb3 = New System.Windows.Forms.TextBox
        Me.Button38 = New System.Windows.Forms.Button
        Me.pp_tb2 = New System.Windows.Forms.TextBox
        Me.pp_b1 = New System.Windows.Forms.Button
        Me.pp_tb1 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.num_pan = New System.Windows.Forms.Panel
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.pa_but = New System.Windows.Forms.Button
        Me.xy_pana = New System.Windows.Forms.Panel
        Me.y_tb = New System.Windows.Forms.TextBox
        Me.x_tb = New System.Windows.Forms.TextBox
        Me.mxy_combo = New System.Windows.Forms.ComboBox
        Me.y_lab = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.x_lab = New System.Windows.Forms.Label
        Me.plot_but = New System.Windows.Forms.Button
        Me.plot_but2 = New System.Windows.Forms.Button
        Me.Button48 = New System.Windows.Forms.Button
        Me.gen_panel = New System.Windows.Forms.Panel
        Me.lwr_panal = New System.Windows.Forms.Panel
        Me.fsbd_combo = New System.Windows.Forms.ComboBox
        Me.fsb_lab = New System.Windows.Forms.Label
        Me.fsbbut = New System.Windows.Forms.Button
        Me.fsb_combo = New System.Windows.Forms.ComboBox
        Me.lhgt_combo = New System.Windows.Forms.ComboBox
        Me.l_lab = New System.Windows.Forms.Label
        Me.lhbut = New System.Windows.Forms.Button
        Me.dia_panel = New System.Windows.Forms.Panel
        Me.dia_ur_cb = New System.Windows.Forms.CheckBox
        Me.dabut = New System.Windows.Forms.Button
        Me.ddbut = New System.Windows.Forms.Button
        Me.dia_md_lb = New System.Windows.Forms.ListBox
        Me.dcbut = New System.Windows.Forms.Button
        Me.dia_ov_cb = New System.Windows.Forms.CheckBox
        Me.dia_total = New System.Windows.Forms.Label
        Me.dia_md_cb = New System.Windows.Forms.CheckBox
        Me.dia_combo = New System.Windows.Forms.ComboBox
        Me.dia_lab = New System.Windows.Forms.Label
        Me.stem_combo = New System.Windows.Forms.ComboBox
        Me.st_lab = New System.Windows.Forms.Label
        Me.uhhbut = New System.Windows.Forms.Button
        Me.u5c = New System.Windows.Forms.ComboBox
        Me.u5l = New System.Windows.Forms.Label
        Me.u4c = New System.Windows.Forms.ComboBox
        Me.u4l = New System.Windows.Forms.Label
        Me.u3c = New System.Windows.Forms.ComboBox
        Me.u3l = New System.Windows.Forms.Label
        Me.u2c = New System.Windows.Forms.ComboBox
        Me.nesenw_panel = New System.Windows.Forms.Panel
        Me.Button52 = New System.Windows.Forms.Button
        Me.Button45 = New System.Windows.Forms.Button
        Me.use_com = New System.Windows.Forms.ComboBox
        Me.ne_combo = New System.Windows.Forms.ComboBox
        Me.nw_combo = New System.Windows.Forms.ComboBox
        Me.unw_com = New System.Windows.Forms.ComboBox
        Me.une_com = New System.Windows.Forms.ComboBox
        Me.use_lab = New System.Windows.Forms.Label
        Me.unw_lab = New System.Windows.Forms.Label
        Me.une_lab = New System.Windows.Forms.Label
        Me.ne_lab = New System.Windows.Forms.Label
        Me.se_combo = New System.Windows.Forms.ComboBox
        Me.nw_lab = New System.Windows.Forms.Label
        Me.mult_com2 = New System.Windows.Forms.ComboBox
        Me.se_lab = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.sw_lab = New System.Windows.Forms.Label
        Me.sw_combo = New System.Windows.Forms.ComboBox
        Me.usw_com = New System.Windows.Forms.ComboBox
        Me.usw_lab = New System.Windows.Forms.Label
        Me.nesw_panel = New System.Windows.Forms.Panel
        Me.Button21 = New System.Windows.Forms.Button
        Me.whbut = New System.Windows.Forms.Button
        Me.ehbut = New System.Windows.Forms.Button
        Me.shbut = New System.Windows.Forms.Button
        Me.nhbut = New System.Windows.Forms.Button
        Me.Button49 = New System.Windows.Forms.Button
        Me.Button47 = New System.Windows.Forms.Button
        Me.ncb = New System.Windows.Forms.Button
        Me.w_combo = New System.Windows.Forms.ComboBox
        Me.n_combo = New System.Windows.Forms.ComboBox
        Me.ue_com = New System.Windows.Forms.ComboBox
        Me.e_combo = New System.Windows.Forms.ComboBox
        Me.s_combo = New System.Windows.Forms.ComboBox
        Me.us_com = New System.Windows.Forms.ComboBox
        Me.un_com = New System.Windows.Forms.ComboBox
        Me.mult_com = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.un_lab = New System.Windows.Forms.Label
        Me.n_lab = New System.Windows.Forms.Label
        Me.w_lab = New System.Windows.Forms.Label
        Me.e_lab = New System.Windows.Forms.Label
        Me.s_lab = New System.Windows.Forms.Label
        Me.uw_com = New System.Windows.Forms.ComboBox
        Me.us_lab = New System.Windows.Forms.Label
        Me.ue_lab = New System.Windows.Forms.Label
        Me.uw_lab = New System.Windows.Forms.Label
        Me.u2l = New System.Windows.Forms.Label
        Me.u1c = New System.Windows.Forms.ComboBox
        Me.u1l = New System.Windows.Forms.Label
        Me.phbut = New System.Windows.Forms.Button
        Me.uhgt_but = New System.Windows.Forms.Button
        Me.cat_combo = New System.Windows.Forms.ComboBox
        Me.den_combo = New System.Windows.Forms.ComboBox
        Me.exp_combo = New System.Windows.Forms.ComboBox
        Me.br_combo = New System.Windows.Forms.ComboBox
        Me.tpo_tb = New System.Windows.Forms.TextBox
        Me.hgt_combo = New System.Windows.Forms.ComboBox
        Me.pc_combo = New System.Windows.Forms.ComboBox
        Me.age_combo = New System.Windows.Forms.ComboBox
        Me.uhgt_combo = New System.Windows.Forms.ComboBox
        Me.tpo_lab = New System.Windows.Forms.Label
        Me.le_lab = New System.Windows.Forms.Label
        Me.den_lab = New System.Windows.Forms.Label
        Me.hgt_lab = New System.Windows.Forms.Label
        Me.pc_lab = New System.Windows.Forms.Label
        Me.cat_lab = New System.Windows.Forms.Label
        Me.br_lab = New System.Windows.Forms.Label
        Me.uh_lab = New System.Windows.Forms.Label
        Me.age_lab = New System.Windows.Forms.Label
        Me.name_panel = New System.Windows.Forms.Panel
        Me.Button87 = New System.Windows.Forms.Button
        Me.tn_lab = New System.Windows.Forms.Label
        Me.name_combo = New System.Windows.Forms.ComboBox
        Me.mn_cb = New System.Windows.Forms.CheckBox
        Me.name_lib = New System.Windows.Forms.ListBox
        Me.Button26 = New System.Windows.Forms.Button
        Me.rem_butt = New System.Windows.Forms.Button
        Me.name_lab = New System.Windows.Forms.Label
        Me.sup_panel = New System.Windows.Forms.Panel
        Me.Button22 = New System.Windows.Forms.Button
        Me.comm_tb_x = New System.Windows.Forms.TextBox
        Me.nxt_but = New System.Windows.Forms.Button
        Me.typ_combo = New System.Windows.Forms.ComboBox
        Me.tag_tb = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.dis_cb = New System.Windows.Forms.CheckBox
        Me.Flag = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.acb12 = New System.Windows.Forms.CheckBox
        Me.acb11 = New System.Windows.Forms.CheckBox
        Me.acb10 = New System.Windows.Forms.CheckBox
        Me.acb9 = New System.Windows.Forms.CheckBox
        Me.acb8 = New System.Windows.Forms.CheckBox
        Me.acb7 = New System.Windows.Forms.CheckBox
        Me.acb6 = New System.Windows.Forms.CheckBox
        Me.acb5 = New System.Windows.Forms.CheckBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Label23 = New System.Windows.Forms.Label
        Me.orpr_tb = New System.Windows.Forms.TextBox
        Me.orpr = New System.Windows.Forms.CheckBox
        Me.um3 = New System.Windows.Forms.CheckBox
        Me.um2 = New System.Windows.Forms.CheckBox
        Me.acb4 = New System.Windows.Forms.CheckBox
        Me.um1 = New System.Windows.Forms.CheckBox
        Me.acb3 = New System.Windows.Forms.CheckBox
        Me.acb2 = New System.Windows.Forms.CheckBox
        Me.acb1 = New System.Windows.Forms.CheckBox
        Me.recc = New System.Windows.Forms.TabPage
        Me.ctab = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.com_pbox = New System.Windows.Forms.Panel
        Me.Button50 = New System.Windows.Forms.Button
        Me.Button53 = New System.Windows.Forms.Button
        Me.Button24 = New System.Windows.Forms.Button
        Me.Button23 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.com_tbux = New System.Windows.Forms.TextBox
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.paja_gen = New System.Windows.Forms.Panel
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.paja_base = New System.Windows.Forms.Panel
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.paja_stem = New System.Windows.Forms.Panel
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.paja_crown = New System.Windows.Forms.Panel
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.paja_other = New System.Windows.Forms.Panel
        Me.com_t = New System.Windows.Forms.TabPage
        Me.rtab = New System.Windows.Forms.TabControl
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.Button51 = New System.Windows.Forms.Button
        Me.Button54 = New System.Windows.Forms.Button
        Me.Button55 = New System.Windows.Forms.Button
        Me.Button56 = New System.Windows.Forms.Button
        Me.Button57 = New System.Windows.Forms.Button
        Me.rec_tbux = New System.Windows.Forms.TextBox
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.kaja_gen = New System.Windows.Forms.Panel
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.kaja_base = New System.Windows.Forms.Panel
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.kaja_stem = New System.Windows.Forms.Panel
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.kaja_crown = New System.Windows.Forms.Panel
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.kaja_other = New System.Windows.Forms.Panel
        Me.hii = New System.Windows.Forms.TabPage
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Button62 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button18 = New System.Windows.Forms.Button
        Me.dd_lab = New System.Windows.Forms.Label
        Me.dc_tb = New System.Windows.Forms.TextBox
        Me.db_tb = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.aa_tb = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.pref_tab = New System.Windows.Forms.TabPage
        Me.errtab = New System.Windows.Forms.TabControl
        Me.TabPage15 = New System.Windows.Forms.TabPage
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Button82 = New System.Windows.Forms.Button
        Me.Button59 = New System.Windows.Forms.Button
        Me.Button35 = New System.Windows.Forms.Button
        Me.dtb = New System.Windows.Forms.TextBox
        Me.notey_tb = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.job_tb = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.surv_tb = New System.Windows.Forms.TextBox
        Me.Site_gh = New System.Windows.Forms.Label
        Me.site_tb = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.echk_tb = New System.Windows.Forms.TabPage
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.rb33 = New System.Windows.Forms.CheckBox
        Me.rb32 = New System.Windows.Forms.CheckBox
        Me.rb31 = New System.Windows.Forms.CheckBox
        Me.rb30 = New System.Windows.Forms.CheckBox
        Me.rb29 = New System.Windows.Forms.CheckBox
        Me.rb28 = New System.Windows.Forms.CheckBox
        Me.rb27 = New System.Windows.Forms.CheckBox
        Me.rb26 = New System.Windows.Forms.CheckBox
        Me.rb25 = New System.Windows.Forms.CheckBox
        Me.rb24 = New System.Windows.Forms.CheckBox
        Me.rb23 = New System.Windows.Forms.CheckBox
        Me.rb22 = New System.Windows.Forms.CheckBox
        Me.rb20 = New System.Windows.Forms.CheckBox
        Me.rb10 = New System.Windows.Forms.CheckBox
        Me.rb21 = New System.Windows.Forms.CheckBox
        Me.rb9 = New System.Windows.Forms.CheckBox
        Me.rb8 = New System.Windows.Forms.CheckBox
        Me.rb7 = New System.Windows.Forms.CheckBox
        Me.rb6 = New System.Windows.Forms.CheckBox
        Me.rb5 = New System.Windows.Forms.CheckBox
        Me.rb4 = New System.Windows.Forms.CheckBox
        Me.rb3 = New System.Windows.Forms.CheckBox
        Me.rb2 = New System.Windows.Forms.CheckBox
        Me.rb1 = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.name_tb = New System.Windows.Forms.TabPage
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Button58 = New System.Windows.Forms.Button
        Me.soe_but = New System.Windows.Forms.CheckBox
        Me.pref_tab_xyp = New System.Windows.Forms.CheckBox
        Me.pref_tab_np = New System.Windows.Forms.CheckBox
        Me.pref_tab_cp = New System.Windows.Forms.CheckBox
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.rs1x = New System.Windows.Forms.NumericUpDown
        Me.rs1m = New System.Windows.Forms.NumericUpDown
        Me.rm2m = New System.Windows.Forms.NumericUpDown
        Me.rs2m = New System.Windows.Forms.NumericUpDown
        Me.Label31 = New System.Windows.Forms.Label
        Me.rm2x = New System.Windows.Forms.NumericUpDown
        Me.Label32 = New System.Windows.Forms.Label
        Me.rs2x = New System.Windows.Forms.NumericUpDown
        Me.Label30 = New System.Windows.Forms.Label
        Me.rm1m = New System.Windows.Forms.NumericUpDown
        Me.rm1x = New System.Windows.Forms.NumericUpDown
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.jannapanna = New System.Windows.Forms.Panel
        Me.aft = New System.Windows.Forms.ListBox
        Me.afs = New System.Windows.Forms.ListBox
        Me.Button76 = New System.Windows.Forms.Button
        Me.Button75 = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Button70 = New System.Windows.Forms.Button
        Me.Button68 = New System.Windows.Forms.Button
        Me.Button67 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.pref_tab_order = New System.Windows.Forms.CheckBox
        Me.catti = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.map_cok = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.u3 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.u2 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.u1 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.TabPage17 = New System.Windows.Forms.TabPage
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.cmd = New System.Windows.Forms.CheckBox
        Me.ictt = New System.Windows.Forms.CheckBox
        Me.dfhl = New System.Windows.Forms.CheckBox
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.et2 = New System.Windows.Forms.ListBox
        Me.et1 = New System.Windows.Forms.ListBox
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.Button37 = New System.Windows.Forms.Button
        Me.Button46 = New System.Windows.Forms.Button
        Me.Button73 = New System.Windows.Forms.Button
        Me.Button74 = New System.Windows.Forms.Button
        Me.Button77 = New System.Windows.Forms.Button
        Me.mod_tab = New System.Windows.Forms.TabPage
        Me.modd_tab = New System.Windows.Forms.TabControl
        Me.TabPage13 = New System.Windows.Forms.TabPage
        Me.sana = New System.Windows.Forms.Panel
        Me.mla = New System.Windows.Forms.Label
        Me.ex_pan = New System.Windows.Forms.Panel
        Me.Button64 = New System.Windows.Forms.Button
        Me.etb = New System.Windows.Forms.TextBox
        Me.cba = New System.Windows.Forms.Button
        Me.Button33 = New System.Windows.Forms.Button
        Me.cds_lb = New System.Windows.Forms.ListBox
        Me.comb_pan = New System.Windows.Forms.Panel
        Me.Button69 = New System.Windows.Forms.Button
        Me.exp_but = New System.Windows.Forms.Button
        Me.Button66 = New System.Windows.Forms.Button
        Me.Button65 = New System.Windows.Forms.Button
        Me.Button63 = New System.Windows.Forms.Button
        Me.Button60 = New System.Windows.Forms.Button
        Me.Button34 = New System.Windows.Forms.Button
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Button41 = New System.Windows.Forms.Button
        Me.Button40 = New System.Windows.Forms.Button
        Me.obut = New System.Windows.Forms.Button
        Me.cbut = New System.Windows.Forms.Button
        Me.sbut = New System.Windows.Forms.Button
        Me.rbut = New System.Windows.Forms.Button
        Me.gbut = New System.Windows.Forms.Button
        Me.Button32 = New System.Windows.Forms.Button
        Me.Button31 = New System.Windows.Forms.Button
        Me.Button30 = New System.Windows.Forms.Button
        Me.Button29 = New System.Windows.Forms.Button
        Me.Button25 = New System.Windows.Forms.Button
        Me.Button27 = New System.Windows.Forms.Button
        Me.TabPage14 = New System.Windows.Forms.TabPage
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.pas = New System.Windows.Forms.Panel
        Me.Button83 = New System.Windows.Forms.Button
        Me.Button61 = New System.Windows.Forms.Button
        Me.Button36 = New System.Windows.Forms.Button
        Me.np_c = New System.Windows.Forms.Button
        Me.np_e = New System.Windows.Forms.Button
        Me.np_r = New System.Windows.Forms.Button
        Me.np_a = New System.Windows.Forms.Button
        Me.comm_tb = New System.Windows.Forms.TextBox
        Me.np_d = New System.Windows.Forms.Button
        Me.lat_tb = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.name_lb = New System.Windows.Forms.ListBox
        Me.TabPage16 = New System.Windows.Forms.TabPage
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.Button86 = New System.Windows.Forms.Button
        Me.Button85 = New System.Windows.Forms.Button
        Me.Button81 = New System.Windows.Forms.Button
        Me.Button71 = New System.Windows.Forms.Button
        Me.uftc = New System.Windows.Forms.TabControl
        Me.TabPage18 = New System.Windows.Forms.TabPage
        Me.Label34 = New System.Windows.Forms.Label
        Me.dk1 = New System.Windows.Forms.TextBox
        Me.fk1 = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.TabPage19 = New System.Windows.Forms.TabPage
        Me.lk2 = New System.Windows.Forms.Label
        Me.dk2 = New System.Windows.Forms.TextBox
        Me.fk2 = New System.Windows.Forms.TextBox
        Me.tk2 = New System.Windows.Forms.Label
        Me.TabPage20 = New System.Windows.Forms.TabPage
        Me.Label36 = New System.Windows.Forms.Label
        Me.dk3 = New System.Windows.Forms.TextBox
        Me.fk3 = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.TabPage21 = New System.Windows.Forms.TabPage
        Me.Label38 = New System.Windows.Forms.Label
        Me.dk4 = New System.Windows.Forms.TextBox
        Me.fk4 = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.TabPage22 = New System.Windows.Forms.TabPage
        Me.Label40 = New System.Windows.Forms.Label
        Me.dk5 = New System.Windows.Forms.TextBox
        Me.fk5 = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.Button72 = New System.Windows.Forms.Button
        Me.pbax = New System.Windows.Forms.ProgressBar
        Me.im1 = New System.Windows.Forms.ImageList
        Me.ip = New Microsoft.WindowsCE.Forms.InputPanel
        Me.Panel1.SuspendLayout()
        Me.taby.SuspendLayout()
        Me.list_tab.SuspendLayout()
        Me.map_tab.SuspendLayout()
        Me.ent_box.SuspendLayout()
        Me.map_pan.SuspendLayout()
        Me.edit_tab.SuspendLayout()
        Me.etab.SuspendLayout()
        Me.edi_t.SuspendLayout()
        Me.edit_panel.SuspendLayout()
        Me.ppan.SuspendLayout()
        Me.num_pan.SuspendLayout()
        Me.xy_pana.SuspendLayout()
        Me.gen_panel.SuspendLayout()
        Me.lwr_panal.SuspendLayout()
        Me.dia_panel.SuspendLayout()
        Me.nesenw_panel.SuspendLayout()
        Me.nesw_panel.SuspendLayout()
        Me.name_panel.SuspendLayout()
        Me.sup_panel.SuspendLayout()
        Me.Flag.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.recc.SuspendLayout()
        Me.ctab.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.com_pbox.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.com_t.SuspendLayout()
        Me.rtab.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.hii.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.pref_tab.SuspendLayout()
        Me.errtab.SuspendLayout()
        Me.TabPage15.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.echk_tb.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.name_tb.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.jannapanna.SuspendLayout()
        Me.TabPage17.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.mod_tab.SuspendLayout()
        Me.modd_tab.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.sana.SuspendLayout()
        Me.ex_pan.SuspendLayout()
        Me.comb_pan.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pas.SuspendLayout()
        Me.TabPage16.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.uftc.SuspendLayout()
        Me.TabPage18.SuspendLayout()
        Me.TabPage19.SuspendLayout()
        Me.TabPage20.SuspendLayout()
        Me.TabPage21.SuspendLayout()
        Me.TabPage22.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.file_menu)
        Me.mainMenu1.MenuItems.Add(Me.list_menu)
        Me.mainMenu1.MenuItems.Add(Me.map_menu)
        Me.mainMenu1.MenuItems.Add(Me.tool_menu)
        Me.mainMenu1.MenuItems.Add(Me.exp_menu)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem13)
        '
        'file_menu
        '
        Me.file_menu.MenuItems.Add(Me.new_menu)
        Me.file_menu.MenuItems.Add(Me.MenuItem4)
        Me.file_menu.MenuItems.Add(Me.save_menu)
        Me.file_menu.MenuItems.Add(Me.MenuItem2)
        Me.file_menu.MenuItems.Add(Me.load_menu)
        Me.file_menu.MenuItems.Add(Me.MenuItem21)
        Me.file_menu.MenuItems.Add(Me.MenuItem9)
        Me.file_menu.MenuItems.Add(Me.MenuItem15)
        Me.file_menu.MenuItems.Add(Me.MenuItem32)
        Me.file_menu.MenuItems.Add(Me.MenuItem12)
        Me.file_menu.MenuItems.Add(Me.res_but)
        Me.file_menu.MenuItems.Add(Me.MenuItem5)
        Me.file_menu.MenuItems.Add(Me.MenuItem6)
        Me.file_menu.Text = "File"
        '
        'new_menu
        '
        Me.new_menu.Text = "New"
        '
        'MenuItem4
        '
        Me.MenuItem4.Text = "-"
        '
        'save_menu
        '
        Me.save_menu.Text = "Save File..."
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "-"
        '
        'load_menu
        '
        Me.load_menu.Text = "Open File..."
        '
        'MenuItem21
        '
        Me.MenuItem21.Text = "-"
        '
        'MenuItem9
        '
        Me.MenuItem9.MenuItems.Add(Me.MenuItem22)
        Me.MenuItem9.Text = "Demo"
        '
        'MenuItem22
        '
        Me.MenuItem22.Text = "Load Demo File"
        '
        'MenuItem15
        '
        Me.MenuItem15.Text = "-"
        '
        'MenuItem32
        '
        Me.MenuItem32.MenuItems.Add(Me.MenuItem35)
        Me.MenuItem32.MenuItems.Add(Me.MenuItem36)
        Me.MenuItem32.MenuItems.Add(Me.MenuItem39)
        Me.MenuItem32.MenuItems.Add(Me.MenuItem38)
        Me.MenuItem32.Text = "Settings"
        '
        'MenuItem35
        '
        Me.MenuItem35.Text = "Load Settings"
        '
        'MenuItem36
        '
        Me.MenuItem36.Text = "Save Settings"
        '
        'MenuItem39
        '
        Me.MenuItem39.Text = "-"
        '
        'MenuItem38
        '
        Me.MenuItem38.Text = "Default Settings"
        '
        'MenuItem12
        '
        Me.MenuItem12.Text = "-"
        '
        'res_but
        '
        Me.res_but.MenuItems.Add(Me.nres_but)
        Me.res_but.MenuItems.Add(Me.MenuItem51)
        Me.res_but.Text = "Restore"
        '
        'nres_but
        '
        Me.nres_but.Text = "Load Backup File"
        '
        'MenuItem51
        '
        Me.MenuItem51.Text = "Info"
        '
        'MenuItem5
        '
        Me.MenuItem5.Text = "-"
        '
        'MenuItem6
        '
        Me.MenuItem6.Text = "Close"
        '
        'list_menu
        '
        Me.list_menu.MenuItems.Add(Me.sc)
        Me.list_menu.MenuItems.Add(Me.stpr)
        Me.list_menu.MenuItems.Add(Me.shgt)
        Me.list_menu.Text = "List"
        '
        'sc
        '
        Me.sc.Text = "Show Category"
        '
        'stpr
        '
        Me.stpr.Text = "Show RPA Distance"
        '
        'shgt
        '
        Me.shgt.Text = "Show Height"
        '
        'map_menu
        '
        Me.map_menu.MenuItems.Add(Me.l_map_m)
        Me.map_menu.MenuItems.Add(Me.MenuItem10)
        Me.map_menu.MenuItems.Add(Me.MenuItem8)
        Me.map_menu.MenuItems.Add(Me.MenuItem14)
        Me.map_menu.MenuItems.Add(Me.MenuItem17)
        Me.map_menu.MenuItems.Add(Me.za_menu)
        Me.map_menu.MenuItems.Add(Me.ztree)
        Me.map_menu.MenuItems.Add(Me.czscreen)
        Me.map_menu.MenuItems.Add(Me.MenuItem3)
        Me.map_menu.MenuItems.Add(Me.sv_menu)
        Me.map_menu.MenuItems.Add(Me.zs_menu)
        Me.map_menu.MenuItems.Add(Me.MenuItem20)
        Me.map_menu.MenuItems.Add(Me.MenuItem33)
        Me.map_menu.MenuItems.Add(Me.MenuItem26)
        Me.map_menu.MenuItems.Add(Me.MenuItem27)
        Me.map_menu.MenuItems.Add(Me.MenuItem24)
        Me.map_menu.MenuItems.Add(Me.MenuItem1)
        Me.map_menu.MenuItems.Add(Me.eshow)
        Me.map_menu.Text = "Map"
        '
        'l_map_m
        '
        Me.l_map_m.Text = "Load AQF Plan..."
        '
        'MenuItem10
        '
        Me.MenuItem10.MenuItems.Add(Me.MenuItem23)
        Me.MenuItem10.Text = "Demo"
        '
        'MenuItem23
        '
        Me.MenuItem23.Text = "Load Demo Plan"
        '
        'MenuItem8
        '
        Me.MenuItem8.Text = "Clear Plan"
        '
        'MenuItem14
        '
        Me.MenuItem14.Text = "Details"
        '
        'MenuItem17
        '
        Me.MenuItem17.Text = "-"
        '
        'za_menu
        '
        Me.za_menu.Text = "Zoom All"
        '
        'ztree
        '
        Me.ztree.Text = "Zoom Tree"
        '
        'czscreen
        '
        Me.czscreen.Text = "Pick and Zoom"
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "-"
        '
        'sv_menu
        '
        Me.sv_menu.Text = "Store View"
        '
        'zs_menu
        '
        Me.zs_menu.Text = "Zoom Store"
        '
        'MenuItem20
        '
        Me.MenuItem20.Text = "-"
        '
        'MenuItem33
        '
        Me.MenuItem33.MenuItems.Add(Me.MenuItem34)
        Me.MenuItem33.MenuItems.Add(Me.MenuItem37)
        Me.MenuItem33.MenuItems.Add(Me.MenuItem42)
        Me.MenuItem33.MenuItems.Add(Me.MenuItem40)
        Me.MenuItem33.MenuItems.Add(Me.MenuItem43)
        Me.MenuItem33.MenuItems.Add(Me.MenuItem44)
        Me.MenuItem33.MenuItems.Add(Me.MenuItem41)
        Me.MenuItem33.Text = "User Circle"
        '
        'MenuItem34
        '
        Me.MenuItem34.Text = "Pick Circle 1"
        '
        'MenuItem37
        '
        Me.MenuItem37.Text = "Pick Circle 2"
        '
        'MenuItem42
        '
        Me.MenuItem42.Text = "-"
        '
        'MenuItem40
        '
        Me.MenuItem40.Text = "Zoom Circle 1"
        '
        'MenuItem43
        '
        Me.MenuItem43.Text = "Zoom Circle 2"
        '
        'MenuItem44
        '
        Me.MenuItem44.Text = "-"
        '
        'MenuItem41
        '
        Me.MenuItem41.Text = "Clear All"
        '
        'MenuItem26
        '
        Me.MenuItem26.MenuItems.Add(Me.MenuItem28)
        Me.MenuItem26.MenuItems.Add(Me.MenuItem29)
        Me.MenuItem26.Text = "Measure Distance"
        '
        'MenuItem28
        '
        Me.MenuItem28.Text = "From Tree Centre"
        '
        'MenuItem29
        '
        Me.MenuItem29.Text = "Between Two Points"
        '
        'MenuItem27
        '
        Me.MenuItem27.Text = "-"
        '
        'MenuItem24
        '
        Me.MenuItem24.MenuItems.Add(Me.map_showpp)
        Me.MenuItem24.MenuItems.Add(Me.MenuItem48)
        Me.MenuItem24.MenuItems.Add(Me.map_showc)
        Me.MenuItem24.MenuItems.Add(Me.map_showuc)
        Me.MenuItem24.MenuItems.Add(Me.map_showr)
        Me.MenuItem24.MenuItems.Add(Me.map_showh)
        Me.MenuItem24.MenuItems.Add(Me.map_shown)
        Me.MenuItem24.MenuItems.Add(Me.MenuItem49)
        Me.MenuItem24.MenuItems.Add(Me.sfo)
        Me.MenuItem24.Text = "Show"
        '
        'map_showpp
        '
        Me.map_showpp.Checked = True
        Me.map_showpp.Text = "Show All Pick points"
        '
        'MenuItem48
        '
        Me.MenuItem48.Text = "-"
        '
        'map_showc
        '
        Me.map_showc.Text = "Show Canopy"
        '
        'map_showuc
        '
        Me.map_showuc.Text = "Show UCanopy"
        '
        'map_showr
        '
        Me.map_showr.Text = "Show RPA"
        '
        'map_showh
        '
        Me.map_showh.Text = "Show Height Text"
        '
        'map_shown
        '
        Me.map_shown.Text = "Show Name Text"
        '
        'MenuItem49
        '
        Me.MenuItem49.Text = "-"
        '
        'sfo
        '
        Me.sfo.Text = "Show Filled Objects"
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "-"
        '
        'eshow
        '
        Me.eshow.MenuItems.Add(Me.show_all)
        Me.eshow.MenuItems.Add(Me.show_5000)
        Me.eshow.MenuItems.Add(Me.show_1000)
        Me.eshow.Text = "Set Entity Count"
        '
        'show_all
        '
        Me.show_all.Checked = True
        Me.show_all.Text = "Show All"
        '
        'show_5000
        '
        Me.show_5000.Text = "Show 5000"
        '
        'show_1000
        '
        Me.show_1000.Text = "Show 1000"
        '
        'tool_menu
        '
        Me.tool_menu.MenuItems.Add(Me.MenuItem11)
        Me.tool_menu.MenuItems.Add(Me.MenuItem18)
        Me.tool_menu.MenuItems.Add(Me.MenuItem19)
        Me.tool_menu.MenuItems.Add(Me.MenuItem45)
        Me.tool_menu.MenuItems.Add(Me.MenuItem46)
        Me.tool_menu.MenuItems.Add(Me.MenuItem7)
        Me.tool_menu.Text = "Tools"
        '
        'MenuItem11
        '
        Me.MenuItem11.Text = "Names..."
        '
        'MenuItem18
        '
        Me.MenuItem18.Text = "Comments..."
        '
        'MenuItem19
        '
        Me.MenuItem19.Text = "Error Settings..."
        '
        'MenuItem45
        '
        Me.MenuItem45.Text = "Display Settings..."
        '
        'MenuItem46
        '
        Me.MenuItem46.Text = "Export Settings..."
        '
        'MenuItem7
        '
        Me.MenuItem7.Text = "Site Details ..."
        '
        'exp_menu
        '
        Me.exp_menu.MenuItems.Add(Me.MenuItem25)
        Me.exp_menu.MenuItems.Add(Me.exp_arb_menu)
        Me.exp_menu.MenuItems.Add(Me.MenuItem31)
        Me.exp_menu.MenuItems.Add(Me.MenuItem30)
        Me.exp_menu.MenuItems.Add(Me.MenuItem47)
        Me.exp_menu.Text = "Export"
        '
        'MenuItem25
        '
        Me.MenuItem25.Text = "Trees as Text File ..."
        '
        'exp_arb_menu
        '
        Me.exp_arb_menu.Text = "Trees as ArborCAD..."
        '
        'MenuItem31
        '
        Me.MenuItem31.Text = "-"
        '
        'MenuItem30
        '
        Me.MenuItem30.Text = "Site Information ..."
        '
        'MenuItem47
        '
        Me.MenuItem47.Text = "Settings..."
        '
        'MenuItem13
        '
        Me.MenuItem13.MenuItems.Add(Me.MenuItem16)
        Me.MenuItem13.Text = "Info"
        '
        'MenuItem16
        '
        Me.MenuItem16.Text = "About..."
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.Controls.Add(Me.zam_but)
        Me.Panel1.Controls.Add(Me.Button28)
        Me.Panel1.Controls.Add(Me.cop_but)
        Me.Panel1.Controls.Add(Me.Button20)
        Me.Panel1.Controls.Add(Me.del_but)
        Me.Panel1.Controls.Add(Me.new_but)
        Me.Panel1.Controls.Add(Me.ed_but)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(42, 230)
        '
        'zam_but
        '
        Me.zam_but.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.zam_but.Location = New System.Drawing.Point(1, 82)
        Me.zam_but.Name = "zam_but"
        Me.zam_but.Size = New System.Drawing.Size(40, 16)
        Me.zam_but.TabIndex = 7
        Me.zam_but.Text = "Zoom"
        '
        'Button28
        '
        Me.Button28.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button28.Location = New System.Drawing.Point(1, 172)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(40, 16)
        Me.Button28.TabIndex = 6
        Me.Button28.Text = "Site"
        '
        'cop_but
        '
        Me.cop_but.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.cop_but.Location = New System.Drawing.Point(1, 62)
        Me.cop_but.Name = "cop_but"
        Me.cop_but.Size = New System.Drawing.Size(40, 16)
        Me.cop_but.TabIndex = 5
        Me.cop_but.Text = "Store"
        '
        'Button20
        '
        Me.Button20.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button20.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button20.Location = New System.Drawing.Point(12, 148)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(15, 16)
        Me.Button20.TabIndex = 4
        Me.Button20.Text = "?"
        '
        'del_but
        '
        Me.del_but.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.del_but.Location = New System.Drawing.Point(1, 42)
        Me.del_but.Name = "del_but"
        Me.del_but.Size = New System.Drawing.Size(40, 16)
        Me.del_but.TabIndex = 3
        Me.del_but.Text = "Delete"
        '
        'new_but
        '
        Me.new_but.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.new_but.Location = New System.Drawing.Point(1, 22)
        Me.new_but.Name = "new_but"
        Me.new_but.Size = New System.Drawing.Size(40, 16)
        Me.new_but.TabIndex = 1
        Me.new_but.Text = "Add"
        '
        'ed_but
        '
        Me.ed_but.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ed_but.Location = New System.Drawing.Point(1, 3)
        Me.ed_but.Name = "ed_but"
        Me.ed_but.Size = New System.Drawing.Size(40, 16)
        Me.ed_but.TabIndex = 0
        Me.ed_but.Text = "Edit"
        '
        'alb
        '
        Me.alb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.alb.Location = New System.Drawing.Point(42, 0)
        Me.alb.Name = "alb"
        Me.alb.Size = New System.Drawing.Size(198, 226)
        Me.alb.TabIndex = 4
        '
        'od
        '
        Me.od.FileName = "OpenFileDialog1"
        '
        'main_lab
        '
        Me.main_lab.BackColor = System.Drawing.SystemColors.Control
        Me.main_lab.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.main_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.main_lab.Location = New System.Drawing.Point(0, 230)
        Me.main_lab.Name = "main_lab"
        Me.main_lab.Size = New System.Drawing.Size(240, 15)
        Me.main_lab.Text = "Label1"
        '
        'taby
        '
        Me.taby.Controls.Add(Me.list_tab)
        Me.taby.Controls.Add(Me.map_tab)
        Me.taby.Controls.Add(Me.edit_tab)
        Me.taby.Controls.Add(Me.pref_tab)
        Me.taby.Controls.Add(Me.mod_tab)
        Me.taby.Dock = System.Windows.Forms.DockStyle.Fill
        Me.taby.Location = New System.Drawing.Point(0, 0)
        Me.taby.Name = "taby"
        Me.taby.SelectedIndex = 0
        Me.taby.Size = New System.Drawing.Size(240, 268)
        Me.taby.TabIndex = 7
        '
        'list_tab
        '
        Me.list_tab.Controls.Add(Me.alb)
        Me.list_tab.Controls.Add(Me.Panel1)
        Me.list_tab.Controls.Add(Me.main_lab)
        Me.list_tab.Location = New System.Drawing.Point(0, 0)
        Me.list_tab.Name = "list_tab"
        Me.list_tab.Size = New System.Drawing.Size(240, 245)
        Me.list_tab.Text = "List"
        '
        'map_tab
        '
        Me.map_tab.Controls.Add(Me.ent_box)
        Me.map_tab.Controls.Add(Me.apb)
        Me.map_tab.Controls.Add(Me.vsb)
        Me.map_tab.Controls.Add(Me.hsb)
        Me.map_tab.Controls.Add(Me.mil)
        Me.map_tab.Controls.Add(Me.map_pan)
        Me.map_tab.Location = New System.Drawing.Point(0, 0)
        Me.map_tab.Name = "map_tab"
        Me.map_tab.Size = New System.Drawing.Size(232, 242)
        Me.map_tab.Text = "Map"
        '
        'ent_box
        '
        Me.ent_box.BackColor = System.Drawing.Color.Silver
        Me.ent_box.Controls.Add(Me.Button80)
        Me.ent_box.Controls.Add(Me.Button79)
        Me.ent_box.Controls.Add(Me.Button78)
        Me.ent_box.Controls.Add(Me.ert)
        Me.ent_box.Controls.Add(Me.Label33)
        Me.ent_box.Location = New System.Drawing.Point(20, 7)
        Me.ent_box.Name = "ent_box"
        Me.ent_box.Size = New System.Drawing.Size(177, 51)
        '
        'Button80
        '
        Me.Button80.BackColor = System.Drawing.Color.Yellow
        Me.Button80.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button80.Location = New System.Drawing.Point(160, 27)
        Me.Button80.Name = "Button80"
        Me.Button80.Size = New System.Drawing.Size(14, 18)
        Me.Button80.TabIndex = 367
        Me.Button80.Text = "P"
        '
        'Button79
        '
        Me.Button79.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button79.Location = New System.Drawing.Point(113, 27)
        Me.Button79.Name = "Button79"
        Me.Button79.Size = New System.Drawing.Size(42, 18)
        Me.Button79.TabIndex = 3
        Me.Button79.Text = "Cancel"
        '
        'Button78
        '
        Me.Button78.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button78.Location = New System.Drawing.Point(77, 27)
        Me.Button78.Name = "Button78"
        Me.Button78.Size = New System.Drawing.Size(33, 18)
        Me.Button78.TabIndex = 2
        Me.Button78.Text = "OK"
        '
        'ert
        '
        Me.ert.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ert.Location = New System.Drawing.Point(6, 26)
        Me.ert.Name = "ert"
        Me.ert.Size = New System.Drawing.Size(68, 19)
        Me.ert.TabIndex = 1
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(6, 4)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(166, 19)
        Me.Label33.Text = "Enter Radius in Meters"
        '
        'apb
        '
        Me.apb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.apb.Location = New System.Drawing.Point(0, 0)
        Me.apb.Name = "apb"
        Me.apb.Size = New System.Drawing.Size(218, 192)
        '
        'vsb
        '
        Me.vsb.Dock = System.Windows.Forms.DockStyle.Right
        Me.vsb.LargeChange = 1000
        Me.vsb.Location = New System.Drawing.Point(218, 0)
        Me.vsb.Maximum = 1000000000
        Me.vsb.Minimum = -1000000000
        Me.vsb.Name = "vsb"
        Me.vsb.Size = New System.Drawing.Size(14, 192)
        Me.vsb.SmallChange = 10
        Me.vsb.TabIndex = 3
        '
        'hsb
        '
        Me.hsb.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.hsb.LargeChange = 1000
        Me.hsb.Location = New System.Drawing.Point(0, 192)
        Me.hsb.Maximum = 1000000000
        Me.hsb.Minimum = -1000000000
        Me.hsb.Name = "hsb"
        Me.hsb.Size = New System.Drawing.Size(232, 15)
        Me.hsb.SmallChange = 10
        Me.hsb.TabIndex = 4
        '
        'mil
        '
        Me.mil.BackColor = System.Drawing.SystemColors.Highlight
        Me.mil.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.mil.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.mil.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.mil.Location = New System.Drawing.Point(0, 207)
        Me.mil.Name = "mil"
        Me.mil.Size = New System.Drawing.Size(232, 14)
        '
        'map_pan
        '
        Me.map_pan.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.map_pan.Controls.Add(Me.pb3)
        Me.map_pan.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.map_pan.Location = New System.Drawing.Point(0, 221)
        Me.map_pan.Name = "map_pan"
        Me.map_pan.Size = New System.Drawing.Size(232, 21)
        '
        'pb3
        '
        Me.pb3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pb3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pb3.Location = New System.Drawing.Point(0, 0)
        Me.pb3.Name = "pb3"
        Me.pb3.Size = New System.Drawing.Size(232, 21)
        '
        'edit_tab
        '
        Me.edit_tab.AutoScroll = True
        Me.edit_tab.Controls.Add(Me.etab)
        Me.edit_tab.Location = New System.Drawing.Point(0, 0)
        Me.edit_tab.Name = "edit_tab"
        Me.edit_tab.Size = New System.Drawing.Size(232, 242)
        Me.edit_tab.Text = "Edit"
        '
        'etab
        '
        Me.etab.Controls.Add(Me.edi_t)
        Me.etab.Controls.Add(Me.Flag)
        Me.etab.Controls.Add(Me.recc)
        Me.etab.Controls.Add(Me.com_t)
        Me.etab.Controls.Add(Me.hii)
        Me.etab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.etab.Location = New System.Drawing.Point(0, 0)
        Me.etab.Name = "etab"
        Me.etab.SelectedIndex = 0
        Me.etab.Size = New System.Drawing.Size(232, 242)
        Me.etab.TabIndex = 0
        '
        'edi_t
        '
        Me.edi_t.AutoScroll = True
        Me.edi_t.Controls.Add(Me.edit_panel)
        Me.edi_t.Location = New System.Drawing.Point(0, 0)
        Me.edi_t.Name = "edi_t"
        Me.edi_t.Size = New System.Drawing.Size(232, 219)
        Me.edi_t.Text = "Edit"
        '
        'edit_panel
        '
        Me.edit_panel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.edit_panel.Controls.Add(Me.ubut2)
        Me.edit_panel.Controls.Add(Me.ubut)
        Me.edit_panel.Controls.Add(Me.abg2)
        Me.edit_panel.Controls.Add(Me.abg)
        Me.edit_panel.Controls.Add(Me.aby2)
        Me.edit_panel.Controls.Add(Me.aby)
        Me.edit_panel.Controls.Add(Me.ppan)
        Me.edit_panel.Controls.Add(Me.num_pan)
        Me.edit_panel.Controls.Add(Me.pa_but)
        Me.edit_panel.Controls.Add(Me.xy_pana)
        Me.edit_panel.Controls.Add(Me.Button48)
        Me.edit_panel.Controls.Add(Me.gen_panel)
        Me.edit_panel.Controls.Add(Me.name_panel)
        Me.edit_panel.Controls.Add(Me.sup_panel)
        Me.edit_panel.Controls.Add(Me.nxt_but)
        Me.edit_panel.Controls.Add(Me.typ_combo)
        Me.edit_panel.Controls.Add(Me.tag_tb)
        Me.edit_panel.Controls.Add(Me.Label16)
        Me.edit_panel.Controls.Add(Me.Label12)
        Me.edit_panel.Controls.Add(Me.dis_cb)
        Me.edit_panel.Location = New System.Drawing.Point(0, 0)
        Me.edit_panel.Name = "edit_panel"
        Me.edit_panel.Size = New System.Drawing.Size(217, 1667)
        '
        'ubut2
        '
        Me.ubut2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ubut2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ubut2.ForeColor = System.Drawing.SystemColors.Highlight
        Me.ubut2.Location = New System.Drawing.Point(43, 1382)
        Me.ubut2.Name = "ubut2"
        Me.ubut2.Size = New System.Drawing.Size(12, 12)
        Me.ubut2.TabIndex = 380
        '
        'ubut
        '
        Me.ubut.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ubut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ubut.ForeColor = System.Drawing.SystemColors.Highlight
        Me.ubut.Location = New System.Drawing.Point(138, 1387)
        Me.ubut.Name = "ubut"
        Me.ubut.Size = New System.Drawing.Size(12, 12)
        Me.ubut.TabIndex = 369
        '
        'abg2
        '
        Me.abg2.BackColor = System.Drawing.Color.Green
        Me.abg2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.abg2.Location = New System.Drawing.Point(15, 1382)
        Me.abg2.Name = "abg2"
        Me.abg2.Size = New System.Drawing.Size(12, 12)
        Me.abg2.TabIndex = 378
        '
        'abg
        '
        Me.abg.BackColor = System.Drawing.Color.Green
        Me.abg.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.abg.Location = New System.Drawing.Point(110, 1387)
        Me.abg.Name = "abg"
        Me.abg.Size = New System.Drawing.Size(12, 12)
        Me.abg.TabIndex = 367
        '
        'aby2
        '
        Me.aby2.BackColor = System.Drawing.Color.Yellow
        Me.aby2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.aby2.Location = New System.Drawing.Point(15, 1396)
        Me.aby2.Name = "aby2"
        Me.aby2.Size = New System.Drawing.Size(12, 12)
        Me.aby2.TabIndex = 379
        '
        'aby
        '
        Me.aby.BackColor = System.Drawing.Color.Yellow
        Me.aby.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.aby.Location = New System.Drawing.Point(110, 1401)
        Me.aby.Name = "aby"
        Me.aby.Size = New System.Drawing.Size(12, 12)
        Me.aby.TabIndex = 368
        '
        'ppan
        '
        Me.ppan.BackColor = System.Drawing.Color.Green
        Me.ppan.Controls.Add(Me.Button44)
        Me.ppan.Controls.Add(Me.Button43)
        Me.ppan.Controls.Add(Me.Button42)
        Me.ppan.Controls.Add(Me.pp_tb4)
        Me.ppan.Controls.Add(Me.Button39)
        Me.ppan.Controls.Add(Me.pp_tb3)
        Me.ppan.Controls.Add(Me.Button38)
        Me.ppan.Controls.Add(Me.pp_tb2)
        Me.ppan.Controls.Add(Me.pp_b1)
        Me.ppan.Controls.Add(Me.pp_tb1)
        Me.ppan.Controls.Add(Me.Label29)
        Me.ppan.Location = New System.Drawing.Point(15, 1425)
        Me.ppan.Name = "ppan"
        Me.ppan.Size = New System.Drawing.Size(76, 110)
        Me.ppan.Visible = False
        '
        'Button44
        '
        Me.Button44.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button44.Location = New System.Drawing.Point(42, 93)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(32, 14)
        Me.Button44.TabIndex = 9
        Me.Button44.Text = "Hide"
        '
        'Button43
        '
        Me.Button43.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button43.Location = New System.Drawing.Point(2, 93)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(37, 14)
        Me.Button43.TabIndex = 8
        Me.Button43.Text = "Clear"
        '
        'Button42
        '
        Me.Button42.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button42.Location = New System.Drawing.Point(58, 73)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(16, 17)
        Me.Button42.TabIndex = 7
        Me.Button42.Text = "P"
        '
        'pp_tb4
        '
        Me.pp_tb4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.pp_tb4.Location = New System.Drawing.Point(2, 72)
        Me.pp_tb4.MaxLength = 30
        Me.pp_tb4.Name = "pp_tb4"
        Me.pp_tb4.Size = New System.Drawing.Size(56, 19)
        Me.pp_tb4.TabIndex = 6
        '
        'Button39
        '
        Me.Button39.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button39.Location = New System.Drawing.Point(58, 53)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(16, 17)
        Me.Button39.TabIndex = 5
        Me.Button39.Text = "P"
        '
        'pp_tb3
        '
        Me.pp_tb3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.pp_tb3.Location = New System.Drawing.Point(2, 52)
        Me.pp_tb3.MaxLength = 30
        Me.pp_tb3.Name = "pp_tb3"
        Me.pp_tb3.Size = New System.Drawing.Size(56, 19)
        Me.pp_tb3.TabIndex = 4
        '
        'Button38
        '
        Me.Button38.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button38.Location = New System.Drawing.Point(58, 33)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(16, 17)
        Me.Button38.TabIndex = 3
        Me.Button38.Text = "P"
        '
        'pp_tb2
        '
        Me.pp_tb2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.pp_tb2.Location = New System.Drawing.Point(2, 32)
        Me.pp_tb2.MaxLength = 30
        Me.pp_tb2.Name = "pp_tb2"
        Me.pp_tb2.Size = New System.Drawing.Size(56, 19)
        Me.pp_tb2.TabIndex = 2
        '
        'pp_b1
        '
        Me.pp_b1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.pp_b1.Location = New System.Drawing.Point(58, 13)
        Me.pp_b1.Name = "pp_b1"
        Me.pp_b1.Size = New System.Drawing.Size(16, 17)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

#End Region

End Class
