Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region ""
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()

        '
        'w_combo
        '
        Me.w_combo.Items.Add("2")
        Me.w_combo.Items.Add("3")
        Me.w_combo.Items.Add("4")
        Me.w_combo.Items.Add("5")
        Me.w_combo.Items.Add("6")
        Me.w_combo.Items.Add("7")
        Me.w_combo.Items.Add("8")
        Me.w_combo.Items.Add("9")
        Me.w_combo.Items.Add("10")
        Me.w_combo.Items.Add("11")
        Me.w_combo.Items.Add("12")
        Me.w_combo.Items.Add("13")
        Me.w_combo.Items.Add("14")
        Me.w_combo.Items.Add("15")
        Me.w_combo.Items.Add("16")
        Me.w_combo.Items.Add("17")
        Me.w_combo.Items.Add("18")
        Me.w_combo.Items.Add("19")
        Me.w_combo.Items.Add("20")
        Me.w_combo.Location = New System.Drawing.Point(29, 95)
        Me.w_combo.Name = "w_combo"
        Me.w_combo.Size = New System.Drawing.Size(53, 24)
        Me.w_combo.TabIndex = 15
        '
        'n_combo
        '
        Me.n_combo.BackColor = System.Drawing.Color.White
        Me.n_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.n_combo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.n_combo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.n_combo.Items.Add("0")
        Me.n_combo.Items.Add("1")
        Me.n_combo.Items.Add("2")
        Me.n_combo.Items.Add("3")
        Me.n_combo.Items.Add("4")
        Me.n_combo.Items.Add("5")
        Me.n_combo.Items.Add("6")
        Me.n_combo.Items.Add("7")
        Me.n_combo.Items.Add("8")
        Me.n_combo.Items.Add("9")
        Me.n_combo.Items.Add("10")
        Me.n_combo.Items.Add("11")
        Me.n_combo.Items.Add("12")
        Me.n_combo.Items.Add("13")
        Me.n_combo.Items.Add("14")
        Me.n_combo.Items.Add("15")
        Me.n_combo.Items.Add("16")
        Me.n_combo.Items.Add("17")
        Me.n_combo.Items.Add("18")
        Me.n_combo.Items.Add("19")
        Me.n_combo.Items.Add("20")
        Me.n_combo.Location = New System.Drawing.Point(29, 23)
        Me.n_combo.Name = "n_combo"
        Me.n_combo.Size = New System.Drawing.Size(53, 24)
        Me.n_combo.TabIndex = 12
        '
        'ue_com
        '
        Me.ue_com.BackColor = System.Drawing.Color.White
        Me.ue_com.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.ue_com.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.ue_com.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ue_com.Items.Add("0")
        Me.ue_com.Items.Add("1")
        Me.ue_com.Items.Add("2")
        Me.ue_com.Items.Add("3")
        Me.ue_com.Items.Add("4")
        Me.ue_com.Items.Add("5")
        Me.ue_com.Items.Add("6")
        Me.ue_com.Items.Add("7")
        Me.ue_com.Items.Add("8")
        Me.ue_com.Items.Add("9")
        Me.ue_com.Items.Add("10")
        Me.ue_com.Items.Add("11")
        Me.ue_com.Items.Add("12")
        Me.ue_com.Items.Add("13")
        Me.ue_com.Items.Add("14")
        Me.ue_com.Items.Add("15")
        Me.ue_com.Items.Add("16")
        Me.ue_com.Items.Add("17")
        Me.ue_com.Items.Add("18")
        Me.ue_com.Items.Add("19")
        Me.ue_com.Items.Add("20")
        Me.ue_com.Location = New System.Drawing.Point(141, 71)
        Me.ue_com.Name = "ue_com"
        Me.ue_com.Size = New System.Drawing.Size(53, 24)
        Me.ue_com.TabIndex = 203
        '
        'e_combo
        '
        Me.e_combo.BackColor = System.Drawing.Color.White
        Me.e_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.e_combo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.e_combo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.e_combo.Items.Add("0")
        Me.e_combo.Items.Add("1")
        Me.e_combo.Items.Add("2")
        Me.e_combo.Items.Add("3")
        Me.e_combo.Items.Add("4")
        Me.e_combo.Items.Add("5")
        Me.e_combo.Items.Add("6")
        Me.e_combo.Items.Add("7")
        Me.e_combo.Items.Add("8")
        Me.e_combo.Items.Add("9")
        Me.e_combo.Items.Add("10")
        Me.e_combo.Items.Add("11")
        Me.e_combo.Items.Add("12")
        Me.e_combo.Items.Add("13")
        Me.e_combo.Items.Add("14")
        Me.e_combo.Items.Add("15")
        Me.e_combo.Items.Add("16")
        Me.e_combo.Items.Add("17")
        Me.e_combo.Items.Add("18")
        Me.e_combo.Items.Add("19")
        Me.e_combo.Items.Add("20")
        Me.e_combo.Location = New System.Drawing.Point(29, 71)
        Me.e_combo.Name = "e_combo"
        Me.e_combo.Size = New System.Drawing.Size(53, 24)
        Me.e_combo.TabIndex = 14
        '
        's_combo
        '
        Me.s_combo.BackColor = System.Drawing.Color.White
        Me.s_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.s_combo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.s_combo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.s_combo.Items.Add("0")
        Me.s_combo.Items.Add("1")
        Me.s_combo.Items.Add("2")
        Me.s_combo.Items.Add("3")
        Me.s_combo.Items.Add("4")
        Me.s_combo.Items.Add("5")
        Me.s_combo.Items.Add("6")
        Me.s_combo.Items.Add("7")
        Me.s_combo.Items.Add("8")
        Me.s_combo.Items.Add("9")
        Me.s_combo.Items.Add("10")
        Me.s_combo.Items.Add("11")
        Me.s_combo.Items.Add("12")
        Me.s_combo.Items.Add("13")
        Me.s_combo.Items.Add("14")
        Me.s_combo.Items.Add("15")
        Me.s_combo.Items.Add("16")
        Me.s_combo.Items.Add("17")
        Me.s_combo.Items.Add("18")
        Me.s_combo.Items.Add("19")
        Me.s_combo.Items.Add("20")
        Me.s_combo.Location = New System.Drawing.Point(29, 47)
        Me.s_combo.Name = "s_combo"
        Me.s_combo.Size = New System.Drawing.Size(53, 24)
        Me.s_combo.TabIndex = 13
        '
        'us_com
        '
        Me.us_com.BackColor = System.Drawing.Color.White
        Me.us_com.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.us_com.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.us_com.ForeColor = System.Drawing.SystemColors.ControlText
        Me.us_com.Items.Add("0")
        Me.us_com.Items.Add("1")
        Me.us_com.Items.Add("2")
        Me.us_com.Items.Add("3")
        Me.us_com.Items.Add("4")
        Me.us_com.Items.Add("5")
        Me.us_com.Items.Add("6")
        Me.us_com.Items.Add("7")
        Me.us_com.Items.Add("8")
        Me.us_com.Items.Add("9")
        Me.us_com.Items.Add("10")
        Me.us_com.Items.Add("11")
        Me.us_com.Items.Add("12")
        Me.us_com.Items.Add("13")
        Me.us_com.Items.Add("14")
        Me.us_com.Items.Add("15")
        Me.us_com.Items.Add("16")
        Me.us_com.Items.Add("17")
        Me.us_com.Items.Add("18")
        Me.us_com.Items.Add("19")
        Me.us_com.Items.Add("20")
        Me.us_com.Location = New System.Drawing.Point(141, 47)
        Me.us_com.Name = "us_com"
        Me.us_com.Size = New System.Drawing.Size(53, 24)
        Me.us_com.TabIndex = 202
        '
        'un_com
        '
        Me.un_com.BackColor = System.Drawing.Color.White
        Me.un_com.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.un_com.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.un_com.ForeColor = System.Drawing.SystemColors.ControlText
        Me.un_com.Items.Add("0")
        Me.un_com.Items.Add("1")
        Me.un_com.Items.Add("2")
        Me.un_com.Items.Add("3")
        Me.un_com.Items.Add("4")
        Me.un_com.Items.Add("5")
        Me.un_com.Items.Add("6")
        Me.un_com.Items.Add("7")
        Me.un_com.Items.Add("8")
        Me.un_com.Items.Add("9")
        Me.un_com.Items.Add("10")
        Me.un_com.Items.Add("11")
        Me.un_com.Items.Add("12")
        Me.un_com.Items.Add("13")
        Me.un_com.Items.Add("14")
        Me.un_com.Items.Add("15")
        Me.un_com.Items.Add("16")
        Me.un_com.Items.Add("17")
        Me.un_com.Items.Add("18")
        Me.un_com.Items.Add("19")
        Me.un_com.Items.Add("20")
        Me.un_com.Location = New System.Drawing.Point(141, 23)
        Me.un_com.Name = "un_com"
        Me.un_com.Size = New System.Drawing.Size(53, 24)
        Me.un_com.TabIndex = 201
        '
        'mult_com
        '
        Me.mult_com.BackColor = System.Drawing.Color.White
        Me.mult_com.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.mult_com.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mult_com.Items.Add("+0")
        Me.mult_com.Items.Add("+0.5")
        Me.mult_com.Items.Add("+1")
        Me.mult_com.Items.Add("+2")
        Me.mult_com.Items.Add("+3")
        Me.mult_com.Items.Add("+4")
        Me.mult_com.Items.Add("+5")
        Me.mult_com.Items.Add("+6")
        Me.mult_com.Items.Add("+7")
        Me.mult_com.Items.Add("+8")
        Me.mult_com.Items.Add("+9")
        Me.mult_com.Items.Add("+10")
        Me.mult_com.Items.Add("+11")
        Me.mult_com.Items.Add("+12")
        Me.mult_com.Location = New System.Drawing.Point(131, 1)
        Me.mult_com.Name = "mult_com"
        Me.mult_com.Size = New System.Drawing.Size(49, 22)
        Me.mult_com.TabIndex = 275
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label10.Location = New System.Drawing.Point(48, 3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(87, 12)
        Me.Label10.Text = "Mod Ult NSEW:"
        '
        'un_lab
        '
        Me.un_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.un_lab.Location = New System.Drawing.Point(111, 27)
        Me.un_lab.Name = "un_lab"
        Me.un_lab.Size = New System.Drawing.Size(30, 15)
        Me.un_lab.Text = "U-N"
        Me.un_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'n_lab
        '
        Me.n_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.n_lab.Location = New System.Drawing.Point(-10, 27)
        Me.n_lab.Name = "n_lab"
        Me.n_lab.Size = New System.Drawing.Size(39, 15)
        Me.n_lab.Text = "North"
        Me.n_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'w_lab
        '
        Me.w_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.w_lab.Location = New System.Drawing.Point(-10, 100)
        Me.w_lab.Name = "w_lab"
        Me.w_lab.Size = New System.Drawing.Size(39, 15)
        Me.w_lab.Text = "West"
        Me.w_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'e_lab
        '
        Me.e_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.e_lab.Location = New System.Drawing.Point(-10, 76)
        Me.e_lab.Name = "e_lab"
        Me.e_lab.Size = New System.Drawing.Size(39, 15)
        Me.e_lab.Text = "East"
        Me.e_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        's_lab
        '
        Me.s_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.s_lab.Location = New System.Drawing.Point(-10, 51)
        Me.s_lab.Name = "s_lab"
        Me.s_lab.Size = New System.Drawing.Size(39, 15)
        Me.s_lab.Text = "South"
        Me.s_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'uw_com
        '
        Me.uw_com.BackColor = System.Drawing.Color.White
        Me.uw_com.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.uw_com.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.uw_com.ForeColor = System.Drawing.SystemColors.ControlText
        Me.uw_com.Items.Add("0")
        Me.uw_com.Items.Add("1")
        Me.uw_com.Items.Add("2")
        Me.uw_com.Items.Add("3")
        Me.uw_com.Items.Add("4")
        Me.uw_com.Items.Add("5")
        Me.uw_com.Items.Add("6")
        Me.uw_com.Items.Add("7")
        Me.uw_com.Items.Add("8")
        Me.uw_com.Items.Add("9")
        Me.uw_com.Items.Add("10")
        Me.uw_com.Items.Add("11")
        Me.uw_com.Items.Add("12")
        Me.uw_com.Items.Add("13")
        Me.uw_com.Items.Add("14")
        Me.uw_com.Items.Add("15")
        Me.uw_com.Items.Add("16")
        Me.uw_com.Items.Add("17")
        Me.uw_com.Items.Add("18")
        Me.uw_com.Items.Add("19")
        Me.uw_com.Items.Add("20")
        Me.uw_com.Location = New System.Drawing.Point(141, 95)
        Me.uw_com.Name = "uw_com"
        Me.uw_com.Size = New System.Drawing.Size(53, 24)
        Me.uw_com.TabIndex = 204
        '
        'us_lab
        '
        Me.us_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.us_lab.Location = New System.Drawing.Point(111, 51)
        Me.us_lab.Name = "us_lab"
        Me.us_lab.Size = New System.Drawing.Size(30, 14)
        Me.us_lab.Text = "U-S"
        Me.us_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ue_lab
        '
        Me.ue_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.ue_lab.Location = New System.Drawing.Point(111, 74)
        Me.ue_lab.Name = "ue_lab"
        Me.ue_lab.Size = New System.Drawing.Size(30, 17)
        Me.ue_lab.Text = "U-E"
        Me.ue_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'uw_lab
        '
        Me.uw_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.uw_lab.Location = New System.Drawing.Point(111, 100)
        Me.uw_lab.Name = "uw_lab"
        Me.uw_lab.Size = New System.Drawing.Size(30, 16)
        Me.uw_lab.Text = "U-W"
        Me.uw_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'u2l
        '
        Me.u2l.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.u2l.Location = New System.Drawing.Point(-8, 348)
        Me.u2l.Name = "u2l"
        Me.u2l.Size = New System.Drawing.Size(69, 17)
        Me.u2l.Text = "u2"
        Me.u2l.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'u1c
        '
        Me.u1c.BackColor = System.Drawing.Color.White
        Me.u1c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.u1c.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.u1c.ForeColor = System.Drawing.SystemColors.ControlText
        Me.u1c.Location = New System.Drawing.Point(62, 319)
        Me.u1c.Name = "u1c"
        Me.u1c.Size = New System.Drawing.Size(116, 24)
        Me.u1c.TabIndex = 420
        '
        'u1l
        '
        Me.u1l.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.u1l.Location = New System.Drawing.Point(-7, 323)
        Me.u1l.Name = "u1l"
        Me.u1l.Size = New System.Drawing.Size(68, 17)
        Me.u1l.Text = "u1"
        Me.u1l.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'phbut
        '
        Me.phbut.BackColor = System.Drawing.SystemColors.ControlLight
        Me.phbut.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.phbut.Location = New System.Drawing.Point(166, 87)
        Me.phbut.Name = "phbut"
        Me.phbut.Size = New System.Drawing.Size(14, 22)
        Me.phbut.TabIndex = 393
        Me.phbut.Text = "+"
        '
        'uhgt_but
        '
        Me.uhgt_but.BackColor = System.Drawing.SystemColors.ControlLight
        Me.uhgt_but.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.uhgt_but.Location = New System.Drawing.Point(181, 114)
        Me.uhgt_but.Name = "uhgt_but"
        Me.uhgt_but.Size = New System.Drawing.Size(14, 22)
        Me.uhgt_but.TabIndex = 380
        Me.uhgt_but.Text = "<"
        '
        'cat_combo
        '
        Me.cat_combo.BackColor = System.Drawing.Color.White
        Me.cat_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cat_combo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.cat_combo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cat_combo.Location = New System.Drawing.Point(62, 167)
        Me.cat_combo.Name = "cat_combo"
        Me.cat_combo.Size = New System.Drawing.Size(102, 24)
        Me.cat_combo.TabIndex = 11
        '
        'den_combo
        '
        Me.den_combo.BackColor = System.Drawing.Color.White
        Me.den_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.den_combo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.den_combo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.den_combo.Location = New System.Drawing.Point(62, 270)
        Me.den_combo.Name = "den_combo"
        Me.den_combo.Size = New System.Drawing.Size(116, 24)
        Me.den_combo.TabIndex = 330
        '
        'exp_combo
        '
        Me.exp_combo.BackColor = System.Drawing.Color.White
        Me.exp_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.exp_combo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.exp_combo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.exp_combo.Location = New System.Drawing.Point(62, 220)
        Me.exp_combo.Name = "exp_combo"
        Me.exp_combo.Size = New System.Drawing.Size(102, 24)
        Me.exp_combo.TabIndex = 23
        '
        'br_combo
        '
        Me.br_combo.BackColor = System.Drawing.Color.White
        Me.br_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.br_combo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.br_combo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.br_combo.Location = New System.Drawing.Point(62, 245)
        Me.br_combo.Name = "br_combo"
        Me.br_combo.Size = New System.Drawing.Size(116, 24)
        Me.br_combo.TabIndex = 319
        '
        'tpo_tb
        '
        Me.tpo_tb.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.tpo_tb.Location = New System.Drawing.Point(62, 295)
        Me.tpo_tb.Name = "tpo_tb"
        Me.tpo_tb.Size = New System.Drawing.Size(116, 23)
        Me.tpo_tb.TabIndex = 31
        '
        'hgt_combo
        '
        Me.hgt_combo.BackColor = System.Drawing.Color.White
        Me.hgt_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.hgt_combo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.hgt_combo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.hgt_combo.Items.Add("0")
        Me.hgt_combo.Location = New System.Drawing.Point(62, 86)
        Me.hgt_combo.Name = "hgt_combo"
        Me.hgt_combo.Size = New System.Drawing.Size(102, 24)
        Me.hgt_combo.TabIndex = 8
        '
        'pc_combo
        '
        Me.pc_combo.BackColor = System.Drawing.Color.White
        Me.pc_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pc_combo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.pc_combo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pc_combo.Location = New System.Drawing.Point(62, 194)
        Me.pc_combo.Name = "pc_combo"
        Me.pc_combo.Size = New System.Drawing.Size(102, 24)
        Me.pc_combo.TabIndex = 22
        '
        'age_combo
        '
        Me.age_combo.BackColor = System.Drawing.Color.White
        Me.age_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.age_combo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.age_combo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.age_combo.Location = New System.Drawing.Point(62, 3)
        Me.age_combo.Name = "age_combo"
        Me.age_combo.Size = New System.Drawing.Size(102, 24)
        Me.age_combo.TabIndex = 10
        '
        'uhgt_combo
        '
        Me.uhgt_combo.BackColor = System.Drawing.Color.White
        Me.uhgt_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.uhgt_combo.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.uhgt_combo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.uhgt_combo.Items.Add("10")
        Me.uhgt_combo.Items.Add("11")
        Me.uhgt_combo.Items.Add("12")
        Me.uhgt_combo.Items.Add("13")
        Me.uhgt_combo.Items.Add("14")
        Me.uhgt_combo.Items.Add("15")
        Me.uhgt_combo.Items.Add("16")
        Me.uhgt_combo.Items.Add("17")
        Me.uhgt_combo.Items.Add("18")
        Me.uhgt_combo.Items.Add("19")
        Me.uhgt_combo.Items.Add("20")
        Me.uhgt_combo.Items.Add("21")
        Me.uhgt_combo.Items.Add("22")
        Me.uhgt_combo.Items.Add("23")
        Me.uhgt_combo.Items.Add("24")
        Me.uhgt_combo.Items.Add("25")
        Me.uhgt_combo.Items.Add("26")
        Me.uhgt_combo.Items.Add("27")
        Me.uhgt_combo.Items.Add("28")
        Me.uhgt_combo.Items.Add("29")
        Me.uhgt_combo.Items.Add("30")
        Me.uhgt_combo.Location = New System.Drawing.Point(62, 113)
        Me.uhgt_combo.Name = "uhgt_combo"
        Me.uhgt_combo.Size = New System.Drawing.Size(102, 24)
        Me.uhgt_combo.TabIndex = 125
        '
        'tpo_lab
        '
        Me.tpo_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.tpo_lab.Location = New System.Drawing.Point(19, 298)
        Me.tpo_lab.Name = "tpo_lab"
        Me.tpo_lab.Size = New System.Drawing.Size(43, 15)
        Me.tpo_lab.Text = "TPO"
        Me.tpo_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'le_lab
        '
        Me.le_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.le_lab.Location = New System.Drawing.Point(2, 224)
        Me.le_lab.Name = "le_lab"
        Me.le_lab.Size = New System.Drawing.Size(59, 15)
        Me.le_lab.Text = "Life Exp"
        Me.le_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'den_lab
        '
        Me.den_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.den_lab.Location = New System.Drawing.Point(2, 274)
        Me.den_lab.Name = "den_lab"
        Me.den_lab.Size = New System.Drawing.Size(59, 15)
        Me.den_lab.Text = "Density"
        Me.den_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'hgt_lab
        '
        Me.hgt_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.hgt_lab.Location = New System.Drawing.Point(17, 90)
        Me.hgt_lab.Name = "hgt_lab"
        Me.hgt_lab.Size = New System.Drawing.Size(44, 15)
        Me.hgt_lab.Text = "Height"
        Me.hgt_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pc_lab
        '
        Me.pc_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.pc_lab.Location = New System.Drawing.Point(2, 198)
        Me.pc_lab.Name = "pc_lab"
        Me.pc_lab.Size = New System.Drawing.Size(59, 15)
        Me.pc_lab.Text = "P/Cond"
        Me.pc_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cat_lab
        '
        Me.cat_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.cat_lab.Location = New System.Drawing.Point(2, 172)
        Me.cat_lab.Name = "cat_lab"
        Me.cat_lab.Size = New System.Drawing.Size(59, 19)
        Me.cat_lab.Text = "Category"
        Me.cat_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'br_lab
        '
        Me.br_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.br_lab.Location = New System.Drawing.Point(2, 249)
        Me.br_lab.Name = "br_lab"
        Me.br_lab.Size = New System.Drawing.Size(59, 15)
        Me.br_lab.Text = "Bat Roost"
        Me.br_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'uh_lab
        '
        Me.uh_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.uh_lab.Location = New System.Drawing.Point(-3, 116)
        Me.uh_lab.Name = "uh_lab"
        Me.uh_lab.Size = New System.Drawing.Size(64, 15)
        Me.uh_lab.Text = "Ult/Height"
        Me.uh_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'age_lab
        '
        Me.age_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.age_lab.Location = New System.Drawing.Point(21, 9)
        Me.age_lab.Name = "age_lab"
        Me.age_lab.Size = New System.Drawing.Size(40, 15)
        Me.age_lab.Text = "Age"
        Me.age_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'name_panel
        '
        Me.name_panel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.name_panel.Controls.Add(Me.Button87)
        Me.name_panel.Controls.Add(Me.tn_lab)
        Me.name_panel.Controls.Add(Me.name_combo)
        Me.name_panel.Controls.Add(Me.mn_cb)
        Me.name_panel.Controls.Add(Me.name_lib)
        Me.name_panel.Controls.Add(Me.Button26)
        Me.name_panel.Controls.Add(Me.rem_butt)
        Me.name_panel.Controls.Add(Me.name_lab)
        Me.name_panel.Location = New System.Drawing.Point(0, 50)
        Me.name_panel.Name = "name_panel"
        Me.name_panel.Size = New System.Drawing.Size(217, 110)
        '
        'Button87
        '
        Me.Button87.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button87.Location = New System.Drawing.Point(188, 91)
        Me.Button87.Name = "Button87"
        Me.Button87.Size = New System.Drawing.Size(27, 16)
        Me.Button87.TabIndex = 316
        Me.Button87.Text = "Clr"
        '
        'tn_lab
        '
        Me.tn_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.tn_lab.Location = New System.Drawing.Point(3, 92)
        Me.tn_lab.Name = "tn_lab"
        Me.tn_lab.Size = New System.Drawing.Size(104, 15)
        Me.tn_lab.Text = "Total Names:"
        '
        'name_combo
        '
        Me.name_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.name_combo.Location = New System.Drawing.Point(2, 25)
        Me.name_combo.Name = "name_combo"
        Me.name_combo.Size = New System.Drawing.Size(214, 22)
        Me.name_combo.TabIndex = 311
        '
        'mn_cb
        '
        Me.mn_cb.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.mn_cb.Location = New System.Drawing.Point(90, 0)
        Me.mn_cb.Name = "mn_cb"
        Me.mn_cb.Size = New System.Drawing.Size(122, 27)
        Me.mn_cb.TabIndex = 314
        Me.mn_cb.Text = "Use Multiple Names"
        '
        'name_lib
        '
        Me.name_lib.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.name_lib.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.name_lib.Items.Add("fsdf")
        Me.name_lib.Items.Add("sdfsdf")
        Me.name_lib.Items.Add("dsfsdf")
        Me.name_lib.Items.Add("sdfsdf")
        Me.name_lib.Location = New System.Drawing.Point(2, 49)
        Me.name_lib.Name = "name_lib"
        Me.name_lib.Size = New System.Drawing.Size(214, 41)
        Me.name_lib.TabIndex = 313
        '
        'Button26
        '
        Me.Button26.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button26.Location = New System.Drawing.Point(43, 6)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(39, 16)
        Me.Button26.TabIndex = 312
        Me.Button26.Text = "New..."
        '
        'rem_butt
        '
        Me.rem_butt.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.rem_butt.Location = New System.Drawing.Point(150, 91)
        Me.rem_butt.Name = "rem_butt"
        Me.rem_butt.Size = New System.Drawing.Size(37, 16)
        Me.rem_butt.TabIndex = 311
        Me.rem_butt.Text = "Delete"
        '
        'name_lab
        '
        Me.name_lab.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.name_lab.Location = New System.Drawing.Point(-5, 7)
        Me.name_lab.Name = "name_lab"
        Me.name_lab.Size = New System.Drawing.Size(39, 17)
        Me.name_lab.Text = "Name"
        Me.name_lab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'sup_panel
        '
        Me.sup_panel.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sup_panel.Controls.Add(Me.Button22)
        Me.sup_panel.Controls.Add(Me.comm_tb_x)
        Me.sup_panel.Location = New System.Drawing.Point(0, 1074)
        Me.sup_panel.Name = "sup_panel"
        Me.sup_panel.Size = New System.Drawing.Size(217, 164)
        '
        'Button22
        '
        Me.Button22.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button22.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button22.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Button22.Location = New System.Drawing.Point(204, 3)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(12, 12)
        Me.Button22.TabIndex = 344
        '
        'comm_tb_x
        '
        Me.comm_tb_x.BackColor = System.Drawing.Color.White
        Me.comm_tb_x.Location = New System.Drawing.Point(0, 3)
        Me.comm_tb_x.Multiline = True
        Me.comm_tb_x.Name = "comm_tb_x"
        Me.comm_tb_x.ReadOnly = True
        Me.comm_tb_x.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.comm_tb_x.Size = New System.Drawing.Size(203, 157)
        Me.comm_tb_x.TabIndex = 69
        Me.comm_tb_x.Text = "TextBox1"
        '
        'nxt_but
        '
        Me.nxt_but.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.nxt_but.Location = New System.Drawing.Point(86, 26)
        Me.nxt_but.Name = "nxt_but"
        Me.nxt_but.Size = New System.Drawing.Size(12, 23)
        Me.nxt_but.TabIndex = 285
        Me.nxt_but.Text = ">"
        '
        'typ_combo
        '
        Me.typ_combo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.typ_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.typ_combo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.typ_combo.Items.Add("Tree (T)")
        Me.typ_combo.Items.Add("Group (G)")
        Me.typ_combo.Items.Add("Stump (S)")
        Me.typ_combo.Items.Add("Missing (M)")
        Me.typ_combo.Items.Add("Reference (R)")
        Me.typ_combo.Items.Add("Shrubbery (B)")
        Me.typ_combo.Items.Add("Woodland (W)")
        Me.typ_combo.Items.Add("Small Tree (K)")
        Me.typ_combo.Items.Add("Hedgerow (H)")
        Me.typ_combo.Location = New System.Drawing.Point(26, 2)
        Me.typ_combo.Name = "typ_combo"
        Me.typ_combo.Size = New System.Drawing.Size(100, 22)
        Me.typ_combo.TabIndex = 281
        '
        'tag_tb
        '
        Me.tag_tb.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.tag_tb.Location = New System.Drawing.Point(26, 26)
        Me.tag_tb.Name = "tag_tb"
        Me.tag_tb.Size = New System.Drawing.Size(58, 23)
        Me.tag_tb.TabIndex = 30
        Me.tag_tb.Text = "TextBox2"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label16.Location = New System.Drawing.Point(-17, 30)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(43, 16)
        Me.Label16.Text = "Tag"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label12.Location = New System.Drawing.Point(-17, 7)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 16)
        Me.Label12.Text = "Type"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'dis_cb
        '
        Me.dis_cb.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.dis_cb.Location = New System.Drawing.Point(152, 4)
        Me.dis_cb.Name = "dis_cb"
        Me.dis_cb.Size = New System.Drawing.Size(76, 20)
        Me.dis_cb.TabIndex = 309
        Me.dis_cb.Text = "Disable"
        '
        'Flag
        '
        Me.Flag.AutoScroll = True
        Me.Flag.Controls.Add(Me.Panel2)
        Me.Flag.Location = New System.Drawing.Point(0, 0)
        Me.Flag.Name = "Flag"
        Me.Flag.Size = New System.Drawing.Size(232, 219)
        Me.Flag.Text = "Flag"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel2.Controls.Add(Me.acb12)
        Me.Panel2.Controls.Add(Me.acb11)
        Me.Panel2.Controls.Add(Me.acb10)
        Me.Panel2.Controls.Add(Me.acb9)
        Me.Panel2.Controls.Add(Me.acb8)
        Me.Panel2.Controls.Add(Me.acb7)
        Me.Panel2.Controls.Add(Me.acb6)
        Me.Panel2.Controls.Add(Me.acb5)
        Me.Panel2.Controls.Add(Me.Panel6)
        Me.Panel2.Controls.Add(Me.um3)
        Me.Panel2.Controls.Add(Me.um2)
        Me.Panel2.Controls.Add(Me.acb4)
        Me.Panel2.Controls.Add(Me.um1)
        Me.Panel2.Controls.Add(Me.acb3)
        Me.Panel2.Controls.Add(Me.acb2)
        Me.Panel2.Controls.Add(Me.acb1)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(221, 434)
        '
        'acb12
        '
        Me.acb12.ThreeState = True
        Me.acb12.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.acb12.Location = New System.Drawing.Point(0, 205)
        Me.acb12.Name = "acb12"
        Me.acb12.Size = New System.Drawing.Size(215, 22)
        Me.acb12.TabIndex = 17
        Me.acb12.Text = "Tree name unknown"
        '
        'acb11
        '
        Me.acb11.ThreeState = True
        Me.acb11.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.acb11.Location = New System.Drawing.Point(0, 187)
        Me.acb11.Name = "acb11"
        Me.acb11.Size = New System.Drawing.Size(215, 22)
        Me.acb11.TabIndex = 16
        Me.acb11.Text = "Tree not tagged"
        '
        'acb10
        '
        Me.acb10.ThreeState = True
        Me.acb10.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.acb10.Location = New System.Drawing.Point(0, 169)
        Me.acb10.Name = "acb10"
        Me.acb10.Size = New System.Drawing.Size(215, 21)
        Me.acb10.TabIndex = 15
        Me.acb10.Text = "Potential bat roost"
        '
        'acb9
        '
        Me.acb9.ThreeState = True
        Me.acb9.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.acb9.Location = New System.Drawing.Point(0, 151)
        Me.acb9.Name = "acb9"
        Me.acb9.Size = New System.Drawing.Size(215, 22)
        Me.acb9.TabIndex = 14
        Me.acb9.Text = "Requires aerial inspection"
        '
        'acb8
        '
        Me.acb8.ThreeState = True
        Me.acb8.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.acb8.Location = New System.Drawing.Point(0, 133)
        Me.acb8.Name = "acb8"
        Me.acb8.Size = New System.Drawing.Size(215, 22)
        Me.acb8.TabIndex = 12
        Me.acb8.Text = "Requires further inspection"
        '
        'acb7
        '
        Me.acb7.ThreeState = True
        Me.acb7.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.acb7.Location = New System.Drawing.Point(0, 115)
        Me.acb7.Name = "acb7"
        Me.acb7.Size = New System.Drawing.Size(215, 22)
        Me.acb7.TabIndex = 11
        Me.acb7.Text = "In neighbouring property"
        '
        'acb6
        '
        Me.acb6.ThreeState = True
        Me.acb6.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.acb6.Location = New System.Drawing.Point(0, 97)
        Me.acb6.Name = "acb6"
        Me.acb6.Size = New System.Drawing.Size(215, 22)
        Me.acb6.TabIndex = 10
        Me.acb6.Text = "Canopy estimated"
        '
        'acb5
        '
        Me.acb5.ThreeState = True
        Me.acb5.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.acb5.Location = New System.Drawing.Point(0, 79)
        Me.acb5.Name = "acb5"
        Me.acb5.Size = New System.Drawing.Size(199, 22)
        Me.acb5.TabIndex = 9
        Me.acb5.Text = "Diameter estimated"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel6.Controls.Add(Me.Label23)
        Me.Panel6.Controls.Add(Me.orpr_tb)
        Me.Panel6.Controls.Add(Me.orpr)
        Me.Panel6.Location = New System.Drawing.Point(4, 296)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(209, 54)
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label23.Location = New System.Drawing.Point(112, 31)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(84, 17)
        Me.Label23.Text = "RPR (meters)"
        '
        'orpr_tb
        '
        Me.orpr_tb.Location = New System.Drawing.Point(11, 27)
        Me.orpr_tb.Name = "orpr_tb"
        Me.orpr_tb.Size = New System.Drawing.Size(95, 21)
        Me.orpr_tb.TabIndex = 7
        Me.orpr_tb.Text = "TextBox1"
        '
        'orpr
        '
        Me.orpr.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.orpr.Location = New System.Drawing.Point(7, 3)
        Me.orpr.Name = "orpr"
        Me.orpr.Size = New System.Drawing.Size(199, 22)
        Me.orpr.TabIndex = 6
        Me.orpr.Text = "Overide RPR Calculation"
        '
        'um3
        '
        Me.um3.ThreeState = True
        Me.um3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.um3.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.um3.Location = New System.Drawing.Point(-1, 271)
        Me.um3.Name = "um3"
        Me.um3.Size = New System.Drawing.Size(216, 22)
        Me.um3.TabIndex = 8
        Me.um3.Text = "User Mark 3"
        '
        'um2
        '
        Me.um2.ThreeState = True
        Me.um2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.um2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.um2.Location = New System.Drawing.Point(-1, 252)
        Me.um2.Name = "um2"
        Me.um2.Size = New System.Drawing.Size(216, 22)
        Me.um2.TabIndex = 7
        Me.um2.Text = "User Mark 2"
        '
        'acb4
        '
        Me.acb4.ThreeState = True
        Me.acb4.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.acb4.Location = New System.Drawing.Point(0, 61)
        Me.acb4.Name = "acb4"
        Me.acb4.Size = New System.Drawing.Size(199, 22)
        Me.acb4.TabIndex = 5
        Me.acb4.Text = "Works urgent"
        '
        'um1
        '
        Me.um1.ThreeState = True
        Me.um1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.um1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.um1.Location = New System.Drawing.Point(0, 233)
        Me.um1.Name = "um1"
        Me.um1.Size = New System.Drawing.Size(216, 22)
        Me.um1.TabIndex = 4
        Me.um1.Text = "User Mark 1"
        '
        'acb3
        '
        Me.acb3.ThreeState = True
        Me.acb3.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.acb3.Location = New System.Drawing.Point(0, 43)
        Me.acb3.Name = "acb3"
        Me.acb3.Size = New System.Drawing.Size(199, 22)
        Me.acb3.TabIndex = 2
        Me.acb3.Text = "Tree considered dangerous"
        '
        'acb2
        '
        Me.acb2.ThreeState = True
        Me.acb2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.acb2.Location = New System.Drawing.Point(0, 25)
        Me.acb2.Name = "acb2"
        Me.acb2.Size = New System.Drawing.Size(199, 22)
        Me.acb2.TabIndex = 1
        Me.acb2.Text = "Plotted by eye on plan"
        '
        'acb1
        '
        Me.acb1.ThreeState = True
        Me.acb1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular)
        Me.acb1.Location = New System.Drawing.Point(0, 7)
        Me.acb1.Name = "acb1"
        Me.acb1.Size = New System.Drawing.Size(199, 22)
        Me.acb1.TabIndex = 0
        Me.acb1.Text = "Not found on plan"
        '
        'recc
        '
        Me.recc.AutoScroll = True
        Me.recc.Controls.Add(Me.ctab)
        Me.recc.Location = New System.Drawing.Point(0, 0)
        Me.recc.Name = "recc"
        Me.recc.Size = New System.Drawing.Size(232, 219)
        Me.recc.Text = "Com"
        '
        'ctab
        '
        Me.ctab.Controls.Add(Me.TabPage1)
        Me.ctab.Controls.Add(Me.TabPage6)
        Me.ctab.Controls.Add(Me.TabPage2)
        Me.ctab.Controls.Add(Me.TabPage3)
        Me.ctab.Controls.Add(Me.TabPage4)
        Me.ctab.Controls.Add(Me.TabPage5)
        Me.ctab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctab.Location = New System.Drawing.Point(0, 0)
        Me.ctab.Name = "ctab"
        Me.ctab.SelectedIndex = 0
        Me.ctab.Size = New System.Drawing.Size(232, 219)
        Me.ctab.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.com_pbox)
        Me.TabPage1.Controls.Add(Me.com_tbux)
        Me.TabPage1.Location = New System.Drawing.Point(0, 0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(232, 196)
        Me.TabPage1.Text = "Comm"
        '
        'com_pbox
        '
        Me.com_pbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.com_pbox.Controls.Add(Me.Button50)
        Me.com_pbox.Controls.Add(Me.Button53)
        Me.com_pbox.Controls.Add(Me.Button24)
        Me.com_pbox.Controls.Add(Me.Button23)
        Me.com_pbox.Controls.Add(Me.Button17)
        Me.com_pbox.Location = New System.Drawing.Point(3, 123)
        Me.com_pbox.Name = "com_pbox"
        Me.com_pbox.Size = New System.Drawing.Size(221, 22)
        '
        'Button50
        '
        Me.Button50.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button50.Location = New System.Drawing.Point(58, 3)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(34, 16)
        Me.Button50.TabIndex = 367
        Me.Button50.Text = "Copy"
        '
        'Button53
        '
        Me.Button53.BackColor = System.Drawing.Color.Yellow
        Me.Button53.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button53.Location = New System.Drawing.Point(144, 3)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(38, 16)
        Me.Button53.TabIndex = 366
        Me.Button53.Text = "Panel"
        '
        'Button24
        '
        Me.Button24.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button24.Location = New System.Drawing.Point(187, 3)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(33, 16)
        Me.Button24.TabIndex = 3
        Me.Button24.Text = "Clear"
        '
        'Button23
        '
        Me.Button23.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button23.Location = New System.Drawing.Point(99, 3)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(39, 16)
        Me.Button23.TabIndex = 1
        Me.Button23.Text = "Paste"
        '
        'Button17
        '
        Me.Button17.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button17.Location = New System.Drawing.Point(0, 3)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(52, 16)
        Me.Button17.TabIndex = 0
        Me.Button17.Text = "Copy All"
        '
        'com_tbux
        '
        Me.com_tbux.HideSelection = False
        Me.com_tbux.Location = New System.Drawing.Point(0, 2)
        Me.com_tbux.Multiline = True
        Me.com_tbux.Name = "com_tbux"
        Me.com_tbux.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.com_tbux.Size = New System.Drawing.Size(224, 120)
        Me.com_tbux.TabIndex = 1
        Me.com_tbux.Text = "TextBox1"
        '
        'TabPage6
        '
        Me.TabPage6.AutoScroll = True
        Me.TabPage6.Controls.Add(Me.paja_gen)
        Me.TabPage6.Location = New System.Drawing.Point(0, 0)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(224, 193)
        Me.TabPage6.Text = "Gen"
        '
        'paja_gen
        '
        Me.paja_gen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.paja_gen.Location = New System.Drawing.Point(0, 0)
        Me.paja_gen.Name = "paja_gen"
        Me.paja_gen.Size = New System.Drawing.Size(220, 104)
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Controls.Add(Me.paja_base)
        Me.TabPage2.Location = New System.Drawing.Point(0, 0)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(224, 193)
        Me.TabPage2.Text = "Root"
        '
        'paja_base
        '
        Me.paja_base.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.paja_base.Location = New System.Drawing.Point(0, 0)
        Me.paja_base.Name = "paja_base"
        Me.paja_base.Size = New System.Drawing.Size(220, 104)
        '
        'TabPage3
        '
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.Controls.Add(Me.paja_stem)
        Me.TabPage3.Location = New System.Drawing.Point(0, 0)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(224, 193)
        Me.TabPage3.Text = "Stem"
        '
        'paja_stem
        '
        Me.paja_stem.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.paja_stem.Location = New System.Drawing.Point(0, 0)
        Me.paja_stem.Name = "paja_stem"
        Me.paja_stem.Size = New System.Drawing.Size(220, 104)
        '
        'TabPage4
        '
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.Controls.Add(Me.paja_crown)
        Me.TabPage4.Location = New System.Drawing.Point(0, 0)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(224, 193)
        Me.TabPage4.Text = "Crown"
        '
        'paja_crown
        '
        Me.paja_crown.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.paja_crown.Location = New System.Drawing.Point(0, 0)
        Me.paja_crown.Name = "paja_crown"
        Me.paja_crown.Size = New System.Drawing.Size(220, 104)
        '
        'TabPage5
        '
        Me.TabPage5.AutoScroll = True
        Me.TabPage5.Controls.Add(Me.paja_other)
        Me.TabPage5.Location = New System.Drawing.Point(0, 0)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(224, 193)
        Me.TabPage5.Text = "Other"
        '
        'paja_other
        '
        Me.paja_other.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.paja_other.Location = New System.Drawing.Point(0, 0)
        Me.paja_other.Name = "paja_other"
        Me.paja_other.Size = New System.Drawing.Size(220, 104)
        '
        'com_t
        '
        Me.com_t.AutoScroll = True
        Me.com_t.Controls.Add(Me.rtab)
        Me.com_t.Location = New System.Drawing.Point(0, 0)
        Me.com_t.Name = "com_t"
        Me.com_t.Size = New System.Drawing.Size(232, 219)
        Me.com_t.Text = "Rec"
        '
        'rtab
        '
        Me.rtab.Controls.Add(Me.TabPage7)
        Me.rtab.Controls.Add(Me.TabPage8)
        Me.rtab.Controls.Add(Me.TabPage9)
        Me.rtab.Controls.Add(Me.TabPage10)
        Me.rtab.Controls.Add(Me.TabPage11)
        Me.rtab.Controls.Add(Me.TabPage12)
        Me.rtab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtab.Location = New System.Drawing.Point(0, 0)
        Me.rtab.Name = "rtab"
        Me.rtab.SelectedIndex = 0
        Me.rtab.Size = New System.Drawing.Size(232, 219)
        Me.rtab.TabIndex = 1
        '
        'TabPage7
        '
        Me.TabPage7.AutoScroll = True
        Me.TabPage7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage7.Controls.Add(Me.Panel11)
        Me.TabPage7.Controls.Add(Me.rec_tbux)
        Me.TabPage7.Location = New System.Drawing.Point(0, 0)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(232, 196)
        Me.TabPage7.Text = "Recc"
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel11.Controls.Add(Me.Button51)
        Me.Panel11.Controls.Add(Me.Button54)
        Me.Panel11.Controls.Add(Me.Button55)
        Me.Panel11.Controls.Add(Me.Button56)
        Me.Panel11.Controls.Add(Me.Button57)
        Me.Panel11.Location = New System.Drawing.Point(2, 121)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(222, 22)
        '
        'Button51
        '
        Me.Button51.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button51.Location = New System.Drawing.Point(58, 3)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(34, 16)
        Me.Button51.TabIndex = 367
    End Sub

#End Region
End Class
