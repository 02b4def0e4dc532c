Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        '
        'et1
        '
        Me.et1.Items.Add("RPR")
        Me.et1.Items.Add("RPA")
        Me.et1.Items.Add(u1l_defs)
        Me.et1.Items.Add(u2l_defs)
        Me.et1.Items.Add(u3l_defs)
        Me.et1.Items.Add(u4l_defs)
        Me.et1.Items.Add(u5l_defs)
        Me.et1.Items.Add("N-East")
        Me.et1.Items.Add("N-West")
        Me.et1.Items.Add("S-East")
        Me.et1.Items.Add("S-West")
        Me.et1.Items.Add("RPR-Overide")
        Me.et1.Items.Add("U-North")
        Me.et1.Items.Add("U-South")
        Me.et1.Items.Add("U-East")
        Me.et1.Items.Add("U-West")
        Me.et1.Items.Add("U-NE")
        Me.et1.Items.Add("U-NW")
        Me.et1.Items.Add("U-SE")
        Me.et1.Items.Add("U-SW")
        Me.et1.Items.Add("RPR - 2")
        Me.et1.Items.Add("RPA - 2")
        Me.et1.Items.Add("X Position")
        Me.et1.Items.Add("Y Position")
        Me.et1.Items.Add("FSB")
        Me.et1.Location = New System.Drawing.Point(3, 0)
        Me.et1.Name = "et1"
        Me.et1.Size = New System.Drawing.Size(84, 210)
        Me.et1.TabIndex = 0
        '
        'Button14
        '
        Me.Button14.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button14.Location = New System.Drawing.Point(90, 188)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(35, 22)
        Me.Button14.TabIndex = 9
        Me.Button14.Text = "Clear"
        '
        'Button16
        '
        Me.Button16.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button16.Location = New System.Drawing.Point(90, 163)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(35, 22)
        Me.Button16.TabIndex = 8
        Me.Button16.Text = "All >"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.OliveDrab
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(84, 55)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 46)
        Me.Label9.Text = "Set Text Export Order"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button37
        '
        Me.Button37.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button37.Location = New System.Drawing.Point(90, 30)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(35, 22)
        Me.Button37.TabIndex = 5
        Me.Button37.Text = "Down"
        '
        'Button46
        '
        Me.Button46.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button46.Location = New System.Drawing.Point(90, 4)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(35, 22)
        Me.Button46.TabIndex = 4
        Me.Button46.Text = "Up"
        '
        'Button73
        '
        Me.Button73.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button73.Location = New System.Drawing.Point(90, 126)
        Me.Button73.Name = "Button73"
        Me.Button73.Size = New System.Drawing.Size(35, 22)
        Me.Button73.TabIndex = 3
        Me.Button73.Text = "<<"
        '
        'Button74
        '
        Me.Button74.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button74.Location = New System.Drawing.Point(90, 101)
        Me.Button74.Name = "Button74"
        Me.Button74.Size = New System.Drawing.Size(35, 22)
        Me.Button74.TabIndex = 2
        Me.Button74.Text = ">>"
        '
        'Button77
        '
        Me.Button77.BackColor = System.Drawing.Color.Yellow
        Me.Button77.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button77.Location = New System.Drawing.Point(173, 356)
        Me.Button77.Name = "Button77"
        Me.Button77.Size = New System.Drawing.Size(38, 16)
        Me.Button77.TabIndex = 367
        Me.Button77.Text = "Panel"
        '
        'mod_tab
        '
        Me.mod_tab.AutoScroll = True
        Me.mod_tab.Controls.Add(Me.modd_tab)
        Me.mod_tab.Location = New System.Drawing.Point(0, 0)
        Me.mod_tab.Name = "mod_tab"
        Me.mod_tab.Size = New System.Drawing.Size(232, 242)
        Me.mod_tab.Text = "Mod"
        '
        'modd_tab
        '
        Me.modd_tab.Controls.Add(Me.TabPage13)
        Me.modd_tab.Controls.Add(Me.TabPage14)
        Me.modd_tab.Controls.Add(Me.TabPage16)
        Me.modd_tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.modd_tab.Location = New System.Drawing.Point(0, 0)
        Me.modd_tab.Name = "modd_tab"
        Me.modd_tab.SelectedIndex = 0
        Me.modd_tab.Size = New System.Drawing.Size(232, 242)
        Me.modd_tab.TabIndex = 1
        '
        'TabPage13
        '
        Me.TabPage13.AutoScroll = True
        Me.TabPage13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage13.Controls.Add(Me.sana)
        Me.TabPage13.Location = New System.Drawing.Point(0, 0)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Size = New System.Drawing.Size(232, 219)
        Me.TabPage13.Text = "Comments"
        '
        'sana
        '
        Me.sana.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.sana.Controls.Add(Me.mla)
        Me.sana.Controls.Add(Me.ex_pan)
        Me.sana.Controls.Add(Me.cds_lb)
        Me.sana.Controls.Add(Me.comb_pan)
        Me.sana.Location = New System.Drawing.Point(0, 0)
        Me.sana.Name = "sana"
        Me.sana.Size = New System.Drawing.Size(226, 340)
        '
        'mla
        '
        Me.mla.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.mla.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.mla.Location = New System.Drawing.Point(2, 2)
        Me.mla.Name = "mla"
        Me.mla.Size = New System.Drawing.Size(217, 14)
        Me.mla.Text = "Label14"
        Me.mla.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ex_pan
        '
        Me.ex_pan.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ex_pan.Controls.Add(Me.Button64)
        Me.ex_pan.Controls.Add(Me.etb)
        Me.ex_pan.Controls.Add(Me.cba)
        Me.ex_pan.Controls.Add(Me.Button33)
        Me.ex_pan.Location = New System.Drawing.Point(1, 70)
        Me.ex_pan.Name = "ex_pan"
        Me.ex_pan.Size = New System.Drawing.Size(218, 45)
        '
        'Button64
        '
        Me.Button64.BackColor = System.Drawing.Color.Yellow
        Me.Button64.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button64.Location = New System.Drawing.Point(86, 24)
        Me.Button64.Name = "Button64"
        Me.Button64.Size = New System.Drawing.Size(38, 16)
        Me.Button64.TabIndex = 369
        Me.Button64.Text = "Panel"
        '
        'etb
        '
        Me.etb.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.etb.Location = New System.Drawing.Point(0, 3)
        Me.etb.MaxLength = 90
        Me.etb.Name = "etb"
        Me.etb.Size = New System.Drawing.Size(216, 19)
        Me.etb.TabIndex = 12
        Me.etb.Text = "TextBox1"
        '
        'cba
        '
        Me.cba.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.cba.Location = New System.Drawing.Point(0, 25)
        Me.cba.Name = "cba"
        Me.cba.Size = New System.Drawing.Size(64, 15)
        Me.cba.TabIndex = 14
        Me.cba.Text = "Cancel"
        '
        'Button33
        '
        Me.Button33.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button33.Location = New System.Drawing.Point(152, 25)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(64, 15)
        Me.Button33.TabIndex = 13
        Me.Button33.Text = "OK"
        '
        'cds_lb
        '
        Me.cds_lb.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.cds_lb.Location = New System.Drawing.Point(0, 19)
        Me.cds_lb.Name = "cds_lb"
        Me.cds_lb.Size = New System.Drawing.Size(219, 106)
        Me.cds_lb.TabIndex = 4
        '
        'comb_pan
        '
        Me.comb_pan.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.comb_pan.Controls.Add(Me.Button69)
        Me.comb_pan.Controls.Add(Me.exp_but)
        Me.comb_pan.Controls.Add(Me.Button66)
        Me.comb_pan.Controls.Add(Me.Button65)
        Me.comb_pan.Controls.Add(Me.Button63)
        Me.comb_pan.Controls.Add(Me.Button60)
        Me.comb_pan.Controls.Add(Me.Button34)
        Me.comb_pan.Controls.Add(Me.Panel9)
        Me.comb_pan.Controls.Add(Me.Button32)
        Me.comb_pan.Controls.Add(Me.Button31)
        Me.comb_pan.Controls.Add(Me.Button30)
        Me.comb_pan.Controls.Add(Me.Button29)
        Me.comb_pan.Controls.Add(Me.Button25)
        Me.comb_pan.Controls.Add(Me.Button27)
        Me.comb_pan.Location = New System.Drawing.Point(0, 125)
        Me.comb_pan.Name = "comb_pan"
        Me.comb_pan.Size = New System.Drawing.Size(219, 124)
        '
        'Button69
        '
        Me.Button69.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button69.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button69.Location = New System.Drawing.Point(163, 100)
        Me.Button69.Name = "Button69"
        Me.Button69.Size = New System.Drawing.Size(53, 16)
        Me.Button69.TabIndex = 378
        Me.Button69.Text = "Import"
        '
        'exp_but
        '
        Me.exp_but.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.exp_but.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.exp_but.Location = New System.Drawing.Point(86, 100)
        Me.exp_but.Name = "exp_but"
        Me.exp_but.Size = New System.Drawing.Size(67, 16)
        Me.exp_but.TabIndex = 374
        Me.exp_but.Text = "Export"
        '
        'Button66
        '
        Me.Button66.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Button66.Location = New System.Drawing.Point(4, 78)
        Me.Button66.Name = "Button66"
        Me.Button66.Size = New System.Drawing.Size(83, 16)
        Me.Button66.TabIndex = 373
        Me.Button66.Text = "Cancel"
        '
        'Button65
        '
        Me.Button65.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Button65.Location = New System.Drawing.Point(137, 78)
        Me.Button65.Name = "Button65"
        Me.Button65.Size = New System.Drawing.Size(79, 16)
        Me.Button65.TabIndex = 372
        Me.Button65.Text = "OK"
        '
        'Button63
        '
        Me.Button63.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button63.Location = New System.Drawing.Point(99, 1)
        Me.Button63.Name = "Button63"
        Me.Button63.Size = New System.Drawing.Size(37, 15)
        Me.Button63.TabIndex = 370
        Me.Button63.Text = "Copy"
        Me.Button63.Visible = False
        '
        'Button60
        '
        Me.Button60.BackColor = System.Drawing.Color.Yellow
        Me.Button60.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button60.Location = New System.Drawing.Point(93, 78)
        Me.Button60.Name = "Button60"
        Me.Button60.Size = New System.Drawing.Size(38, 16)
        Me.Button60.TabIndex = 368
        Me.Button60.Text = "Panel"
        '
        'Button34
        '
        Me.Button34.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button34.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button34.Location = New System.Drawing.Point(5, 100)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(72, 16)
        Me.Button34.TabIndex = 14
        Me.Button34.Text = "Set Defaults"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel9.Controls.Add(Me.Button41)
        Me.Panel9.Controls.Add(Me.Button40)
        Me.Panel9.Controls.Add(Me.obut)
        Me.Panel9.Controls.Add(Me.cbut)
        Me.Panel9.Controls.Add(Me.sbut)
        Me.Panel9.Controls.Add(Me.rbut)
        Me.Panel9.Controls.Add(Me.gbut)
        Me.Panel9.Location = New System.Drawing.Point(1, 34)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(218, 38)
        '
        'Button41
        '
        Me.Button41.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button41.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button41.Location = New System.Drawing.Point(110, 19)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(106, 15)
        Me.Button41.TabIndex = 12
        Me.Button41.Text = "Recommendations"
        '
        'Button40
        '
        Me.Button40.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button40.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button40.Location = New System.Drawing.Point(3, 19)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(106, 15)
        Me.Button40.TabIndex = 11
        Me.Button40.Text = "Comments"
        '
        'obut
        '
        Me.obut.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.obut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.obut.Location = New System.Drawing.Point(177, 3)
        Me.obut.Name = "obut"
        Me.obut.Size = New System.Drawing.Size(39, 15)
        Me.obut.TabIndex = 10
        Me.obut.Text = "Other"
        '
        'cbut
        '
        Me.cbut.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cbut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.cbut.Location = New System.Drawing.Point(136, 3)
        Me.cbut.Name = "cbut"
        Me.cbut.Size = New System.Drawing.Size(39, 15)
        Me.cbut.TabIndex = 9
        Me.cbut.Text = "Crown"
        '
        'sbut
        '
        Me.sbut.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sbut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.sbut.Location = New System.Drawing.Point(98, 3)
        Me.sbut.Name = "sbut"
        Me.sbut.Size = New System.Drawing.Size(35, 15)
        Me.sbut.TabIndex = 8
        Me.sbut.Text = "Stem"
        '
        'rbut
        '
        Me.rbut.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.rbut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.rbut.Location = New System.Drawing.Point(56, 3)
        Me.rbut.Name = "rbut"
        Me.rbut.Size = New System.Drawing.Size(39, 15)
        Me.rbut.TabIndex = 7
        Me.rbut.Text = "Root"
        '
        'gbut
        '
        Me.gbut.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gbut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.gbut.Location = New System.Drawing.Point(3, 3)
        Me.gbut.Name = "gbut"
        Me.gbut.Size = New System.Drawing.Size(49, 15)
        Me.gbut.TabIndex = 6
        Me.gbut.Text = "General"
        '
        'Button32
        '
        Me.Button32.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button32.Location = New System.Drawing.Point(4, 17)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(119, 15)
        Me.Button32.TabIndex = 11
        Me.Button32.Text = "Add Comment Line"
        '
        'Button31
        '
        Me.Button31.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button31.Location = New System.Drawing.Point(130, 17)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(86, 15)
        Me.Button31.TabIndex = 10
        Me.Button31.Text = "Add Heading"
        '
        'Button30
        '
        Me.Button30.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button30.Location = New System.Drawing.Point(170, 1)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(46, 15)
        Me.Button30.TabIndex = 9
        Me.Button30.Text = "Delete"
        '
        'Button29
        '
        Me.Button29.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button29.Location = New System.Drawing.Point(139, 1)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(28, 15)
        Me.Button29.TabIndex = 8
        Me.Button29.Text = "Edit"
        '
        'Button25
        '
        Me.Button25.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button25.Location = New System.Drawing.Point(34, 1)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(41, 15)
        Me.Button25.TabIndex = 7
        Me.Button25.Text = "Down"
        '
        'Button27
        '
        Me.Button27.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button27.Location = New System.Drawing.Point(4, 1)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(28, 15)
        Me.Button27.TabIndex = 5
        Me.Button27.Text = "Up"
        '
        'TabPage14
        '
        Me.TabPage14.AutoScroll = True
        Me.TabPage14.Controls.Add(Me.Panel3)
        Me.TabPage14.Location = New System.Drawing.Point(0, 0)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Size = New System.Drawing.Size(224, 216)
        Me.TabPage14.Text = "Names"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.pas)
        Me.Panel3.Controls.Add(Me.name_lb)
        Me.Panel3.Location = New System.Drawing.Point(2, 1)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(217, 349)
        '
        'pas
        '
        Me.pas.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pas.Controls.Add(Me.Button83)
        Me.pas.Controls.Add(Me.Button61)
        Me.pas.Controls.Add(Me.Button36)
        Me.pas.Controls.Add(Me.np_c)
        Me.pas.Controls.Add(Me.np_e)
        Me.pas.Controls.Add(Me.np_r)
        Me.pas.Controls.Add(Me.np_a)
        Me.pas.Controls.Add(Me.comm_tb)
        Me.pas.Controls.Add(Me.np_d)
        Me.pas.Controls.Add(Me.lat_tb)
        Me.pas.Controls.Add(Me.Label6)
        Me.pas.Controls.Add(Me.Label5)
        Me.pas.Location = New System.Drawing.Point(0, 106)
        Me.pas.Name = "pas"
        Me.pas.Size = New System.Drawing.Size(217, 139)
        '
        'Button83
        '
        Me.Button83.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button83.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button83.Location = New System.Drawing.Point(89, 120)
        Me.Button83.Name = "Button83"
        Me.Button83.Size = New System.Drawing.Size(45, 16)
        Me.Button83.TabIndex = 372
        Me.Button83.Text = "Import"
        '
        'Button61
        '
        Me.Button61.BackColor = System.Drawing.Color.Yellow
        Me.Button61.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button61.Location = New System.Drawing.Point(3, 101)
        Me.Button61.Name = "Button61"
        Me.Button61.Size = New System.Drawing.Size(38, 16)
        Me.Button61.TabIndex = 369
        Me.Button61.Text = "Panel"
        '
        'Button36
        '
        Me.Button36.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button36.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button36.Location = New System.Drawing.Point(89, 102)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(125, 16)
        Me.Button36.TabIndex = 8
        Me.Button36.Text = "Set Default Names"
        '
        'np_c
        '
        Me.np_c.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.np_c.Location = New System.Drawing.Point(151, 2)
        Me.np_c.Name = "np_c"
        Me.np_c.Size = New System.Drawing.Size(33, 16)
        Me.np_c.TabIndex = 3
        Me.np_c.Text = "Copy"
        '
        'np_e
        '
        Me.np_e.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.np_e.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.np_e.Location = New System.Drawing.Point(169, 120)
        Me.np_e.Name = "np_e"
        Me.np_e.Size = New System.Drawing.Size(45, 16)
        Me.np_e.TabIndex = 4
        Me.np_e.Text = "Export"
        '
        'np_r
        '
        Me.np_r.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.np_r.Location = New System.Drawing.Point(93, 2)
        Me.np_r.Name = "np_r"
        Me.np_r.Size = New System.Drawing.Size(51, 16)
        Me.np_r.TabIndex = 2
        Me.np_r.Text = "Replace"
        '
        'np_a
        '
        Me.np_a.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.np_a.Location = New System.Drawing.Point(60, 2)
        Me.np_a.Name = "np_a"
        Me.np_a.Size = New System.Drawing.Size(27, 16)
        Me.np_a.TabIndex = 1
        Me.np_a.Text = "Add"
        '
        'comm_tb
        '
        Me.comm_tb.Location = New System.Drawing.Point(0, 74)
        Me.comm_tb.Name = "comm_tb"
        Me.comm_tb.Size = New System.Drawing.Size(217, 21)
        Me.comm_tb.TabIndex = 4
        Me.comm_tb.Text = "TextBox2"
        '
        'np_d
        '
        Me.np_d.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.np_d.Location = New System.Drawing.Point(15, 2)
        Me.np_d.Name = "np_d"
        Me.np_d.Size = New System.Drawing.Size(40, 16)
        Me.np_d.TabIndex = 0
        Me.np_d.Text = "Delete"
        '
        'lat_tb
        '
        Me.lat_tb.Location = New System.Drawing.Point(0, 36)
        Me.lat_tb.Name = "lat_tb"
        Me.lat_tb.Size = New System.Drawing.Size(217, 21)
        Me.lat_tb.TabIndex = 3
        Me.lat_tb.Text = "TextBox1"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label6.Location = New System.Drawing.Point(2, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 18)
        Me.Label6.Text = "Latin Name:"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label5.Location = New System.Drawing.Point(1, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 18)
        Me.Label5.Text = "Common Name:"
        '
        'name_lb
        '
        Me.name_lb.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.name_lb.Location = New System.Drawing.Point(0, 1)
        Me.name_lb.Name = "name_lb"
        Me.name_lb.Size = New System.Drawing.Size(217, 106)
        Me.name_lb.TabIndex = 1
        '
        'TabPage16
        '
        Me.TabPage16.AutoScroll = True
        Me.TabPage16.Controls.Add(Me.Panel12)
        Me.TabPage16.Location = New System.Drawing.Point(0, 0)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Size = New System.Drawing.Size(224, 216)
        Me.TabPage16.Text = "Fields"
        '
        'Panel12
        '
        Me.Panel12.AutoScroll = True
        Me.Panel12.BackColor = System.Drawing.Color.LavenderBlush
        Me.Panel12.Controls.Add(Me.Button86)
        Me.Panel12.Controls.Add(Me.Button85)
        Me.Panel12.Controls.Add(Me.Button81)
        Me.Panel12.Controls.Add(Me.Button71)
        Me.Panel12.Controls.Add(Me.uftc)
        Me.Panel12.Controls.Add(Me.Button72)
        Me.Panel12.Location = New System.Drawing.Point(0, 0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(217, 326)
        '
        'Button86
        '
        Me.Button86.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button86.Location = New System.Drawing.Point(61, 190)
        Me.Button86.Name = "Button86"
        Me.Button86.Size = New System.Drawing.Size(55, 16)
        Me.Button86.TabIndex = 380
        Me.Button86.Text = "Export"
        '
        'Button85
        '
        Me.Button85.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button85.Location = New System.Drawing.Point(0, 190)
        Me.Button85.Name = "Button85"
        Me.Button85.Size = New System.Drawing.Size(55, 16)
        Me.Button85.TabIndex = 379
        Me.Button85.Text = "Import"
        '
        'Button81
        '
        Me.Button81.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button81.Location = New System.Drawing.Point(157, 168)
        Me.Button81.Name = "Button81"
        Me.Button81.Size = New System.Drawing.Size(57, 16)
        Me.Button81.TabIndex = 378
        Me.Button81.Text = "Clear All"
        '
        'Button71
        '
        Me.Button71.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button71.Location = New System.Drawing.Point(94, 168)
        Me.Button71.Name = "Button71"
        Me.Button71.Size = New System.Drawing.Size(57, 16)
        Me.Button71.TabIndex = 4
        Me.Button71.Text = "Reset"
        '
        'uftc
        '
        Me.uftc.Controls.Add(Me.TabPage18)
        Me.uftc.Controls.Add(Me.TabPage19)
        Me.uftc.Controls.Add(Me.TabPage20)
        Me.uftc.Controls.Add(Me.TabPage21)
        Me.uftc.Controls.Add(Me.TabPage22)
        Me.uftc.Location = New System.Drawing.Point(0, 0)
        Me.uftc.Name = "uftc"
        Me.uftc.SelectedIndex = 0
        Me.uftc.Size = New System.Drawing.Size(217, 162)
        Me.uftc.TabIndex = 376
        '
        'TabPage18
        '
        Me.TabPage18.Controls.Add(Me.Label34)
        Me.TabPage18.Controls.Add(Me.dk1)
        Me.TabPage18.Controls.Add(Me.fk1)
        Me.TabPage18.Controls.Add(Me.Label35)
        Me.TabPage18.Location = New System.Drawing.Point(0, 0)
        Me.TabPage18.Name = "TabPage18"
        Me.TabPage18.Size = New System.Drawing.Size(217, 139)
        Me.TabPage18.Text = "U1"
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(6, 54)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(38, 56)
        Me.Label34.Text = "Edit List"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dk1
        '
        Me.dk1.Location = New System.Drawing.Point(51, 31)
        Me.dk1.MaxLength = 1000
        Me.dk1.Multiline = True
        Me.dk1.Name = "dk1"
        Me.dk1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dk1.Size = New System.Drawing.Size(145, 105)
        Me.dk1.TabIndex = 4
        Me.dk1.WordWrap = False
        '
        'fk1
        '
        Me.fk1.Location = New System.Drawing.Point(103, 6)
        Me.fk1.MaxLength = 15
        Me.fk1.Name = "fk1"
        Me.fk1.Size = New System.Drawing.Size(92, 21)
        Me.fk1.TabIndex = 6
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(39, 7)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(59, 19)
        Me.Label35.Text = "Edit Title:"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TabPage19
        '
        Me.TabPage19.Controls.Add(Me.lk2)
        Me.TabPage19.Controls.Add(Me.dk2)
        Me.TabPage19.Controls.Add(Me.fk2)
        Me.TabPage19.Controls.Add(Me.tk2)
        Me.TabPage19.Location = New System.Drawing.Point(0, 0)
        Me.TabPage19.Name = "TabPage19"
        Me.TabPage19.Size = New System.Drawing.Size(209, 136)
        Me.TabPage19.Text = "U2"
        '
        'lk2
        '
        Me.lk2.Location = New System.Drawing.Point(6, 54)
        Me.lk2.Name = "lk2"
        Me.lk2.Size = New System.Drawing.Size(38, 56)
        Me.lk2.Text = "Edit List"
        Me.lk2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dk2
        '
        Me.dk2.Location = New System.Drawing.Point(51, 31)
        Me.dk2.MaxLength = 1000
        Me.dk2.Multiline = True
        Me.dk2.Name = "dk2"
        Me.dk2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dk2.Size = New System.Drawing.Size(145, 105)
        Me.dk2.TabIndex = 0
        Me.dk2.WordWrap = False
        '
        'fk2
        '
        Me.fk2.Location = New System.Drawing.Point(103, 6)
        Me.fk2.MaxLength = 15
        Me.fk2.Name = "fk2"
        Me.fk2.Size = New System.Drawing.Size(92, 21)
        Me.fk2.TabIndex = 2
        '
        'tk2
        '
        Me.tk2.Location = New System.Drawing.Point(39, 7)
        Me.tk2.Name = "tk2"
        Me.tk2.Size = New System.Drawing.Size(59, 19)
        Me.tk2.Text = "Edit Title:"
        Me.tk2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TabPage20
        '
        Me.TabPage20.Controls.Add(Me.Label36)
        Me.TabPage20.Controls.Add(Me.dk3)
        Me.TabPage20.Controls.Add(Me.fk3)
        Me.TabPage20.Controls.Add(Me.Label37)
        Me.TabPage20.Location = New System.Drawing.Point(0, 0)
        Me.TabPage20.Name = "TabPage20"
        Me.TabPage20.Size = New System.Drawing.Size(209, 136)
        Me.TabPage20.Text = "U3"
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(6, 54)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(38, 56)
        Me.Label36.Text = "Edit List"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dk3
        '
        Me.dk3.Location = New System.Drawing.Point(51, 31)
        Me.dk3.MaxLength = 1000
        Me.dk3.Multiline = True
        Me.dk3.Name = "dk3"
        Me.dk3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dk3.Size = New System.Drawing.Size(145, 105)
        Me.dk3.TabIndex = 4
        Me.dk3.WordWrap = False
        '
        'fk3
        '
        Me.fk3.Location = New System.Drawing.Point(103, 6)
        Me.fk3.MaxLength = 15
        Me.fk3.Name = "fk3"
        Me.fk3.Size = New System.Drawing.Size(92, 21)
        Me.fk3.TabIndex = 6
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(39, 7)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(59, 19)
        Me.Label37.Text = "Edit Title:"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TabPage21
        '
        Me.TabPage21.Controls.Add(Me.Label38)
        Me.TabPage21.Controls.Add(Me.dk4)
        Me.TabPage21.Controls.Add(Me.fk4)
        Me.TabPage21.Controls.Add(Me.Label39)
        Me.TabPage21.Location = New System.Drawing.Point(0, 0)
        Me.TabPage21.Name = "TabPage21"
        Me.TabPage21.Size = New System.Drawing.Size(209, 136)
        Me.TabPage21.Text = "U4"
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(6, 54)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(38, 56)
        Me.Label38.Text = "Edit List"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dk4
        '
        Me.dk4.Location = New System.Drawing.Point(51, 31)
        Me.dk4.MaxLength = 1000
        Me.dk4.Multiline = True
        Me.dk4.Name = "dk4"
        Me.dk4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dk4.Size = New System.Drawing.Size(145, 105)
        Me.dk4.TabIndex = 4
        Me.dk4.WordWrap = False
        '
        'fk4
        '
        Me.fk4.Location = New System.Drawing.Point(103, 6)
        Me.fk4.MaxLength = 15
        Me.fk4.Name = "fk4"
        Me.fk4.Size = New System.Drawing.Size(92, 21)
        Me.fk4.TabIndex = 6
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(39, 7)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(59, 19)
        Me.Label39.Text = "Edit Title:"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TabPage22
        '
        Me.TabPage22.Controls.Add(Me.Label40)
        Me.TabPage22.Controls.Add(Me.dk5)
        Me.TabPage22.Controls.Add(Me.fk5)
        Me.TabPage22.Controls.Add(Me.Label41)
        Me.TabPage22.Location = New System.Drawing.Point(0, 0)
        Me.TabPage22.Name = "TabPage22"
        Me.TabPage22.Size = New System.Drawing.Size(209, 136)
        Me.TabPage22.Text = "U5"
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(6, 54)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(38, 56)
        Me.Label40.Text = "Edit List"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dk5
        '
        Me.dk5.Location = New System.Drawing.Point(51, 31)
        Me.dk5.MaxLength = 1000
        Me.dk5.Multiline = True
        Me.dk5.Name = "dk5"
        Me.dk5.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dk5.Size = New System.Drawing.Size(145, 105)
        Me.dk5.TabIndex = 4
        Me.dk5.WordWrap = False
        '
        'fk5
        '
        Me.fk5.Location = New System.Drawing.Point(103, 6)
        Me.fk5.MaxLength = 15
        Me.fk5.Name = "fk5"
        Me.fk5.Size = New System.Drawing.Size(92, 21)
        Me.fk5.TabIndex = 6
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(39, 7)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(59, 19)
        Me.Label41.Text = "Edit Title:"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button72
        '
        Me.Button72.BackColor = System.Drawing.Color.Yellow
        Me.Button72.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button72.Location = New System.Drawing.Point(5, 168)
        Me.Button72.Name = "Button72"
        Me.Button72.Size = New System.Drawing.Size(38, 16)
        Me.Button72.TabIndex = 370
        Me.Button72.Text = "Panel"
        '
        'pbax
        '
        Me.pbax.Location = New System.Drawing.Point(30, 315)
        Me.pbax.Name = "pbax"
        Me.pbax.Size = New System.Drawing.Size(180, 12)
        '
        'im1
        '
        Me.im1.ImageSize = New System.Drawing.Size(19, 19)
        Me.im1.Images.Clear()
        Me.im1.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.im1.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        Me.im1.Images.Add(CType(resources.GetObject("resource2"), System.Drawing.Image))
        Me.im1.Images.Add(CType(resources.GetObject("resource3"), System.Drawing.Image))
        Me.im1.Images.Add(CType(resources.GetObject("resource4"), System.Drawing.Image))
        Me.im1.Images.Add(CType(resources.GetObject("resource5"), System.Drawing.Image))
        Me.im1.Images.Add(CType(resources.GetObject("resource6"), System.Drawing.Image))
        Me.im1.Images.Add(CType(resources.GetObject("resource7"), System.Drawing.Image))
        Me.im1.Images.Add(CType(resources.GetObject("resource8"), System.Drawing.Image))
        Me.im1.Images.Add(CType(resources.GetObject("resource9"), System.Drawing.Image))
        Me.im1.Images.Add(CType(resources.GetObject("resource10"), System.Drawing.Image))
        Me.im1.Images.Add(CType(resources.GetObject("resource11"), System.Drawing.Image))
        Me.im1.Images.Add(CType(resources.GetObject("resource12"), System.Drawing.Image))
        Me.im1.Images.Add(CType(resources.GetObject("resource13"), System.Drawing.Image))
        Me.im1.Images.Add(CType(resources.GetObject("resource14"), System.Drawing.Image))
        Me.im1.Images.Add(CType(resources.GetObject("resource15"), System.Drawing.Image))
        Me.im1.Images.Add(CType(resources.GetObject("resource16"), System.Drawing.Image))
        Me.im1.Images.Add(CType(resources.GetObject("resource17"), System.Drawing.Image))
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.pbax)
        Me.Controls.Add(Me.taby)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "Form1"
        Me.Text = "ArborQuest"
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.taby.ResumeLayout(False)
        Me.list_tab.ResumeLayout(False)
        Me.map_tab.ResumeLayout(False)
        Me.ent_box.ResumeLayout(False)
        Me.map_pan.ResumeLayout(False)
        Me.edit_tab.ResumeLayout(False)
        Me.etab.ResumeLayout(False)
        Me.edi_t.ResumeLayout(False)
        Me.edit_panel.ResumeLayout(False)
        Me.ppan.ResumeLayout(False)
        Me.num_pan.ResumeLayout(False)
        Me.xy_pana.ResumeLayout(False)
        Me.gen_panel.ResumeLayout(False)
        Me.lwr_panal.ResumeLayout(False)
        Me.dia_panel.ResumeLayout(False)
        Me.nesenw_panel.ResumeLayout(False)
        Me.nesw_panel.ResumeLayout(False)
        Me.name_panel.ResumeLayout(False)
        Me.sup_panel.ResumeLayout(False)
        Me.Flag.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.recc.ResumeLayout(False)
        Me.ctab.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.com_pbox.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.com_t.ResumeLayout(False)
        Me.rtab.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage12.ResumeLayout(False)
        Me.hii.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.pref_tab.ResumeLayout(False)
        Me.errtab.ResumeLayout(False)
        Me.TabPage15.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.echk_tb.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.name_tb.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.jannapanna.ResumeLayout(False)
        Me.TabPage17.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.mod_tab.ResumeLayout(False)
        Me.modd_tab.ResumeLayout(False)
        Me.TabPage13.ResumeLayout(False)
        Me.sana.ResumeLayout(False)
        Me.ex_pan.ResumeLayout(False)
        Me.comb_pan.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.TabPage14.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.pas.ResumeLayout(False)
        Me.TabPage16.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.uftc.ResumeLayout(False)
        Me.TabPage18.ResumeLayout(False)
        Me.TabPage19.ResumeLayout(False)
        Me.TabPage20.ResumeLayout(False)
        Me.TabPage21.ResumeLayout(False)
        Me.TabPage22.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
