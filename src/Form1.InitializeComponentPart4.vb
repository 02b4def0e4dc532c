Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Windows.Forms
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        '
        'Button51
        '
        Me.Button51.Text = "Copy"
        '
        'Button54
        '
        Me.Button54.BackColor = System.Drawing.Color.Yellow
        Me.Button54.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button54.Location = New System.Drawing.Point(144, 3)
        Me.Button54.Name = "Button54"
        Me.Button54.Size = New System.Drawing.Size(38, 16)
        Me.Button54.TabIndex = 366
        Me.Button54.Text = "Panel"
        '
        'Button55
        '
        Me.Button55.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button55.Location = New System.Drawing.Point(188, 3)
        Me.Button55.Name = "Button55"
        Me.Button55.Size = New System.Drawing.Size(33, 16)
        Me.Button55.TabIndex = 3
        Me.Button55.Text = "Clear"
        '
        'Button56
        '
        Me.Button56.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button56.Location = New System.Drawing.Point(99, 3)
        Me.Button56.Name = "Button56"
        Me.Button56.Size = New System.Drawing.Size(39, 16)
        Me.Button56.TabIndex = 1
        Me.Button56.Text = "Paste"
        '
        'Button57
        '
        Me.Button57.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button57.Location = New System.Drawing.Point(0, 3)
        Me.Button57.Name = "Button57"
        Me.Button57.Size = New System.Drawing.Size(52, 16)
        Me.Button57.TabIndex = 0
        Me.Button57.Text = "Copy All"
        '
        'rec_tbux
        '
        Me.rec_tbux.Location = New System.Drawing.Point(0, 0)
        Me.rec_tbux.Multiline = True
        Me.rec_tbux.Name = "rec_tbux"
        Me.rec_tbux.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.rec_tbux.Size = New System.Drawing.Size(224, 120)
        Me.rec_tbux.TabIndex = 2
        Me.rec_tbux.Text = "TextBox1"
        '
        'TabPage8
        '
        Me.TabPage8.AutoScroll = True
        Me.TabPage8.Controls.Add(Me.kaja_gen)
        Me.TabPage8.Location = New System.Drawing.Point(0, 0)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(224, 193)
        Me.TabPage8.Text = "Gen"
        '
        'kaja_gen
        '
        Me.kaja_gen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.kaja_gen.Location = New System.Drawing.Point(0, 0)
        Me.kaja_gen.Name = "kaja_gen"
        Me.kaja_gen.Size = New System.Drawing.Size(219, 125)
        '
        'TabPage9
        '
        Me.TabPage9.AutoScroll = True
        Me.TabPage9.Controls.Add(Me.kaja_base)
        Me.TabPage9.Location = New System.Drawing.Point(0, 0)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(224, 193)
        Me.TabPage9.Text = "Root"
        '
        'kaja_base
        '
        Me.kaja_base.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.kaja_base.Location = New System.Drawing.Point(0, 0)
        Me.kaja_base.Name = "kaja_base"
        Me.kaja_base.Size = New System.Drawing.Size(219, 125)
        '
        'TabPage10
        '
        Me.TabPage10.AutoScroll = True
        Me.TabPage10.Controls.Add(Me.kaja_stem)
        Me.TabPage10.Location = New System.Drawing.Point(0, 0)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(224, 193)
        Me.TabPage10.Text = "Stem"
        '
        'kaja_stem
        '
        Me.kaja_stem.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.kaja_stem.Location = New System.Drawing.Point(0, 0)
        Me.kaja_stem.Name = "kaja_stem"
        Me.kaja_stem.Size = New System.Drawing.Size(219, 125)
        '
        'TabPage11
        '
        Me.TabPage11.AutoScroll = True
        Me.TabPage11.Controls.Add(Me.kaja_crown)
        Me.TabPage11.Location = New System.Drawing.Point(0, 0)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(224, 193)
        Me.TabPage11.Text = "Crown"
        '
        'kaja_crown
        '
        Me.kaja_crown.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.kaja_crown.Location = New System.Drawing.Point(0, 0)
        Me.kaja_crown.Name = "kaja_crown"
        Me.kaja_crown.Size = New System.Drawing.Size(219, 125)
        '
        'TabPage12
        '
        Me.TabPage12.AutoScroll = True
        Me.TabPage12.Controls.Add(Me.kaja_other)
        Me.TabPage12.Location = New System.Drawing.Point(0, 0)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Size = New System.Drawing.Size(224, 193)
        Me.TabPage12.Text = "Other"
        '
        'kaja_other
        '
        Me.kaja_other.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.kaja_other.Location = New System.Drawing.Point(0, 0)
        Me.kaja_other.Name = "kaja_other"
        Me.kaja_other.Size = New System.Drawing.Size(219, 125)
        '
        'hii
        '
        Me.hii.AutoScroll = True
        Me.hii.Controls.Add(Me.Panel7)
        Me.hii.Location = New System.Drawing.Point(0, 0)
        Me.hii.Name = "hii"
        Me.hii.Size = New System.Drawing.Size(232, 219)
        Me.hii.Text = "Hgt"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Button62)
        Me.Panel7.Controls.Add(Me.Button19)
        Me.Panel7.Controls.Add(Me.Button18)
        Me.Panel7.Controls.Add(Me.dd_lab)
        Me.Panel7.Controls.Add(Me.dc_tb)
        Me.Panel7.Controls.Add(Me.db_tb)
        Me.Panel7.Controls.Add(Me.Label26)
        Me.Panel7.Controls.Add(Me.Label25)
        Me.Panel7.Controls.Add(Me.Label24)
        Me.Panel7.Controls.Add(Me.aa_tb)
        Me.Panel7.Controls.Add(Me.PictureBox1)
        Me.Panel7.Location = New System.Drawing.Point(3, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(224, 352)
        '
        'Button62
        '
        Me.Button62.BackColor = System.Drawing.Color.Yellow
        Me.Button62.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button62.Location = New System.Drawing.Point(162, 147)
        Me.Button62.Name = "Button62"
        Me.Button62.Size = New System.Drawing.Size(38, 16)
        Me.Button62.TabIndex = 370
        Me.Button62.Text = "Panel"
        '
        'Button19
        '
        Me.Button19.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Button19.Location = New System.Drawing.Point(162, 176)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(38, 36)
        Me.Button19.TabIndex = 11
        Me.Button19.Text = "Calc"
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(162, 215)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(38, 17)
        Me.Button18.TabIndex = 10
        Me.Button18.Text = "Use"
        '
        'dd_lab
        '
        Me.dd_lab.BackColor = System.Drawing.SystemColors.Highlight
        Me.dd_lab.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.dd_lab.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dd_lab.Location = New System.Drawing.Point(11, 215)
        Me.dd_lab.Name = "dd_lab"
        Me.dd_lab.Size = New System.Drawing.Size(145, 17)
        Me.dd_lab.Text = "Label27"
        '
        'dc_tb
        '
        Me.dc_tb.Location = New System.Drawing.Point(110, 191)
        Me.dc_tb.Name = "dc_tb"
        Me.dc_tb.Size = New System.Drawing.Size(46, 21)
        Me.dc_tb.TabIndex = 8
        Me.dc_tb.Text = "TextBox3"
        '
        'db_tb
        '
        Me.db_tb.Location = New System.Drawing.Point(110, 169)
        Me.db_tb.Name = "db_tb"
        Me.db_tb.Size = New System.Drawing.Size(46, 21)
        Me.db_tb.TabIndex = 7
        Me.db_tb.Text = "TextBox2"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(10, 171)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(102, 20)
        Me.Label26.Text = "Distance B (m):"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(10, 192)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(94, 20)
        Me.Label25.Text = "Distance C (m):"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(10, 149)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(100, 20)
        Me.Label24.Text = "Angle A (0-90) :"
        '
        'aa_tb
        '
        Me.aa_tb.Location = New System.Drawing.Point(110, 147)
        Me.aa_tb.Name = "aa_tb"
        Me.aa_tb.Size = New System.Drawing.Size(46, 21)
        Me.aa_tb.TabIndex = 1
        Me.aa_tb.Text = "TextBox1"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(10, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(189, 138)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'pref_tab
        '
        Me.pref_tab.AutoScroll = True
        Me.pref_tab.Controls.Add(Me.errtab)
        Me.pref_tab.Location = New System.Drawing.Point(0, 0)
        Me.pref_tab.Name = "pref_tab"
        Me.pref_tab.Size = New System.Drawing.Size(232, 242)
        Me.pref_tab.Text = "Sett"
        '
        'errtab
        '
        Me.errtab.Controls.Add(Me.TabPage15)
        Me.errtab.Controls.Add(Me.echk_tb)
        Me.errtab.Controls.Add(Me.name_tb)
        Me.errtab.Controls.Add(Me.TabPage17)
        Me.errtab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.errtab.Location = New System.Drawing.Point(0, 0)
        Me.errtab.Name = "errtab"
        Me.errtab.SelectedIndex = 0
        Me.errtab.Size = New System.Drawing.Size(232, 242)
        Me.errtab.TabIndex = 0
        '
        'TabPage15
        '
        Me.TabPage15.AutoScroll = True
        Me.TabPage15.Controls.Add(Me.Panel5)
        Me.TabPage15.Location = New System.Drawing.Point(0, 0)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Size = New System.Drawing.Size(232, 219)
        Me.TabPage15.Text = "Site"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel5.Controls.Add(Me.Button82)
        Me.Panel5.Controls.Add(Me.Button59)
        Me.Panel5.Controls.Add(Me.Button35)
        Me.Panel5.Controls.Add(Me.dtb)
        Me.Panel5.Controls.Add(Me.notey_tb)
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Controls.Add(Me.job_tb)
        Me.Panel5.Controls.Add(Me.Label15)
        Me.Panel5.Controls.Add(Me.surv_tb)
        Me.Panel5.Controls.Add(Me.Site_gh)
        Me.Panel5.Controls.Add(Me.site_tb)
        Me.Panel5.Controls.Add(Me.Label20)
        Me.Panel5.Controls.Add(Me.Label21)
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(217, 415)
        '
        'Button82
        '
        Me.Button82.BackColor = System.Drawing.Color.Yellow
        Me.Button82.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button82.Location = New System.Drawing.Point(176, 99)
        Me.Button82.Name = "Button82"
        Me.Button82.Size = New System.Drawing.Size(38, 16)
        Me.Button82.TabIndex = 373
        Me.Button82.Text = "Panel"
        '
        'Button59
        '
        Me.Button59.BackColor = System.Drawing.Color.Yellow
        Me.Button59.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button59.Location = New System.Drawing.Point(174, 300)
        Me.Button59.Name = "Button59"
        Me.Button59.Size = New System.Drawing.Size(38, 16)
        Me.Button59.TabIndex = 367
        Me.Button59.Text = "Panel"
        '
        'Button35
        '
        Me.Button35.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Button35.Location = New System.Drawing.Point(7, 300)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(77, 16)
        Me.Button35.TabIndex = 42
        Me.Button35.Text = "Clear All"
        '
        'dtb
        '
        Me.dtb.Location = New System.Drawing.Point(62, 74)
        Me.dtb.Name = "dtb"
        Me.dtb.Size = New System.Drawing.Size(152, 21)
        Me.dtb.TabIndex = 36
        Me.dtb.Text = "TextBox1"
        '
        'notey_tb
        '
        Me.notey_tb.Location = New System.Drawing.Point(2, 119)
        Me.notey_tb.Multiline = True
        Me.notey_tb.Name = "notey_tb"
        Me.notey_tb.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.notey_tb.Size = New System.Drawing.Size(210, 175)
        Me.notey_tb.TabIndex = 12
        Me.notey_tb.Text = "TextBox4"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 24)
        Me.Label1.Text = "Job No:"
        '
        'job_tb
        '
        Me.job_tb.Location = New System.Drawing.Point(62, 27)
        Me.job_tb.Name = "job_tb"
        Me.job_tb.Size = New System.Drawing.Size(152, 21)
        Me.job_tb.TabIndex = 9
        Me.job_tb.Text = "TextBox1"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(3, 75)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(45, 24)
        Me.Label15.Text = "Date:"
        '
        'surv_tb
        '
        Me.surv_tb.Location = New System.Drawing.Point(62, 50)
        Me.surv_tb.Name = "surv_tb"
        Me.surv_tb.Size = New System.Drawing.Size(152, 21)
        Me.surv_tb.TabIndex = 3
        Me.surv_tb.Text = "TextBox1"
        '
        'Site_gh
        '
        Me.Site_gh.Location = New System.Drawing.Point(3, 5)
        Me.Site_gh.Name = "Site_gh"
        Me.Site_gh.Size = New System.Drawing.Size(33, 24)
        Me.Site_gh.Text = "Site:"
        '
        'site_tb
        '
        Me.site_tb.Location = New System.Drawing.Point(62, 4)
        Me.site_tb.Name = "site_tb"
        Me.site_tb.Size = New System.Drawing.Size(152, 21)
        Me.site_tb.TabIndex = 0
        Me.site_tb.Text = "TextBox1"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(3, 52)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(66, 24)
        Me.Label20.Text = "Surveyor:"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(3, 103)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(79, 25)
        Me.Label21.Text = "Notes:"
        '
        'echk_tb
        '
        Me.echk_tb.AutoScroll = True
        Me.echk_tb.Controls.Add(Me.Panel4)
        Me.echk_tb.Location = New System.Drawing.Point(0, 0)
        Me.echk_tb.Name = "echk_tb"
        Me.echk_tb.Size = New System.Drawing.Size(232, 219)
        Me.echk_tb.Text = "Errors"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel4.Controls.Add(Me.rb33)
        Me.Panel4.Controls.Add(Me.rb32)
        Me.Panel4.Controls.Add(Me.rb31)
        Me.Panel4.Controls.Add(Me.rb30)
        Me.Panel4.Controls.Add(Me.rb29)
        Me.Panel4.Controls.Add(Me.rb28)
        Me.Panel4.Controls.Add(Me.rb27)
        Me.Panel4.Controls.Add(Me.rb26)
        Me.Panel4.Controls.Add(Me.rb25)
        Me.Panel4.Controls.Add(Me.rb24)
        Me.Panel4.Controls.Add(Me.rb23)
        Me.Panel4.Controls.Add(Me.rb22)
        Me.Panel4.Controls.Add(Me.rb20)
        Me.Panel4.Controls.Add(Me.rb10)
        Me.Panel4.Controls.Add(Me.rb21)
        Me.Panel4.Controls.Add(Me.rb9)
        Me.Panel4.Controls.Add(Me.rb8)
        Me.Panel4.Controls.Add(Me.rb7)
        Me.Panel4.Controls.Add(Me.rb6)
        Me.Panel4.Controls.Add(Me.rb5)
        Me.Panel4.Controls.Add(Me.rb4)
        Me.Panel4.Controls.Add(Me.rb3)
        Me.Panel4.Controls.Add(Me.rb2)
        Me.Panel4.Controls.Add(Me.rb1)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(217, 544)
        '
        'rb33
        '
        Me.rb33.Location = New System.Drawing.Point(7, 454)
        Me.rb33.Name = "rb33"
        Me.rb33.Size = New System.Drawing.Size(166, 18)
        Me.rb33.TabIndex = 39
        Me.rb33.Text = "User 5 Field"
        '
        'rb32
        '
        Me.rb32.Location = New System.Drawing.Point(7, 437)
        Me.rb32.Name = "rb32"
        Me.rb32.Size = New System.Drawing.Size(166, 18)
        Me.rb32.TabIndex = 38
        Me.rb32.Text = "User 4 Field"
        '
        'rb31
        '
        Me.rb31.Location = New System.Drawing.Point(7, 420)
        Me.rb31.Name = "rb31"
        Me.rb31.Size = New System.Drawing.Size(166, 18)
        Me.rb31.TabIndex = 37
        Me.rb31.Text = "User 3 Field"
        '
        'rb30
        '
        Me.rb30.Location = New System.Drawing.Point(7, 403)
        Me.rb30.Name = "rb30"
        Me.rb30.Size = New System.Drawing.Size(166, 18)
        Me.rb30.TabIndex = 36
        Me.rb30.Text = "User 2 Field"
        '
        'rb29
        '
        Me.rb29.Location = New System.Drawing.Point(7, 386)
        Me.rb29.Name = "rb29"
        Me.rb29.Size = New System.Drawing.Size(166, 18)
        Me.rb29.TabIndex = 35
        Me.rb29.Text = "User 1 Field"
        '
        'rb28
        '
        Me.rb28.Location = New System.Drawing.Point(7, 359)
        Me.rb28.Name = "rb28"
        Me.rb28.Size = New System.Drawing.Size(166, 18)
        Me.rb28.TabIndex = 33
        Me.rb28.Text = "Life Expectancy"
        '
        'rb27
        '
        Me.rb27.Location = New System.Drawing.Point(7, 342)
        Me.rb27.Name = "rb27"
        Me.rb27.Size = New System.Drawing.Size(166, 18)
        Me.rb27.TabIndex = 32
        Me.rb27.Text = "P/ Condition"
        '
        'rb26
        '
        Me.rb26.Location = New System.Drawing.Point(7, 145)
        Me.rb26.Name = "rb26"
        Me.rb26.Size = New System.Drawing.Size(166, 18)
        Me.rb26.TabIndex = 31
        Me.rb26.Text = "Category"
        '
        'rb25
        '
        Me.rb25.Location = New System.Drawing.Point(7, 94)
        Me.rb25.Name = "rb25"
        Me.rb25.Size = New System.Drawing.Size(166, 18)
        Me.rb25.TabIndex = 30
        Me.rb25.Text = "Height"
        '
        'rb24
        '
        Me.rb24.Location = New System.Drawing.Point(7, 76)
        Me.rb24.Name = "rb24"
        Me.rb24.Size = New System.Drawing.Size(166, 18)
        Me.rb24.TabIndex = 29
        Me.rb24.Text = "Stems"
        '
        'rb23
        '
        Me.rb23.Location = New System.Drawing.Point(7, 59)
        Me.rb23.Name = "rb23"
        Me.rb23.Size = New System.Drawing.Size(166, 18)
        Me.rb23.TabIndex = 28
        Me.rb23.Text = "Diameter"
        '
        'rb22
        '
        Me.rb22.Location = New System.Drawing.Point(7, 42)
        Me.rb22.Name = "rb22"
        Me.rb22.Size = New System.Drawing.Size(166, 18)
        Me.rb22.TabIndex = 27
        Me.rb22.Text = "Age"
        '
        'rb20
        '
        Me.rb20.Location = New System.Drawing.Point(7, 24)
        Me.rb20.Name = "rb20"
        Me.rb20.Size = New System.Drawing.Size(166, 18)
        Me.rb20.TabIndex = 25
        Me.rb20.Text = "Name"
        '
        'rb10
        '
        Me.rb10.Location = New System.Drawing.Point(7, 271)
        Me.rb10.Name = "rb10"
        Me.rb10.Size = New System.Drawing.Size(166, 18)
        Me.rb10.TabIndex = 23
        Me.rb10.Text = "Tree Density"
        '
        'rb21
        '
        Me.rb21.Location = New System.Drawing.Point(7, 176)
        Me.rb21.Name = "rb21"
        Me.rb21.Size = New System.Drawing.Size(166, 18)
        Me.rb21.TabIndex = 22
        Me.rb21.Text = "North Canopy"
        '
        'rb9
        '
        Me.rb9.Location = New System.Drawing.Point(7, 289)
        Me.rb9.Name = "rb9"
        Me.rb9.Size = New System.Drawing.Size(166, 18)
        Me.rb9.TabIndex = 20
        Me.rb9.Text = "Bat Roost Potential"
        '
        'rb8
        '
        Me.rb8.Location = New System.Drawing.Point(7, 244)
        Me.rb8.Name = "rb8"
        Me.rb8.Size = New System.Drawing.Size(205, 18)
        Me.rb8.TabIndex = 16
        Me.rb8.Text = "Ultimate Ne/Nw/Se/Sw canopy"
        '
        'rb7
        '
        Me.rb7.Location = New System.Drawing.Point(7, 227)
        Me.rb7.Name = "rb7"
        Me.rb7.Size = New System.Drawing.Size(205, 18)
        Me.rb7.TabIndex = 15
        Me.rb7.Text = "Ultimate N/S/E/W canopy"
        '
        'rb6
        '
        Me.rb6.Location = New System.Drawing.Point(7, 128)
        Me.rb6.Name = "rb6"
        Me.rb6.Size = New System.Drawing.Size(166, 18)
        Me.rb6.TabIndex = 13
        Me.rb6.Text = "Ultimate Height"
        '
        'rb5
        '
        Me.rb5.Location = New System.Drawing.Point(7, 323)
        Me.rb5.Name = "rb5"
        Me.rb5.Size = New System.Drawing.Size(130, 22)
        Me.rb5.TabIndex = 11
        Me.rb5.Text = "X and Y Position"
        '
        'rb4
        '
        Me.rb4.Location = New System.Drawing.Point(7, 305)
        Me.rb4.Name = "rb4"
        Me.rb4.Size = New System.Drawing.Size(130, 22)
        Me.rb4.TabIndex = 10
        Me.rb4.Text = "TPO"
        '
        'rb3
        '
        Me.rb3.Location = New System.Drawing.Point(7, 210)
        Me.rb3.Name = "rb3"
        Me.rb3.Size = New System.Drawing.Size(205, 18)
        Me.rb3.TabIndex = 9
        Me.rb3.Text = "NE, SE, NW, SW canopy"
        '
        'rb2
        '
        Me.rb2.Location = New System.Drawing.Point(7, 193)
        Me.rb2.Name = "rb2"
        Me.rb2.Size = New System.Drawing.Size(205, 18)
        Me.rb2.TabIndex = 8
        Me.rb2.Text = "South, East, West canopy"
        '
        'rb1
        '
        Me.rb1.Location = New System.Drawing.Point(7, 111)
        Me.rb1.Name = "rb1"
        Me.rb1.Size = New System.Drawing.Size(166, 18)
        Me.rb1.TabIndex = 7
        Me.rb1.Text = "Lower Crown Height"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(5, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(207, 17)
        Me.Label3.Text = "Set Fields for Error Checking"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'name_tb
        '
        Me.name_tb.AutoScroll = True
        Me.name_tb.Controls.Add(Me.Panel10)
        Me.name_tb.Location = New System.Drawing.Point(0, 0)
        Me.name_tb.Name = "name_tb"
        Me.name_tb.Size = New System.Drawing.Size(232, 219)
        Me.name_tb.Text = "Display"
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel10.Controls.Add(Me.Button58)
        Me.Panel10.Controls.Add(Me.soe_but)
        Me.Panel10.Controls.Add(Me.pref_tab_xyp)
        Me.Panel10.Controls.Add(Me.pref_tab_np)
        Me.Panel10.Controls.Add(Me.pref_tab_cp)
        Me.Panel10.Controls.Add(Me.Panel15)
        Me.Panel10.Controls.Add(Me.jannapanna)
        Me.Panel10.Controls.Add(Me.pref_tab_order)
        Me.Panel10.Controls.Add(Me.catti)
        Me.Panel10.Controls.Add(Me.Label4)
        Me.Panel10.Controls.Add(Me.map_cok)
        Me.Panel10.Controls.Add(Me.Label2)
        Me.Panel10.Controls.Add(Me.u3)
        Me.Panel10.Controls.Add(Me.Label28)
        Me.Panel10.Controls.Add(Me.u2)
        Me.Panel10.Controls.Add(Me.Label27)
        Me.Panel10.Controls.Add(Me.u1)
        Me.Panel10.Controls.Add(Me.Label22)
        Me.Panel10.Location = New System.Drawing.Point(0, 0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(217, 702)
        '
        'Button58
        '
        Me.Button58.BackColor = System.Drawing.Color.Yellow
        Me.Button58.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button58.Location = New System.Drawing.Point(176, 344)
        Me.Button58.Name = "Button58"
        Me.Button58.Size = New System.Drawing.Size(38, 16)
        Me.Button58.TabIndex = 367
        Me.Button58.Text = "Panel"
        '
        'soe_but
        '
        Me.soe_but.Checked = True
        Me.soe_but.CheckState = System.Windows.Forms.CheckState.Checked
        Me.soe_but.Location = New System.Drawing.Point(5, 339)
        Me.soe_but.Name = "soe_but"
        Me.soe_but.Size = New System.Drawing.Size(164, 15)
        Me.soe_but.TabIndex = 398
        Me.soe_but.Text = "Store Tree on Edit Exit"
        '
        'pref_tab_xyp
        '
        Me.pref_tab_xyp.Location = New System.Drawing.Point(5, 304)
        Me.pref_tab_xyp.Name = "pref_tab_xyp"
        Me.pref_tab_xyp.Size = New System.Drawing.Size(205, 18)
        Me.pref_tab_xyp.TabIndex = 390
        Me.pref_tab_xyp.Text = "Show X/Y Panel"
        '
        'pref_tab_np
        '
        Me.pref_tab_np.Location = New System.Drawing.Point(5, 270)
        Me.pref_tab_np.Name = "pref_tab_np"
        Me.pref_tab_np.Size = New System.Drawing.Size(205, 18)
        Me.pref_tab_np.TabIndex = 389
        Me.pref_tab_np.Text = "Show Name Panel"
        '
        'pref_tab_cp
        '
        Me.pref_tab_cp.Location = New System.Drawing.Point(5, 287)
        Me.pref_tab_cp.Name = "pref_tab_cp"
        Me.pref_tab_cp.Size = New System.Drawing.Size(205, 18)
        Me.pref_tab_cp.TabIndex = 388
        Me.pref_tab_cp.Text = "Show Comment Panel"
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.LightGray
        Me.Panel15.Controls.Add(Me.rs1x)
        Me.Panel15.Controls.Add(Me.rs1m)
        Me.Panel15.Controls.Add(Me.rm2m)
        Me.Panel15.Controls.Add(Me.rs2m)
        Me.Panel15.Controls.Add(Me.Label31)
        Me.Panel15.Controls.Add(Me.rm2x)
        Me.Panel15.Controls.Add(Me.Label32)
        Me.Panel15.Controls.Add(Me.rs2x)
        Me.Panel15.Controls.Add(Me.Label30)
        Me.Panel15.Controls.Add(Me.rm1m)
        Me.Panel15.Controls.Add(Me.rm1x)
        Me.Panel15.Controls.Add(Me.Label18)
        Me.Panel15.Controls.Add(Me.Label17)
        Me.Panel15.Controls.Add(Me.Label14)
        Me.Panel15.Location = New System.Drawing.Point(1, 486)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(216, 137)
        '
        'rs1x
        '
        Me.rs1x.Location = New System.Drawing.Point(165, 24)
        Me.rs1x.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.rs1x.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.rs1x.Name = "rs1x"
        Me.rs1x.Size = New System.Drawing.Size(49, 22)
        Me.rs1x.TabIndex = 389
        Me.rs1x.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'rs1m
        '
        Me.rs1m.Location = New System.Drawing.Point(111, 24)
        Me.rs1m.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.rs1m.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.rs1m.Name = "rs1m"
        Me.rs1m.Size = New System.Drawing.Size(49, 22)
        Me.rs1m.TabIndex = 388
        Me.rs1m.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'rm2m
        '
        Me.rm2m.Location = New System.Drawing.Point(111, 106)
        Me.rm2m.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.rm2m.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.rm2m.Name = "rm2m"
        Me.rm2m.Size = New System.Drawing.Size(49, 22)
        Me.rm2m.TabIndex = 403
        Me.rm2m.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'rs2m
        '
        Me.rs2m.Location = New System.Drawing.Point(111, 82)
        Me.rs2m.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.rs2m.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.rs2m.Name = "rs2m"
        Me.rs2m.Size = New System.Drawing.Size(49, 22)
        Me.rs2m.TabIndex = 401
        Me.rs2m.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label31.Location = New System.Drawing.Point(-1, 109)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(139, 20)
        Me.Label31.Text = "RPR2-Multiple Stems"
        '
        'rm2x
        '
        Me.rm2x.Location = New System.Drawing.Point(165, 106)
        Me.rm2x.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.rm2x.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.rm2x.Name = "rm2x"
        Me.rm2x.Size = New System.Drawing.Size(49, 22)
        Me.rm2x.TabIndex = 404
        Me.rm2x.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label32.Location = New System.Drawing.Point(-1, 85)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(124, 20)
        Me.Label32.Text = "RPR2-Single Stems"
        '
        'rs2x
        '
        Me.rs2x.Location = New System.Drawing.Point(165, 82)
        Me.rs2x.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.rs2x.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.rs2x.Name = "rs2x"
        Me.rs2x.Size = New System.Drawing.Size(49, 22)
        Me.rs2x.TabIndex = 402
        Me.rs2x.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label30.Location = New System.Drawing.Point(-1, 51)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(112, 20)
        Me.Label30.Text = "RPR-Multiple Stems"
        '
        'rm1m
        '
        Me.rm1m.Location = New System.Drawing.Point(111, 48)
        Me.rm1m.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.rm1m.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.rm1m.Name = "rm1m"
        Me.rm1m.Size = New System.Drawing.Size(49, 22)
        Me.rm1m.TabIndex = 396
        Me.rm1m.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'rm1x
        '
        Me.rm1x.Location = New System.Drawing.Point(165, 48)
        Me.rm1x.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.rm1x.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.rm1x.Name = "rm1x"
        Me.rm1x.Size = New System.Drawing.Size(49, 22)
        Me.rm1x.TabIndex = 397
        Me.rm1x.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label18.Location = New System.Drawing.Point(-1, 27)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(104, 20)
        Me.Label18.Text = "RPR-Single Stems"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label17.Location = New System.Drawing.Point(185, 5)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(44, 20)
        Me.Label17.Text = "Max"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label14.Location = New System.Drawing.Point(113, 5)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(55, 20)
        Me.Label14.Text = "Multiplier"
        '
        'jannapanna
        '
        Me.jannapanna.BackColor = System.Drawing.Color.Thistle
        Me.jannapanna.Controls.Add(Me.aft)
        Me.jannapanna.Controls.Add(Me.afs)
        Me.jannapanna.Controls.Add(Me.Button76)
        Me.jannapanna.Controls.Add(Me.Button75)
        Me.jannapanna.Controls.Add(Me.Label7)
        Me.jannapanna.Controls.Add(Me.Button70)
        Me.jannapanna.Controls.Add(Me.Button68)
        Me.jannapanna.Controls.Add(Me.Button67)
        Me.jannapanna.Controls.Add(Me.Button2)
        Me.jannapanna.Location = New System.Drawing.Point(1, 0)
        Me.jannapanna.Name = "jannapanna"
        Me.jannapanna.Size = New System.Drawing.Size(207, 268)
        '
        'aft
        '
        Me.aft.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.aft.Location = New System.Drawing.Point(133, 0)
        Me.aft.Name = "aft"
        Me.aft.Size = New System.Drawing.Size(71, 262)
        Me.aft.TabIndex = 1
        '
        'afs
        '
        Me.afs.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.afs.Items.Add("Age")
        Me.afs.Items.Add("Diameter")
        Me.afs.Items.Add("Height")
        Me.afs.Items.Add("Ult-Height")
        Me.afs.Items.Add("Low-Height")
        Me.afs.Items.Add("Category")
        Me.afs.Items.Add("Life Exp")
        Me.afs.Items.Add("Condition")
        Me.afs.Items.Add("Bat Roost")
        Me.afs.Items.Add("Density")
        Me.afs.Items.Add("TPO")
        Me.afs.Items.Add(u1l_defs)
        Me.afs.Items.Add(u2l_defs)
        Me.afs.Items.Add(u3l_defs)
        Me.afs.Items.Add(u4l_defs)
        Me.afs.Items.Add(u5l_defs)
        Me.afs.Items.Add("NESW Canopy")
        Me.afs.Items.Add("NE/SE Canopy")
        Me.afs.Location = New System.Drawing.Point(3, 0)
        Me.afs.Name = "afs"
        Me.afs.Size = New System.Drawing.Size(76, 262)
        Me.afs.TabIndex = 0
        '
        'Button76
        '
        Me.Button76.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button76.Location = New System.Drawing.Point(82, 222)
        Me.Button76.Name = "Button76"
        Me.Button76.Size = New System.Drawing.Size(45, 22)
        Me.Button76.TabIndex = 9
        Me.Button76.Text = "Clear"
        '
        'Button75
        '
        Me.Button75.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button75.Location = New System.Drawing.Point(82, 179)
        Me.Button75.Name = "Button75"
        Me.Button75.Size = New System.Drawing.Size(45, 22)
        Me.Button75.TabIndex = 8
        Me.Button75.Text = "All >>"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Thistle
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(77, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 30)
        Me.Label7.Text = "Set Field Order"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button70
        '
        Me.Button70.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button70.Location = New System.Drawing.Point(82, 30)
        Me.Button70.Name = "Button70"
        Me.Button70.Size = New System.Drawing.Size(45, 22)
        Me.Button70.TabIndex = 5
        Me.Button70.Text = "Down"
        '
        'Button68
        '
        Me.Button68.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button68.Location = New System.Drawing.Point(82, 4)
        Me.Button68.Name = "Button68"
        Me.Button68.Size = New System.Drawing.Size(45, 22)
        Me.Button68.TabIndex = 4
        Me.Button68.Text = "Up"
        '
        'Button67
        '
        Me.Button67.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button67.Location = New System.Drawing.Point(82, 140)
        Me.Button67.Name = "Button67"
        Me.Button67.Size = New System.Drawing.Size(45, 22)
        Me.Button67.TabIndex = 3
        Me.Button67.Text = "<<"
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Button2.Location = New System.Drawing.Point(82, 114)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(45, 22)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = ">>"
        '
        'pref_tab_order
        '
        Me.pref_tab_order.Location = New System.Drawing.Point(5, 321)
        Me.pref_tab_order.Name = "pref_tab_order"
        Me.pref_tab_order.Size = New System.Drawing.Size(205, 18)
        Me.pref_tab_order.TabIndex = 382
        Me.pref_tab_order.Text = "Display Canopy order as NESW"
        '
        'catti
        '
        Me.catti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.catti.Items.Add("BS5837")
        Me.catti.Items.Add("Tree AZ")
        Me.catti.Location = New System.Drawing.Point(93, 458)
        Me.catti.Name = "catti"
        Me.catti.Size = New System.Drawing.Size(118, 22)
        Me.catti.TabIndex = 375
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label4.Location = New System.Drawing.Point(1, 462)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 17)
        Me.Label4.Text = "Category System:"
        '
        'map_cok
        '
        Me.map_cok.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.map_cok.Items.Add("Black")
        Me.map_cok.Items.Add("Dark Grey")
        Me.map_cok.Items.Add("Dark Magenta")
        Me.map_cok.Items.Add("Light Blue")
        Me.map_cok.Location = New System.Drawing.Point(93, 433)
        Me.map_cok.Name = "map_cok"
        Me.map_cok.Size = New System.Drawing.Size(118, 22)
        Me.map_cok.TabIndex = 48
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(4, 438)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 17)
        Me.Label2.Text = "Map Colour:"
        '
        'u3
        '
        Me.u3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.u3.Location = New System.Drawing.Point(64, 409)
        Me.u3.MaxLength = 30
        Me.u3.Name = "u3"
        Me.u3.Size = New System.Drawing.Size(150, 19)
        Me.u3.TabIndex = 34
        Me.u3.Text = "TextBox1"
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label28.Location = New System.Drawing.Point(2, 411)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(69, 17)
        Me.Label28.Text = "User Tag 3:"
        '
        'u2
        '
        Me.u2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.u2.Location = New System.Drawing.Point(64, 387)
        Me.u2.MaxLength = 30
        Me.u2.Name = "u2"
        Me.u2.Size = New System.Drawing.Size(150, 19)
        Me.u2.TabIndex = 31
        Me.u2.Text = "TextBox1"
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label27.Location = New System.Drawing.Point(2, 389)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(69, 17)
        Me.Label27.Text = "User Tag 2:"
        '
        'u1
        '
        Me.u1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.u1.Location = New System.Drawing.Point(64, 365)
        Me.u1.MaxLength = 30
        Me.u1.Name = "u1"
        Me.u1.Size = New System.Drawing.Size(150, 19)
        Me.u1.TabIndex = 19
        Me.u1.Text = "TextBox1"
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label22.Location = New System.Drawing.Point(2, 367)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(69, 17)
        Me.Label22.Text = "User Tag 1:"
        '
        'TabPage17
        '
        Me.TabPage17.AutoScroll = True
        Me.TabPage17.Controls.Add(Me.Panel13)
        Me.TabPage17.Location = New System.Drawing.Point(0, 0)
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage17.Size = New System.Drawing.Size(232, 219)
        Me.TabPage17.Text = "Export"
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel13.Controls.Add(Me.cmd)
        Me.Panel13.Controls.Add(Me.ictt)
        Me.Panel13.Controls.Add(Me.dfhl)
        Me.Panel13.Controls.Add(Me.Panel14)
        Me.Panel13.Controls.Add(Me.Button77)
        Me.Panel13.Location = New System.Drawing.Point(1, 0)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(217, 375)
        '
        'cmd
        '
        Me.cmd.Checked = True
        Me.cmd.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cmd.Location = New System.Drawing.Point(4, 257)
        Me.cmd.Name = "cmd"
        Me.cmd.Size = New System.Drawing.Size(205, 18)
        Me.cmd.TabIndex = 386
        Me.cmd.Text = "Consolidate Multiple Diameters"
        '
        'ictt
        '
        Me.ictt.Location = New System.Drawing.Point(4, 238)
        Me.ictt.Name = "ictt"
        Me.ictt.Size = New System.Drawing.Size(205, 18)
        Me.ictt.TabIndex = 384
        Me.ictt.Text = "Include Type (T,G) with Tag"
        '
        'dfhl
        '
        Me.dfhl.Location = New System.Drawing.Point(4, 221)
        Me.dfhl.Name = "dfhl"
        Me.dfhl.Size = New System.Drawing.Size(205, 18)
        Me.dfhl.TabIndex = 383
        Me.dfhl.Text = "Display Field Header Line"
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.OliveDrab
        Me.Panel14.Controls.Add(Me.et2)
        Me.Panel14.Controls.Add(Me.et1)
        Me.Panel14.Controls.Add(Me.Button14)
        Me.Panel14.Controls.Add(Me.Button16)
        Me.Panel14.Controls.Add(Me.Label9)
        Me.Panel14.Controls.Add(Me.Button37)
        Me.Panel14.Controls.Add(Me.Button46)
        Me.Panel14.Controls.Add(Me.Button73)
        Me.Panel14.Controls.Add(Me.Button74)
        Me.Panel14.Location = New System.Drawing.Point(1, 0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(213, 216)
        '
        'et2
        '
        Me.et2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.et2.Location = New System.Drawing.Point(129, 0)
        Me.et2.Name = "et2"
        Me.et2.Size = New System.Drawing.Size(84, 210)
        Me.et2.TabIndex = 1
        '
        'et1
        '
        Me.et1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.et1.Items.Add("Type")
        Me.et1.Items.Add("Tag")
        Me.et1.Items.Add("Name")
        Me.et1.Items.Add("Latin")
        Me.et1.Items.Add("Age")
        Me.et1.Items.Add("Diameter")
        Me.et1.Items.Add("Stems")
        Me.et1.Items.Add("Height")
        Me.et1.Items.Add("Ult-Height")
        Me.et1.Items.Add("Low-Height")
        Me.et1.Items.Add("North")
        Me.et1.Items.Add("South")
        Me.et1.Items.Add("East")
        Me.et1.Items.Add("West")
        Me.et1.Items.Add("Category")
        Me.et1.Items.Add("Condition")
        Me.et1.Items.Add("Life Exp")
        Me.et1.Items.Add("Bat Roost")
        Me.et1.Items.Add("Density")
        Me.et1.Items.Add("TPO")
        Me.et1.Items.Add("Comments")
        Me.et1.Items.Add("Recommendations")
        Me.et1.Items.Add("Flags")
    End Sub

End Class
