Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        '
        'pp_b1
        '
        Me.pp_b1.TabIndex = 1
        Me.pp_b1.Text = "P"
        '
        'pp_tb1
        '
        Me.pp_tb1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.pp_tb1.Location = New System.Drawing.Point(2, 12)
        Me.pp_tb1.MaxLength = 30
        Me.pp_tb1.Name = "pp_tb1"
        Me.pp_tb1.Size = New System.Drawing.Size(56, 19)
        Me.pp_tb1.TabIndex = 0
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Green
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Italic)
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(2, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(71, 18)
        Me.Label29.Text = "Number Store"
        '
        'num_pan
        '
        Me.num_pan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.num_pan.Controls.Add(Me.Button13)
        Me.num_pan.Controls.Add(Me.Button1)
        Me.num_pan.Controls.Add(Me.Button12)
        Me.num_pan.Controls.Add(Me.Button11)
        Me.num_pan.Controls.Add(Me.Button10)
        Me.num_pan.Controls.Add(Me.Button9)
        Me.num_pan.Controls.Add(Me.Button8)
        Me.num_pan.Controls.Add(Me.Button7)
        Me.num_pan.Controls.Add(Me.Button6)
        Me.num_pan.Controls.Add(Me.Button5)
        Me.num_pan.Controls.Add(Me.Button4)
        Me.num_pan.Controls.Add(Me.Button3)
        Me.num_pan.Controls.Add(Me.Button15)
        Me.num_pan.Location = New System.Drawing.Point(172, 1424)
        Me.num_pan.Name = "num_pan"
        Me.num_pan.Size = New System.Drawing.Size(20, 198)
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.White
        Me.Button13.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button13.Location = New System.Drawing.Point(1, 181)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(17, 16)
        Me.Button13.TabIndex = 13
        Me.Button13.Text = "C"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button1.Location = New System.Drawing.Point(1, 166)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(17, 16)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "<"
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.White
        Me.Button12.Location = New System.Drawing.Point(1, 151)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(17, 16)
        Me.Button12.TabIndex = 11
        Me.Button12.Text = "."
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.White
        Me.Button11.Location = New System.Drawing.Point(1, 136)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(17, 16)
        Me.Button11.TabIndex = 10
        Me.Button11.Text = "0"
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.White
        Me.Button10.Location = New System.Drawing.Point(1, 121)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(17, 16)
        Me.Button10.TabIndex = 9
        Me.Button10.Text = "9"
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.White
        Me.Button9.Location = New System.Drawing.Point(1, 106)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(17, 16)
        Me.Button9.TabIndex = 8
        Me.Button9.Text = "8"
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.White
        Me.Button8.Location = New System.Drawing.Point(1, 91)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(17, 16)
        Me.Button8.TabIndex = 7
        Me.Button8.Text = "7"
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.White
        Me.Button7.Location = New System.Drawing.Point(1, 76)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(17, 16)
        Me.Button7.TabIndex = 6
        Me.Button7.Text = "6"
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.White
        Me.Button6.Location = New System.Drawing.Point(1, 61)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(17, 16)
        Me.Button6.TabIndex = 5
        Me.Button6.Text = "5"
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.White
        Me.Button5.Location = New System.Drawing.Point(1, 46)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(17, 16)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "4"
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.White
        Me.Button4.Location = New System.Drawing.Point(1, 31)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(17, 16)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "3"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.White
        Me.Button3.Location = New System.Drawing.Point(1, 16)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(17, 16)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "2"
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.White
        Me.Button15.Location = New System.Drawing.Point(1, 1)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(17, 16)
        Me.Button15.TabIndex = 1
        Me.Button15.Text = "1"
        '
        'pa_but
        '
        Me.pa_but.BackColor = System.Drawing.Color.ForestGreen
        Me.pa_but.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.pa_but.ForeColor = System.Drawing.Color.White
        Me.pa_but.Location = New System.Drawing.Point(104, 29)
        Me.pa_but.Name = "pa_but"
        Me.pa_but.Size = New System.Drawing.Size(110, 15)
        Me.pa_but.TabIndex = 310
        Me.pa_but.Text = "Paste"
        '
        'xy_pana
        '
        Me.xy_pana.BackColor = System.Drawing.Color.Lavender
        Me.xy_pana.Controls.Add(Me.y_tb)
        Me.xy_pana.Controls.Add(Me.x_tb)
        Me.xy_pana.Controls.Add(Me.mxy_combo)
        Me.xy_pana.Controls.Add(Me.y_lab)
        Me.xy_pana.Controls.Add(Me.Label13)
        Me.xy_pana.Controls.Add(Me.x_lab)
        Me.xy_pana.Controls.Add(Me.plot_but)
        Me.xy_pana.Controls.Add(Me.plot_but2)
        Me.xy_pana.Location = New System.Drawing.Point(-1, 1258)
        Me.xy_pana.Name = "xy_pana"
        Me.xy_pana.Size = New System.Drawing.Size(219, 78)
        '
        'y_tb
        '
        Me.y_tb.Location = New System.Drawing.Point(39, 53)
        Me.y_tb.Name = "y_tb"
        Me.y_tb.Size = New System.Drawing.Size(107, 21)
        Me.y_tb.TabIndex = 28
        Me.y_tb.Text = "TextBox2"
        '
        'x_tb
        '
        Me.x_tb.Location = New System.Drawing.Point(39, 29)
        Me.x_tb.Name = "x_tb"
        Me.x_tb.Size = New System.Drawing.Size(107, 21)
        Me.x_tb.TabIndex = 27
        Me.x_tb.Text = "TextBox2"
        '
        'mxy_combo
        '
        Me.mxy_combo.BackColor = System.Drawing.SystemColors.Control
        Me.mxy_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.mxy_combo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mxy_combo.Items.Add("Multiple Objects")
        Me.mxy_combo.Items.Add("Boundary Line")
        Me.mxy_combo.Location = New System.Drawing.Point(98, 4)
        Me.mxy_combo.Name = "mxy_combo"
        Me.mxy_combo.Size = New System.Drawing.Size(113, 22)
        Me.mxy_combo.TabIndex = 310
        '
        'y_lab
        '
        Me.y_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.y_lab.Location = New System.Drawing.Point(-20, 57)
        Me.y_lab.Name = "y_lab"
        Me.y_lab.Size = New System.Drawing.Size(59, 14)
        Me.y_lab.Text = "Y Pos:"
        Me.y_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label13.Location = New System.Drawing.Point(-4, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(102, 18)
        Me.Label13.Text = "Multiple XY Mode:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'x_lab
        '
        Me.x_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.x_lab.Location = New System.Drawing.Point(-21, 33)
        Me.x_lab.Name = "x_lab"
        Me.x_lab.Size = New System.Drawing.Size(59, 16)
        Me.x_lab.Text = "X Pos:"
        Me.x_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'plot_but
        '
        Me.plot_but.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.plot_but.Location = New System.Drawing.Point(148, 31)
        Me.plot_but.Name = "plot_but"
        Me.plot_but.Size = New System.Drawing.Size(68, 19)
        Me.plot_but.TabIndex = 77
        Me.plot_but.Text = "Plot Single"
        '
        'plot_but2
        '
        Me.plot_but2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.plot_but2.Location = New System.Drawing.Point(148, 53)
        Me.plot_but2.Name = "plot_but2"
        Me.plot_but2.Size = New System.Drawing.Size(68, 19)
        Me.plot_but2.TabIndex = 282
        Me.plot_but2.Text = "Plot Multiple"
        '
        'Button48
        '
        Me.Button48.BackColor = System.Drawing.Color.Yellow
        Me.Button48.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button48.Location = New System.Drawing.Point(132, 5)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(18, 16)
        Me.Button48.TabIndex = 312
        Me.Button48.Text = "Z"
        '
        'gen_panel
        '
        Me.gen_panel.BackColor = System.Drawing.Color.Lavender
        Me.gen_panel.Controls.Add(Me.lwr_panal)
        Me.gen_panel.Controls.Add(Me.dia_panel)
        Me.gen_panel.Controls.Add(Me.uhhbut)
        Me.gen_panel.Controls.Add(Me.u5c)
        Me.gen_panel.Controls.Add(Me.u5l)
        Me.gen_panel.Controls.Add(Me.u4c)
        Me.gen_panel.Controls.Add(Me.u4l)
        Me.gen_panel.Controls.Add(Me.u3c)
        Me.gen_panel.Controls.Add(Me.u3l)
        Me.gen_panel.Controls.Add(Me.u2c)
        Me.gen_panel.Controls.Add(Me.nesenw_panel)
        Me.gen_panel.Controls.Add(Me.nesw_panel)
        Me.gen_panel.Controls.Add(Me.u2l)
        Me.gen_panel.Controls.Add(Me.u1c)
        Me.gen_panel.Controls.Add(Me.u1l)
        Me.gen_panel.Controls.Add(Me.phbut)
        Me.gen_panel.Controls.Add(Me.uhgt_but)
        Me.gen_panel.Controls.Add(Me.cat_combo)
        Me.gen_panel.Controls.Add(Me.den_combo)
        Me.gen_panel.Controls.Add(Me.exp_combo)
        Me.gen_panel.Controls.Add(Me.br_combo)
        Me.gen_panel.Controls.Add(Me.tpo_tb)
        Me.gen_panel.Controls.Add(Me.hgt_combo)
        Me.gen_panel.Controls.Add(Me.pc_combo)
        Me.gen_panel.Controls.Add(Me.age_combo)
        Me.gen_panel.Controls.Add(Me.uhgt_combo)
        Me.gen_panel.Controls.Add(Me.tpo_lab)
        Me.gen_panel.Controls.Add(Me.le_lab)
        Me.gen_panel.Controls.Add(Me.den_lab)
        Me.gen_panel.Controls.Add(Me.hgt_lab)
        Me.gen_panel.Controls.Add(Me.pc_lab)
        Me.gen_panel.Controls.Add(Me.cat_lab)
        Me.gen_panel.Controls.Add(Me.br_lab)
        Me.gen_panel.Controls.Add(Me.uh_lab)
        Me.gen_panel.Controls.Add(Me.age_lab)
        Me.gen_panel.Location = New System.Drawing.Point(0, 174)
        Me.gen_panel.Name = "gen_panel"
        Me.gen_panel.Size = New System.Drawing.Size(217, 870)
        '
        'lwr_panal
        '
        Me.lwr_panal.BackColor = System.Drawing.Color.Transparent
        Me.lwr_panal.Controls.Add(Me.fsbd_combo)
        Me.lwr_panal.Controls.Add(Me.fsb_lab)
        Me.lwr_panal.Controls.Add(Me.fsbbut)
        Me.lwr_panal.Controls.Add(Me.fsb_combo)
        Me.lwr_panal.Controls.Add(Me.lhgt_combo)
        Me.lwr_panal.Controls.Add(Me.l_lab)
        Me.lwr_panal.Controls.Add(Me.lhbut)
        Me.lwr_panal.Location = New System.Drawing.Point(0, 28)
        Me.lwr_panal.Name = "lwr_panal"
        Me.lwr_panal.Size = New System.Drawing.Size(190, 53)
        '
        'fsbd_combo
        '
        Me.fsbd_combo.BackColor = System.Drawing.Color.White
        Me.fsbd_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.fsbd_combo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.fsbd_combo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fsbd_combo.Items.Add("0")
        Me.fsbd_combo.Items.Add("0.5")
        Me.fsbd_combo.Items.Add("1")
        Me.fsbd_combo.Items.Add("2")
        Me.fsbd_combo.Items.Add("3")
        Me.fsbd_combo.Items.Add("4")
        Me.fsbd_combo.Items.Add("5")
        Me.fsbd_combo.Items.Add("6")
        Me.fsbd_combo.Items.Add("7")
        Me.fsbd_combo.Items.Add("8")
        Me.fsbd_combo.Items.Add("9")
        Me.fsbd_combo.Items.Add("10")
        Me.fsbd_combo.Items.Add("11")
        Me.fsbd_combo.Items.Add("12")
        Me.fsbd_combo.Items.Add("13")
        Me.fsbd_combo.Items.Add("14")
        Me.fsbd_combo.Items.Add("15")
        Me.fsbd_combo.Location = New System.Drawing.Point(134, 28)
        Me.fsbd_combo.Name = "fsbd_combo"
        Me.fsbd_combo.Size = New System.Drawing.Size(45, 24)
        Me.fsbd_combo.TabIndex = 474
        '
        'fsb_lab
        '
        Me.fsb_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.fsb_lab.Location = New System.Drawing.Point(-12, 31)
        Me.fsb_lab.Name = "fsb_lab"
        Me.fsb_lab.Size = New System.Drawing.Size(73, 15)
        Me.fsb_lab.Text = "FSB Hgt"
        Me.fsb_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fsbbut
        '
        Me.fsbbut.BackColor = System.Drawing.SystemColors.ControlLight
        Me.fsbbut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.fsbbut.Location = New System.Drawing.Point(117, 28)
        Me.fsbbut.Name = "fsbbut"
        Me.fsbbut.Size = New System.Drawing.Size(14, 22)
        Me.fsbbut.TabIndex = 472
        Me.fsbbut.Text = "+"
        '
        'fsb_combo
        '
        Me.fsb_combo.BackColor = System.Drawing.Color.White
        Me.fsb_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.fsb_combo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.fsb_combo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fsb_combo.Items.Add("0")
        Me.fsb_combo.Items.Add("0.5")
        Me.fsb_combo.Items.Add("1")
        Me.fsb_combo.Items.Add("2")
        Me.fsb_combo.Items.Add("3")
        Me.fsb_combo.Items.Add("4")
        Me.fsb_combo.Items.Add("5")
        Me.fsb_combo.Items.Add("6")
        Me.fsb_combo.Items.Add("7")
        Me.fsb_combo.Items.Add("8")
        Me.fsb_combo.Items.Add("9")
        Me.fsb_combo.Items.Add("10")
        Me.fsb_combo.Items.Add("11")
        Me.fsb_combo.Items.Add("12")
        Me.fsb_combo.Items.Add("13")
        Me.fsb_combo.Items.Add("14")
        Me.fsb_combo.Items.Add("15")
        Me.fsb_combo.Location = New System.Drawing.Point(62, 28)
        Me.fsb_combo.Name = "fsb_combo"
        Me.fsb_combo.Size = New System.Drawing.Size(54, 24)
        Me.fsb_combo.TabIndex = 471
        '
        'lhgt_combo
        '
        Me.lhgt_combo.BackColor = System.Drawing.Color.White
        Me.lhgt_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.lhgt_combo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.lhgt_combo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lhgt_combo.Items.Add("0")
        Me.lhgt_combo.Items.Add("0.5")
        Me.lhgt_combo.Items.Add("1")
        Me.lhgt_combo.Items.Add("2")
        Me.lhgt_combo.Items.Add("3")
        Me.lhgt_combo.Items.Add("4")
        Me.lhgt_combo.Items.Add("5")
        Me.lhgt_combo.Items.Add("6")
        Me.lhgt_combo.Items.Add("7")
        Me.lhgt_combo.Items.Add("8")
        Me.lhgt_combo.Items.Add("9")
        Me.lhgt_combo.Items.Add("10")
        Me.lhgt_combo.Items.Add("11")
        Me.lhgt_combo.Items.Add("12")
        Me.lhgt_combo.Items.Add("13")
        Me.lhgt_combo.Items.Add("14")
        Me.lhgt_combo.Items.Add("15")
        Me.lhgt_combo.Location = New System.Drawing.Point(62, 3)
        Me.lhgt_combo.Name = "lhgt_combo"
        Me.lhgt_combo.Size = New System.Drawing.Size(102, 24)
        Me.lhgt_combo.TabIndex = 21
        '
        'l_lab
        '
        Me.l_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.l_lab.Location = New System.Drawing.Point(-12, 6)
        Me.l_lab.Name = "l_lab"
        Me.l_lab.Size = New System.Drawing.Size(73, 15)
        Me.l_lab.Text = "Lwr C/Hgt"
        Me.l_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lhbut
        '
        Me.lhbut.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lhbut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lhbut.Location = New System.Drawing.Point(166, 4)
        Me.lhbut.Name = "lhbut"
        Me.lhbut.Size = New System.Drawing.Size(14, 22)
        Me.lhbut.TabIndex = 406
        Me.lhbut.Text = "+"
        '
        'dia_panel
        '
        Me.dia_panel.BackColor = System.Drawing.Color.LightBlue
        Me.dia_panel.Controls.Add(Me.dia_ur_cb)
        Me.dia_panel.Controls.Add(Me.dabut)
        Me.dia_panel.Controls.Add(Me.ddbut)
        Me.dia_panel.Controls.Add(Me.dia_md_lb)
        Me.dia_panel.Controls.Add(Me.dcbut)
        Me.dia_panel.Controls.Add(Me.dia_ov_cb)
        Me.dia_panel.Controls.Add(Me.dia_total)
        Me.dia_panel.Controls.Add(Me.dia_md_cb)
        Me.dia_panel.Controls.Add(Me.dia_combo)
        Me.dia_panel.Controls.Add(Me.dia_lab)
        Me.dia_panel.Controls.Add(Me.stem_combo)
        Me.dia_panel.Controls.Add(Me.st_lab)
        Me.dia_panel.Location = New System.Drawing.Point(3, 447)
        Me.dia_panel.Name = "dia_panel"
        Me.dia_panel.Size = New System.Drawing.Size(195, 108)
        '
        'dia_ur_cb
        '
        Me.dia_ur_cb.BackColor = System.Drawing.Color.LightBlue
        Me.dia_ur_cb.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.dia_ur_cb.Location = New System.Drawing.Point(150, 29)
        Me.dia_ur_cb.Name = "dia_ur_cb"
        Me.dia_ur_cb.Size = New System.Drawing.Size(49, 16)
        Me.dia_ur_cb.TabIndex = 484
        Me.dia_ur_cb.Text = "UR"
        '
        'dabut
        '
        Me.dabut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.dabut.Location = New System.Drawing.Point(107, 50)
        Me.dabut.Name = "dabut"
        Me.dabut.Size = New System.Drawing.Size(40, 16)
        Me.dabut.TabIndex = 474
        Me.dabut.Text = "Add"
        '
        'ddbut
        '
        Me.ddbut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ddbut.Location = New System.Drawing.Point(107, 67)
        Me.ddbut.Name = "ddbut"
        Me.ddbut.Size = New System.Drawing.Size(40, 16)
        Me.ddbut.TabIndex = 471
        Me.ddbut.Text = "Delete"
        '
        'dia_md_lb
        '
        Me.dia_md_lb.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dia_md_lb.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.dia_md_lb.Items.Add("fsdf")
        Me.dia_md_lb.Items.Add("sdfsdf")
        Me.dia_md_lb.Items.Add("dsfsdf")
        Me.dia_md_lb.Items.Add("sdfsdf")
        Me.dia_md_lb.Location = New System.Drawing.Point(40, 49)
        Me.dia_md_lb.Name = "dia_md_lb"
        Me.dia_md_lb.Size = New System.Drawing.Size(59, 54)
        Me.dia_md_lb.TabIndex = 472
        '
        'dcbut
        '
        Me.dcbut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.dcbut.Location = New System.Drawing.Point(107, 84)
        Me.dcbut.Name = "dcbut"
        Me.dcbut.Size = New System.Drawing.Size(40, 16)
        Me.dcbut.TabIndex = 477
        Me.dcbut.Text = "Clear"
        '
        'dia_ov_cb
        '
        Me.dia_ov_cb.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.dia_ov_cb.Location = New System.Drawing.Point(101, 28)
        Me.dia_ov_cb.Name = "dia_ov_cb"
        Me.dia_ov_cb.Size = New System.Drawing.Size(66, 16)
        Me.dia_ov_cb.TabIndex = 480
        Me.dia_ov_cb.Text = "OvR"
        '
        'dia_total
        '
        Me.dia_total.BackColor = System.Drawing.Color.Azure
        Me.dia_total.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.dia_total.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.dia_total.Location = New System.Drawing.Point(144, 3)
        Me.dia_total.Name = "dia_total"
        Me.dia_total.Size = New System.Drawing.Size(50, 20)
        Me.dia_total.Text = "ggg"
        Me.dia_total.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dia_md_cb
        '
        Me.dia_md_cb.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.dia_md_cb.Location = New System.Drawing.Point(101, 4)
        Me.dia_md_cb.Name = "dia_md_cb"
        Me.dia_md_cb.Size = New System.Drawing.Size(40, 16)
        Me.dia_md_cb.TabIndex = 469
        Me.dia_md_cb.Text = "M"
        '
        'dia_combo
        '
        Me.dia_combo.BackColor = System.Drawing.Color.White
        Me.dia_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.dia_combo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.dia_combo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dia_combo.Items.Add("150")
        Me.dia_combo.Items.Add("160")
        Me.dia_combo.Items.Add("170")
        Me.dia_combo.Items.Add("180")
        Me.dia_combo.Items.Add("190")
        Me.dia_combo.Items.Add("200")
        Me.dia_combo.Items.Add("220")
        Me.dia_combo.Items.Add("230")
        Me.dia_combo.Items.Add("240")
        Me.dia_combo.Items.Add("250")
        Me.dia_combo.Items.Add("260")
        Me.dia_combo.Items.Add("270")
        Me.dia_combo.Items.Add("280")
        Me.dia_combo.Items.Add("290")
        Me.dia_combo.Items.Add("300")
        Me.dia_combo.Items.Add("325")
        Me.dia_combo.Items.Add("350")
        Me.dia_combo.Items.Add("375")
        Me.dia_combo.Items.Add("400")
        Me.dia_combo.Items.Add("450")
        Me.dia_combo.Items.Add("500")
        Me.dia_combo.Items.Add("600")
        Me.dia_combo.Items.Add("700")
        Me.dia_combo.Items.Add("800")
        Me.dia_combo.Items.Add("900")
        Me.dia_combo.Items.Add("1000")
        Me.dia_combo.Items.Add("1100")
        Me.dia_combo.Items.Add("1200")
        Me.dia_combo.Items.Add("1300")
        Me.dia_combo.Items.Add("1400")
        Me.dia_combo.Items.Add("1500")
        Me.dia_combo.Location = New System.Drawing.Point(40, 2)
        Me.dia_combo.Name = "dia_combo"
        Me.dia_combo.Size = New System.Drawing.Size(58, 24)
        Me.dia_combo.TabIndex = 9
        '
        'dia_lab
        '
        Me.dia_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.dia_lab.Location = New System.Drawing.Point(-16, 7)
        Me.dia_lab.Name = "dia_lab"
        Me.dia_lab.Size = New System.Drawing.Size(56, 15)
        Me.dia_lab.Text = "Diam"
        Me.dia_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'stem_combo
        '
        Me.stem_combo.BackColor = System.Drawing.Color.White
        Me.stem_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.stem_combo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.stem_combo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stem_combo.Location = New System.Drawing.Point(40, 26)
        Me.stem_combo.Name = "stem_combo"
        Me.stem_combo.Size = New System.Drawing.Size(58, 24)
        Me.stem_combo.TabIndex = 16
        '
        'st_lab
        '
        Me.st_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.st_lab.Location = New System.Drawing.Point(-2, 31)
        Me.st_lab.Name = "st_lab"
        Me.st_lab.Size = New System.Drawing.Size(42, 15)
        Me.st_lab.Text = "Stems"
        Me.st_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'uhhbut
        '
        Me.uhhbut.BackColor = System.Drawing.SystemColors.ControlLight
        Me.uhhbut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.uhhbut.Location = New System.Drawing.Point(166, 114)
        Me.uhhbut.Name = "uhhbut"
        Me.uhhbut.Size = New System.Drawing.Size(14, 22)
        Me.uhhbut.TabIndex = 452
        Me.uhhbut.Text = "+"
        '
        'u5c
        '
        Me.u5c.BackColor = System.Drawing.Color.White
        Me.u5c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.u5c.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.u5c.ForeColor = System.Drawing.SystemColors.ControlText
        Me.u5c.Location = New System.Drawing.Point(62, 419)
        Me.u5c.Name = "u5c"
        Me.u5c.Size = New System.Drawing.Size(116, 24)
        Me.u5c.TabIndex = 432
        '
        'u5l
        '
        Me.u5l.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.u5l.Location = New System.Drawing.Point(-8, 423)
        Me.u5l.Name = "u5l"
        Me.u5l.Size = New System.Drawing.Size(69, 17)
        Me.u5l.Text = "u5"
        Me.u5l.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'u4c
        '
        Me.u4c.BackColor = System.Drawing.Color.White
        Me.u4c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.u4c.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.u4c.ForeColor = System.Drawing.SystemColors.ControlText
        Me.u4c.Location = New System.Drawing.Point(62, 394)
        Me.u4c.Name = "u4c"
        Me.u4c.Size = New System.Drawing.Size(116, 24)
        Me.u4c.TabIndex = 429
        '
        'u4l
        '
        Me.u4l.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.u4l.Location = New System.Drawing.Point(-8, 398)
        Me.u4l.Name = "u4l"
        Me.u4l.Size = New System.Drawing.Size(69, 17)
        Me.u4l.Text = "u4"
        Me.u4l.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'u3c
        '
        Me.u3c.BackColor = System.Drawing.Color.White
        Me.u3c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.u3c.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.u3c.ForeColor = System.Drawing.SystemColors.ControlText
        Me.u3c.Location = New System.Drawing.Point(62, 369)
        Me.u3c.Name = "u3c"
        Me.u3c.Size = New System.Drawing.Size(116, 24)
        Me.u3c.TabIndex = 426
        '
        'u3l
        '
        Me.u3l.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.u3l.Location = New System.Drawing.Point(-8, 373)
        Me.u3l.Name = "u3l"
        Me.u3l.Size = New System.Drawing.Size(69, 17)
        Me.u3l.Text = "u3"
        Me.u3l.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'u2c
        '
        Me.u2c.BackColor = System.Drawing.Color.White
        Me.u2c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.u2c.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.u2c.ForeColor = System.Drawing.SystemColors.ControlText
        Me.u2c.Location = New System.Drawing.Point(62, 344)
        Me.u2c.Name = "u2c"
        Me.u2c.Size = New System.Drawing.Size(116, 24)
        Me.u2c.TabIndex = 423
        '
        'nesenw_panel
        '
        Me.nesenw_panel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.nesenw_panel.Controls.Add(Me.Button52)
        Me.nesenw_panel.Controls.Add(Me.Button45)
        Me.nesenw_panel.Controls.Add(Me.use_com)
        Me.nesenw_panel.Controls.Add(Me.ne_combo)
        Me.nesenw_panel.Controls.Add(Me.nw_combo)
        Me.nesenw_panel.Controls.Add(Me.unw_com)
        Me.nesenw_panel.Controls.Add(Me.une_com)
        Me.nesenw_panel.Controls.Add(Me.use_lab)
        Me.nesenw_panel.Controls.Add(Me.unw_lab)
        Me.nesenw_panel.Controls.Add(Me.une_lab)
        Me.nesenw_panel.Controls.Add(Me.ne_lab)
        Me.nesenw_panel.Controls.Add(Me.se_combo)
        Me.nesenw_panel.Controls.Add(Me.nw_lab)
        Me.nesenw_panel.Controls.Add(Me.mult_com2)
        Me.nesenw_panel.Controls.Add(Me.se_lab)
        Me.nesenw_panel.Controls.Add(Me.Label11)
        Me.nesenw_panel.Controls.Add(Me.sw_lab)
        Me.nesenw_panel.Controls.Add(Me.sw_combo)
        Me.nesenw_panel.Controls.Add(Me.usw_com)
        Me.nesenw_panel.Controls.Add(Me.usw_lab)
        Me.nesenw_panel.Location = New System.Drawing.Point(3, 723)
        Me.nesenw_panel.Name = "nesenw_panel"
        Me.nesenw_panel.Size = New System.Drawing.Size(195, 140)
        '
        'Button52
        '
        Me.Button52.BackColor = System.Drawing.Color.Yellow
        Me.Button52.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button52.Location = New System.Drawing.Point(3, 18)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(12, 12)
        Me.Button52.TabIndex = 366
        '
        'Button45
        '
        Me.Button45.BackColor = System.Drawing.Color.Green
        Me.Button45.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button45.Location = New System.Drawing.Point(3, 3)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(12, 12)
        Me.Button45.TabIndex = 312
        '
        'use_com
        '
        Me.use_com.BackColor = System.Drawing.Color.White
        Me.use_com.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.use_com.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.use_com.ForeColor = System.Drawing.SystemColors.ControlText
        Me.use_com.Items.Add("0")
        Me.use_com.Items.Add("1")
        Me.use_com.Items.Add("2")
        Me.use_com.Items.Add("3")
        Me.use_com.Items.Add("4")
        Me.use_com.Items.Add("5")
        Me.use_com.Items.Add("6")
        Me.use_com.Items.Add("7")
        Me.use_com.Items.Add("8")
        Me.use_com.Items.Add("9")
        Me.use_com.Items.Add("10")
        Me.use_com.Items.Add("11")
        Me.use_com.Items.Add("12")
        Me.use_com.Items.Add("13")
        Me.use_com.Items.Add("14")
        Me.use_com.Items.Add("15")
        Me.use_com.Items.Add("16")
        Me.use_com.Items.Add("17")
        Me.use_com.Items.Add("18")
        Me.use_com.Items.Add("19")
        Me.use_com.Items.Add("20")
        Me.use_com.Location = New System.Drawing.Point(138, 87)
        Me.use_com.Name = "use_com"
        Me.use_com.Size = New System.Drawing.Size(50, 24)
        Me.use_com.TabIndex = 207
        '
        'ne_combo
        '
        Me.ne_combo.BackColor = System.Drawing.Color.White
        Me.ne_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.ne_combo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.ne_combo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ne_combo.Items.Add("0")
        Me.ne_combo.Items.Add("1")
        Me.ne_combo.Items.Add("2")
        Me.ne_combo.Items.Add("3")
        Me.ne_combo.Items.Add("4")
        Me.ne_combo.Items.Add("5")
        Me.ne_combo.Items.Add("6")
        Me.ne_combo.Items.Add("7")
        Me.ne_combo.Items.Add("8")
        Me.ne_combo.Items.Add("9")
        Me.ne_combo.Items.Add("10")
        Me.ne_combo.Items.Add("11")
        Me.ne_combo.Items.Add("12")
        Me.ne_combo.Items.Add("13")
        Me.ne_combo.Items.Add("14")
        Me.ne_combo.Items.Add("15")
        Me.ne_combo.Items.Add("16")
        Me.ne_combo.Items.Add("17")
        Me.ne_combo.Items.Add("18")
        Me.ne_combo.Items.Add("19")
        Me.ne_combo.Items.Add("20")
        Me.ne_combo.Location = New System.Drawing.Point(47, 37)
        Me.ne_combo.Name = "ne_combo"
        Me.ne_combo.Size = New System.Drawing.Size(50, 24)
        Me.ne_combo.TabIndex = 17
        '
        'nw_combo
        '
        Me.nw_combo.BackColor = System.Drawing.Color.White
        Me.nw_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.nw_combo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.nw_combo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nw_combo.Items.Add("0")
        Me.nw_combo.Items.Add("1")
        Me.nw_combo.Items.Add("2")
        Me.nw_combo.Items.Add("3")
        Me.nw_combo.Items.Add("4")
        Me.nw_combo.Items.Add("5")
        Me.nw_combo.Items.Add("6")
        Me.nw_combo.Items.Add("7")
        Me.nw_combo.Items.Add("8")
        Me.nw_combo.Items.Add("9")
        Me.nw_combo.Items.Add("10")
        Me.nw_combo.Items.Add("11")
        Me.nw_combo.Items.Add("12")
        Me.nw_combo.Items.Add("13")
        Me.nw_combo.Items.Add("14")
        Me.nw_combo.Items.Add("15")
        Me.nw_combo.Items.Add("16")
        Me.nw_combo.Items.Add("17")
        Me.nw_combo.Items.Add("18")
        Me.nw_combo.Items.Add("19")
        Me.nw_combo.Items.Add("20")
        Me.nw_combo.Location = New System.Drawing.Point(47, 62)
        Me.nw_combo.Name = "nw_combo"
        Me.nw_combo.Size = New System.Drawing.Size(50, 24)
        Me.nw_combo.TabIndex = 18
        '
        'unw_com
        '
        Me.unw_com.BackColor = System.Drawing.Color.White
        Me.unw_com.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.unw_com.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.unw_com.ForeColor = System.Drawing.SystemColors.ControlText
        Me.unw_com.Items.Add("0")
        Me.unw_com.Items.Add("1")
        Me.unw_com.Items.Add("2")
        Me.unw_com.Items.Add("3")
        Me.unw_com.Items.Add("4")
        Me.unw_com.Items.Add("5")
        Me.unw_com.Items.Add("6")
        Me.unw_com.Items.Add("7")
        Me.unw_com.Items.Add("8")
        Me.unw_com.Items.Add("9")
        Me.unw_com.Items.Add("10")
        Me.unw_com.Items.Add("11")
        Me.unw_com.Items.Add("12")
        Me.unw_com.Items.Add("13")
        Me.unw_com.Items.Add("14")
        Me.unw_com.Items.Add("15")
        Me.unw_com.Items.Add("16")
        Me.unw_com.Items.Add("17")
        Me.unw_com.Items.Add("18")
        Me.unw_com.Items.Add("19")
        Me.unw_com.Items.Add("20")
        Me.unw_com.Location = New System.Drawing.Point(138, 62)
        Me.unw_com.Name = "unw_com"
        Me.unw_com.Size = New System.Drawing.Size(50, 24)
        Me.unw_com.TabIndex = 206
        '
        'une_com
        '
        Me.une_com.BackColor = System.Drawing.Color.White
        Me.une_com.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.une_com.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.une_com.ForeColor = System.Drawing.SystemColors.ControlText
        Me.une_com.Items.Add("0")
        Me.une_com.Items.Add("1")
        Me.une_com.Items.Add("2")
        Me.une_com.Items.Add("3")
        Me.une_com.Items.Add("4")
        Me.une_com.Items.Add("5")
        Me.une_com.Items.Add("6")
        Me.une_com.Items.Add("7")
        Me.une_com.Items.Add("8")
        Me.une_com.Items.Add("9")
        Me.une_com.Items.Add("10")
        Me.une_com.Items.Add("11")
        Me.une_com.Items.Add("12")
        Me.une_com.Items.Add("13")
        Me.une_com.Items.Add("14")
        Me.une_com.Items.Add("15")
        Me.une_com.Items.Add("16")
        Me.une_com.Items.Add("17")
        Me.une_com.Items.Add("18")
        Me.une_com.Items.Add("19")
        Me.une_com.Items.Add("20")
        Me.une_com.Location = New System.Drawing.Point(138, 37)
        Me.une_com.Name = "une_com"
        Me.une_com.Size = New System.Drawing.Size(50, 24)
        Me.une_com.TabIndex = 205
        '
        'use_lab
        '
        Me.use_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.use_lab.Location = New System.Drawing.Point(104, 91)
        Me.use_lab.Name = "use_lab"
        Me.use_lab.Size = New System.Drawing.Size(33, 14)
        Me.use_lab.Text = "U-SE"
        Me.use_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'unw_lab
        '
        Me.unw_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.unw_lab.Location = New System.Drawing.Point(98, 66)
        Me.unw_lab.Name = "unw_lab"
        Me.unw_lab.Size = New System.Drawing.Size(39, 18)
        Me.unw_lab.Text = "U-NW"
        Me.unw_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'une_lab
        '
        Me.une_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.une_lab.Location = New System.Drawing.Point(104, 41)
        Me.une_lab.Name = "une_lab"
        Me.une_lab.Size = New System.Drawing.Size(33, 16)
        Me.une_lab.Text = "U-NE"
        Me.une_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ne_lab
        '
        Me.ne_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ne_lab.Location = New System.Drawing.Point(3, 41)
        Me.ne_lab.Name = "ne_lab"
        Me.ne_lab.Size = New System.Drawing.Size(43, 19)
        Me.ne_lab.Text = "N/East"
        Me.ne_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'se_combo
        '
        Me.se_combo.BackColor = System.Drawing.Color.White
        Me.se_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.se_combo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.se_combo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.se_combo.Items.Add("0")
        Me.se_combo.Items.Add("1")
        Me.se_combo.Items.Add("2")
        Me.se_combo.Items.Add("3")
        Me.se_combo.Items.Add("4")
        Me.se_combo.Items.Add("5")
        Me.se_combo.Items.Add("6")
        Me.se_combo.Items.Add("7")
        Me.se_combo.Items.Add("8")
        Me.se_combo.Items.Add("9")
        Me.se_combo.Items.Add("10")
        Me.se_combo.Items.Add("11")
        Me.se_combo.Items.Add("12")
        Me.se_combo.Items.Add("13")
        Me.se_combo.Items.Add("14")
        Me.se_combo.Items.Add("15")
        Me.se_combo.Items.Add("16")
        Me.se_combo.Items.Add("17")
        Me.se_combo.Items.Add("18")
        Me.se_combo.Items.Add("19")
        Me.se_combo.Items.Add("20")
        Me.se_combo.Location = New System.Drawing.Point(47, 87)
        Me.se_combo.Name = "se_combo"
        Me.se_combo.Size = New System.Drawing.Size(50, 24)
        Me.se_combo.TabIndex = 19
        '
        'nw_lab
        '
        Me.nw_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.nw_lab.Location = New System.Drawing.Point(-4, 65)
        Me.nw_lab.Name = "nw_lab"
        Me.nw_lab.Size = New System.Drawing.Size(49, 18)
        Me.nw_lab.Text = "N/West"
        Me.nw_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'mult_com2
        '
        Me.mult_com2.BackColor = System.Drawing.Color.White
        Me.mult_com2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.mult_com2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mult_com2.Items.Add(" ")
        Me.mult_com2.Items.Add("+1")
        Me.mult_com2.Items.Add("+2")
        Me.mult_com2.Items.Add("+3")
        Me.mult_com2.Items.Add("+4")
        Me.mult_com2.Items.Add("+5")
        Me.mult_com2.Items.Add("+6")
        Me.mult_com2.Items.Add("+7")
        Me.mult_com2.Items.Add("+8")
        Me.mult_com2.Items.Add("+9")
        Me.mult_com2.Items.Add("+10")
        Me.mult_com2.Items.Add("+11")
        Me.mult_com2.Items.Add("+12")
        Me.mult_com2.Location = New System.Drawing.Point(139, 8)
        Me.mult_com2.Name = "mult_com2"
        Me.mult_com2.Size = New System.Drawing.Size(49, 22)
        Me.mult_com2.TabIndex = 279
        '
        'se_lab
        '
        Me.se_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.se_lab.Location = New System.Drawing.Point(5, 92)
        Me.se_lab.Name = "se_lab"
        Me.se_lab.Size = New System.Drawing.Size(39, 15)
        Me.se_lab.Text = "S/East"
        Me.se_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label11.Location = New System.Drawing.Point(32, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(106, 15)
        Me.Label11.Text = "Mod Ult NeNwSeSw"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'sw_lab
        '
        Me.sw_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.sw_lab.Location = New System.Drawing.Point(1, 116)
        Me.sw_lab.Name = "sw_lab"
        Me.sw_lab.Size = New System.Drawing.Size(43, 20)
        Me.sw_lab.Text = "S/West"
        Me.sw_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'sw_combo
        '
        Me.sw_combo.BackColor = System.Drawing.Color.White
        Me.sw_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.sw_combo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.sw_combo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.sw_combo.Items.Add("0")
        Me.sw_combo.Items.Add("1")
        Me.sw_combo.Items.Add("2")
        Me.sw_combo.Items.Add("3")
        Me.sw_combo.Items.Add("4")
        Me.sw_combo.Items.Add("5")
        Me.sw_combo.Items.Add("6")
        Me.sw_combo.Items.Add("7")
        Me.sw_combo.Items.Add("8")
        Me.sw_combo.Items.Add("9")
        Me.sw_combo.Items.Add("10")
        Me.sw_combo.Items.Add("11")
        Me.sw_combo.Items.Add("12")
        Me.sw_combo.Items.Add("13")
        Me.sw_combo.Items.Add("14")
        Me.sw_combo.Items.Add("15")
        Me.sw_combo.Items.Add("16")
        Me.sw_combo.Items.Add("17")
        Me.sw_combo.Items.Add("18")
        Me.sw_combo.Items.Add("19")
        Me.sw_combo.Items.Add("20")
        Me.sw_combo.Location = New System.Drawing.Point(47, 112)
        Me.sw_combo.Name = "sw_combo"
        Me.sw_combo.Size = New System.Drawing.Size(50, 24)
        Me.sw_combo.TabIndex = 20
        '
        'usw_com
        '
        Me.usw_com.BackColor = System.Drawing.Color.White
        Me.usw_com.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.usw_com.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.usw_com.ForeColor = System.Drawing.SystemColors.ControlText
        Me.usw_com.Items.Add("0")
        Me.usw_com.Items.Add("1")
        Me.usw_com.Items.Add("2")
        Me.usw_com.Items.Add("3")
        Me.usw_com.Items.Add("4")
        Me.usw_com.Items.Add("5")
        Me.usw_com.Items.Add("6")
        Me.usw_com.Items.Add("7")
        Me.usw_com.Items.Add("8")
        Me.usw_com.Items.Add("9")
        Me.usw_com.Items.Add("10")
        Me.usw_com.Items.Add("11")
        Me.usw_com.Items.Add("12")
        Me.usw_com.Items.Add("13")
        Me.usw_com.Items.Add("14")
        Me.usw_com.Items.Add("15")
        Me.usw_com.Items.Add("16")
        Me.usw_com.Items.Add("17")
        Me.usw_com.Items.Add("18")
        Me.usw_com.Items.Add("19")
        Me.usw_com.Items.Add("20")
        Me.usw_com.Location = New System.Drawing.Point(138, 112)
        Me.usw_com.Name = "usw_com"
        Me.usw_com.Size = New System.Drawing.Size(50, 24)
        Me.usw_com.TabIndex = 208
        '
        'usw_lab
        '
        Me.usw_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.usw_lab.Location = New System.Drawing.Point(96, 116)
        Me.usw_lab.Name = "usw_lab"
        Me.usw_lab.Size = New System.Drawing.Size(41, 16)
        Me.usw_lab.Text = "U-SW"
        Me.usw_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'nesw_panel
        '
        Me.nesw_panel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.nesw_panel.Controls.Add(Me.Button21)
        Me.nesw_panel.Controls.Add(Me.whbut)
        Me.nesw_panel.Controls.Add(Me.ehbut)
        Me.nesw_panel.Controls.Add(Me.shbut)
        Me.nesw_panel.Controls.Add(Me.nhbut)
        Me.nesw_panel.Controls.Add(Me.Button49)
        Me.nesw_panel.Controls.Add(Me.Button47)
        Me.nesw_panel.Controls.Add(Me.ncb)
        Me.nesw_panel.Controls.Add(Me.w_combo)
        Me.nesw_panel.Controls.Add(Me.n_combo)
        Me.nesw_panel.Controls.Add(Me.ue_com)
        Me.nesw_panel.Controls.Add(Me.e_combo)
        Me.nesw_panel.Controls.Add(Me.s_combo)
        Me.nesw_panel.Controls.Add(Me.us_com)
        Me.nesw_panel.Controls.Add(Me.un_com)
        Me.nesw_panel.Controls.Add(Me.mult_com)
        Me.nesw_panel.Controls.Add(Me.Label10)
        Me.nesw_panel.Controls.Add(Me.un_lab)
        Me.nesw_panel.Controls.Add(Me.n_lab)
        Me.nesw_panel.Controls.Add(Me.w_lab)
        Me.nesw_panel.Controls.Add(Me.e_lab)
        Me.nesw_panel.Controls.Add(Me.s_lab)
        Me.nesw_panel.Controls.Add(Me.uw_com)
        Me.nesw_panel.Controls.Add(Me.us_lab)
        Me.nesw_panel.Controls.Add(Me.ue_lab)
        Me.nesw_panel.Controls.Add(Me.uw_lab)
        Me.nesw_panel.Location = New System.Drawing.Point(3, 597)
        Me.nesw_panel.Name = "nesw_panel"
        Me.nesw_panel.Size = New System.Drawing.Size(195, 120)
        '
        'Button21
        '
        Me.Button21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button21.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button21.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Button21.Location = New System.Drawing.Point(182, 1)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(12, 12)
        Me.Button21.TabIndex = 388
        '
        'whbut
        '
        Me.whbut.BackColor = System.Drawing.SystemColors.ControlLight
        Me.whbut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.whbut.Location = New System.Drawing.Point(84, 96)
        Me.whbut.Name = "whbut"
        Me.whbut.Size = New System.Drawing.Size(16, 22)
        Me.whbut.TabIndex = 378
        Me.whbut.Text = "+"
        '
        'ehbut
        '
        Me.ehbut.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ehbut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ehbut.Location = New System.Drawing.Point(84, 71)
        Me.ehbut.Name = "ehbut"
        Me.ehbut.Size = New System.Drawing.Size(16, 22)
        Me.ehbut.TabIndex = 377
        Me.ehbut.Text = "+"
        '
        'shbut
        '
        Me.shbut.BackColor = System.Drawing.SystemColors.ControlLight
        Me.shbut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.shbut.Location = New System.Drawing.Point(84, 48)
        Me.shbut.Name = "shbut"
        Me.shbut.Size = New System.Drawing.Size(16, 22)
        Me.shbut.TabIndex = 376
        Me.shbut.Text = "+"
        '
        'nhbut
        '
        Me.nhbut.BackColor = System.Drawing.SystemColors.ControlLight
        Me.nhbut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.nhbut.Location = New System.Drawing.Point(84, 23)
        Me.nhbut.Name = "nhbut"
        Me.nhbut.Size = New System.Drawing.Size(16, 22)
        Me.nhbut.TabIndex = 375
        Me.nhbut.Text = "+"
        '
        'Button49
        '
        Me.Button49.BackColor = System.Drawing.Color.Yellow
        Me.Button49.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button49.Location = New System.Drawing.Point(3, 17)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(12, 12)
        Me.Button49.TabIndex = 365
        '
        'Button47
        '
        Me.Button47.BackColor = System.Drawing.Color.Green
        Me.Button47.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button47.Location = New System.Drawing.Point(3, 3)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(12, 12)
        Me.Button47.TabIndex = 355
        '
        'ncb
        '
        Me.ncb.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ncb.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ncb.Location = New System.Drawing.Point(101, 23)
        Me.ncb.Name = "ncb"
        Me.ncb.Size = New System.Drawing.Size(17, 22)
        Me.ncb.TabIndex = 320
        Me.ncb.Text = "D"
        '
        'w_combo
        '
        Me.w_combo.BackColor = System.Drawing.Color.White
        Me.w_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.w_combo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.w_combo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.w_combo.Items.Add("0")
        Me.w_combo.Items.Add("1")
    End Sub

#End Region

End Class
