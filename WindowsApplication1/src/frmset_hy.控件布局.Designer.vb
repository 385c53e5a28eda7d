Partial Class frmset_hy
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkhy_jjfs_hyj_use_lszk = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Btnhelp = New System.Windows.Forms.Button()
        Me.Btnsave = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.opthy_jjfs_hyzk = New System.Windows.Forms.RadioButton()
        Me.opthy_jjfs_sphylbzk = New System.Windows.Forms.RadioButton()
        Me.opthy_jjfs_hyj = New System.Windows.Forms.RadioButton()
        Me.opthy_jjfs_hyxfzk = New System.Windows.Forms.RadioButton()
        Me.opthy_jjfs_hylbzk = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Nudhy_jjfs_hyxfzk_zk0 = New System.Windows.Forms.NumericUpDown()
        Me.txthy_jjfs_hyxfzk_ljxfje0 = New System.Windows.Forms.TextBox()
        Me.txthy_jjfs_hyxfzk_ljxfje1 = New System.Windows.Forms.TextBox()
        Me.Nudhy_jjfs_hyxfzk_zk1 = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txthy_jjfs_hyxfzk_ljxfje2 = New System.Windows.Forms.TextBox()
        Me.Nudhy_jjfs_hyxfzk_zk2 = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txthy_jjfs_hyxfzk_ljxfje3 = New System.Windows.Forms.TextBox()
        Me.Nudhy_jjfs_hyxfzk_zk3 = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.chkjf_zksp_nojf = New System.Windows.Forms.CheckBox()
        Me.chkjf_tjsp_nojf = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.optjf_hs_value_bs = New System.Windows.Forms.RadioButton()
        Me.optjf_hs_value_lj = New System.Windows.Forms.RadioButton()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.chkjf_hyjs_nojf = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.btnjf_hs_hylb = New System.Windows.Forms.Button()
        Me.btnjf_hs_splb = New System.Windows.Forms.Button()
        Me.Txtjf_hs_allsp_je = New System.Windows.Forms.TextBox()
        Me.optjf_hs_splb = New System.Windows.Forms.RadioButton()
        Me.optjf_hs_hylb = New System.Windows.Forms.RadioButton()
        Me.optjf_hs_allsp = New System.Windows.Forms.RadioButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtjf_auto_cz_ds = New System.Windows.Forms.TextBox()
        Me.chkjf_auto_cz = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Chkjf_Use = New System.Windows.Forms.CheckBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.chkHylb_Up_Allow_dec = New System.Windows.Forms.CheckBox()
        Me.cmbUp_hylb_name4 = New System.Windows.Forms.ComboBox()
        Me.txtUp_hylb_ljje4 = New System.Windows.Forms.TextBox()
        Me.txtUp_hylb_xfje4 = New System.Windows.Forms.TextBox()
        Me.cmbUp_hylb_name3 = New System.Windows.Forms.ComboBox()
        Me.txtUp_hylb_ljje3 = New System.Windows.Forms.TextBox()
        Me.txtUp_hylb_xfje3 = New System.Windows.Forms.TextBox()
        Me.cmbUp_hylb_name2 = New System.Windows.Forms.ComboBox()
        Me.txtUp_hylb_ljje2 = New System.Windows.Forms.TextBox()
        Me.txtUp_hylb_xfje2 = New System.Windows.Forms.TextBox()
        Me.cmbUp_hylb_name1 = New System.Windows.Forms.ComboBox()
        Me.txtUp_hylb_ljje1 = New System.Windows.Forms.TextBox()
        Me.txtUp_hylb_xfje1 = New System.Windows.Forms.TextBox()
        Me.cmbUp_hylb_name0 = New System.Windows.Forms.ComboBox()
        Me.txtUp_hylb_ljje0 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtUp_hylb_xfje0 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chkUp_hylb_use = New System.Windows.Forms.CheckBox()
        Me.TabPage_IC = New System.Windows.Forms.TabPage()
        Me.groupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbSoftVer = New System.Windows.Forms.Label()
        Me.lbHardVer = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lbBaud = New System.Windows.Forms.Label()
        Me.lbPort = New System.Windows.Forms.Label()
        Me.comboBaud = New System.Windows.Forms.ComboBox()
        Me.comboPort = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.chkHy_JfFL_use = New System.Windows.Forms.CheckBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.nudHy_JfFL_level_2 = New System.Windows.Forms.NumericUpDown()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.nudHy_JfFL_level_1 = New System.Windows.Forms.NumericUpDown()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.Nudhy_jjfs_hyxfzk_zk0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nudhy_jjfs_hyxfzk_zk1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nudhy_jjfs_hyxfzk_zk2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nudhy_jjfs_hyxfzk_zk3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabPage_IC.SuspendLayout()
        Me.groupBox1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.nudHy_JfFL_level_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHy_JfFL_level_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkhy_jjfs_hyj_use_lszk
        '
        Me.chkhy_jjfs_hyj_use_lszk.AutoSize = True
        Me.chkhy_jjfs_hyj_use_lszk.Location = New System.Drawing.Point(102, 30)
        Me.chkhy_jjfs_hyj_use_lszk.Margin = New System.Windows.Forms.Padding(2)
        Me.chkhy_jjfs_hyj_use_lszk.Name = "chkhy_jjfs_hyj_use_lszk"
        Me.chkhy_jjfs_hyj_use_lszk.Size = New System.Drawing.Size(120, 16)
        Me.chkhy_jjfs_hyj_use_lszk.TabIndex = 1
        Me.chkhy_jjfs_hyj_use_lszk.Text = "同时使用零售折扣"
        Me.chkhy_jjfs_hyj_use_lszk.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Silver
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.Panel2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 50)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(801, 44)
        Me.Panel3.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Btnhelp)
        Me.Panel2.Controls.Add(Me.Btnsave)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel2.Size = New System.Drawing.Size(669, 40)
        Me.Panel2.TabIndex = 0
        '
        'Btnhelp
        '
        Me.Btnhelp.Image = My.Resources.Resources.问号
        Me.Btnhelp.Location = New System.Drawing.Point(93, 18)
        Me.Btnhelp.Name = "Btnhelp"
        Me.Btnhelp.Size = New System.Drawing.Size(20, 17)
        Me.Btnhelp.TabIndex = 722
        Me.Btnhelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnhelp.UseVisualStyleBackColor = True
        '
        'Btnsave
        '
        Me.Btnsave.AutoSize = True
        Me.Btnsave.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnsave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnsave.Location = New System.Drawing.Point(4, 5)
        Me.Btnsave.Name = "Btnsave"
        Me.Btnsave.Size = New System.Drawing.Size(75, 30)
        Me.Btnsave.TabIndex = 0
        Me.Btnsave.Text = "&S 保存"
        Me.Btnsave.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.LBmain)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(801, 50)
        Me.Panel5.TabIndex = 173
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LBmain.Location = New System.Drawing.Point(10, 17)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(93, 20)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "会员设置"
        '
        'opthy_jjfs_hyzk
        '
        Me.opthy_jjfs_hyzk.AutoSize = True
        Me.opthy_jjfs_hyzk.Location = New System.Drawing.Point(26, 94)
        Me.opthy_jjfs_hyzk.Margin = New System.Windows.Forms.Padding(2)
        Me.opthy_jjfs_hyzk.Name = "opthy_jjfs_hyzk"
        Me.opthy_jjfs_hyzk.Size = New System.Drawing.Size(71, 16)
        Me.opthy_jjfs_hyzk.TabIndex = 2
        Me.opthy_jjfs_hyzk.Text = "会员折扣"
        Me.opthy_jjfs_hyzk.UseVisualStyleBackColor = True
        '
        'opthy_jjfs_sphylbzk
        '
        Me.opthy_jjfs_sphylbzk.AutoSize = True
        Me.opthy_jjfs_sphylbzk.Location = New System.Drawing.Point(26, 188)
        Me.opthy_jjfs_sphylbzk.Margin = New System.Windows.Forms.Padding(2)
        Me.opthy_jjfs_sphylbzk.Name = "opthy_jjfs_sphylbzk"
        Me.opthy_jjfs_sphylbzk.Size = New System.Drawing.Size(131, 16)
        Me.opthy_jjfs_sphylbzk.TabIndex = 4
        Me.opthy_jjfs_sphylbzk.Text = "商品按会员类别打折"
        Me.opthy_jjfs_sphylbzk.UseVisualStyleBackColor = True
        '
        'opthy_jjfs_hyj
        '
        Me.opthy_jjfs_hyj.AutoSize = True
        Me.opthy_jjfs_hyj.Checked = True
        Me.opthy_jjfs_hyj.Location = New System.Drawing.Point(26, 30)
        Me.opthy_jjfs_hyj.Margin = New System.Windows.Forms.Padding(2)
        Me.opthy_jjfs_hyj.Name = "opthy_jjfs_hyj"
        Me.opthy_jjfs_hyj.Size = New System.Drawing.Size(59, 16)
        Me.opthy_jjfs_hyj.TabIndex = 0
        Me.opthy_jjfs_hyj.TabStop = True
        Me.opthy_jjfs_hyj.Text = "会员价"
        Me.opthy_jjfs_hyj.UseVisualStyleBackColor = True
        '
        'opthy_jjfs_hyxfzk
        '
        Me.opthy_jjfs_hyxfzk.AutoSize = True
        Me.opthy_jjfs_hyxfzk.Location = New System.Drawing.Point(26, 236)
        Me.opthy_jjfs_hyxfzk.Margin = New System.Windows.Forms.Padding(2)
        Me.opthy_jjfs_hyxfzk.Name = "opthy_jjfs_hyxfzk"
        Me.opthy_jjfs_hyxfzk.Size = New System.Drawing.Size(173, 16)
        Me.opthy_jjfs_hyxfzk.TabIndex = 5
        Me.opthy_jjfs_hyxfzk.Text = "根据会员累计消费金额打折 "
        Me.opthy_jjfs_hyxfzk.UseVisualStyleBackColor = True
        '
        'opthy_jjfs_hylbzk
        '
        Me.opthy_jjfs_hylbzk.AutoSize = True
        Me.opthy_jjfs_hylbzk.Location = New System.Drawing.Point(26, 141)
        Me.opthy_jjfs_hylbzk.Margin = New System.Windows.Forms.Padding(2)
        Me.opthy_jjfs_hylbzk.Name = "opthy_jjfs_hylbzk"
        Me.opthy_jjfs_hylbzk.Size = New System.Drawing.Size(107, 16)
        Me.opthy_jjfs_hylbzk.TabIndex = 3
        Me.opthy_jjfs_hylbzk.Text = "按会员类别打折"
        Me.opthy_jjfs_hylbzk.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(37, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(425, 12)
        Me.Label2.TabIndex = 193
        Me.Label2.Text = "使用【商品档案】中设定的【会员价】进行零售，所有会员都使用相同的会员价"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(37, 113)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(587, 12)
        Me.Label3.TabIndex = 194
        Me.Label3.Text = "在【会员信息】窗口会显示出折扣设置项，作为前台零售的交易折扣，既:每个会员都可以设置自已的优惠折扣"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(55, 282)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 12)
        Me.Label4.TabIndex = 195
        Me.Label4.Text = "会员累计消费金额>="
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(255, 282)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 12)
        Me.Label5.TabIndex = 196
        Me.Label5.Text = "元，则零售折扣为"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(37, 207)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(587, 12)
        Me.Label6.TabIndex = 197
        Me.Label6.Text = "在【商品档案】窗口会显示出‘会员类别折扣’的表格，既:每种商品都可以设置对应不同会员类别的优惠折扣"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(37, 160)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(515, 12)
        Me.Label7.TabIndex = 198
        Me.Label7.Text = "在【会员类别】窗口设置每种会员类别对应所有商品的折扣，既:不同类别的会员享受不同的折扣"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(39, 259)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(107, 12)
        Me.Label8.TabIndex = 199
        Me.Label8.Text = "折扣范围为: 0 - 1"
        '
        'Nudhy_jjfs_hyxfzk_zk0
        '
        Me.Nudhy_jjfs_hyxfzk_zk0.DecimalPlaces = 4
        Me.Nudhy_jjfs_hyxfzk_zk0.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.Nudhy_jjfs_hyxfzk_zk0.Location = New System.Drawing.Point(360, 274)
        Me.Nudhy_jjfs_hyxfzk_zk0.Margin = New System.Windows.Forms.Padding(2)
        Me.Nudhy_jjfs_hyxfzk_zk0.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Nudhy_jjfs_hyxfzk_zk0.Name = "Nudhy_jjfs_hyxfzk_zk0"
        Me.Nudhy_jjfs_hyxfzk_zk0.Size = New System.Drawing.Size(63, 21)
        Me.Nudhy_jjfs_hyxfzk_zk0.TabIndex = 7
        '
        'txthy_jjfs_hyxfzk_ljxfje0
        '
        Me.txthy_jjfs_hyxfzk_ljxfje0.Location = New System.Drawing.Point(172, 274)
        Me.txthy_jjfs_hyxfzk_ljxfje0.Margin = New System.Windows.Forms.Padding(2)
        Me.txthy_jjfs_hyxfzk_ljxfje0.Name = "txthy_jjfs_hyxfzk_ljxfje0"
        Me.txthy_jjfs_hyxfzk_ljxfje0.Size = New System.Drawing.Size(79, 21)
        Me.txthy_jjfs_hyxfzk_ljxfje0.TabIndex = 6
        '
        'txthy_jjfs_hyxfzk_ljxfje1
        '
        Me.txthy_jjfs_hyxfzk_ljxfje1.Location = New System.Drawing.Point(172, 298)
        Me.txthy_jjfs_hyxfzk_ljxfje1.Margin = New System.Windows.Forms.Padding(2)
        Me.txthy_jjfs_hyxfzk_ljxfje1.Name = "txthy_jjfs_hyxfzk_ljxfje1"
        Me.txthy_jjfs_hyxfzk_ljxfje1.Size = New System.Drawing.Size(79, 21)
        Me.txthy_jjfs_hyxfzk_ljxfje1.TabIndex = 8
        '
        'Nudhy_jjfs_hyxfzk_zk1
        '
        Me.Nudhy_jjfs_hyxfzk_zk1.DecimalPlaces = 4
        Me.Nudhy_jjfs_hyxfzk_zk1.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.Nudhy_jjfs_hyxfzk_zk1.Location = New System.Drawing.Point(360, 299)
        Me.Nudhy_jjfs_hyxfzk_zk1.Margin = New System.Windows.Forms.Padding(2)
        Me.Nudhy_jjfs_hyxfzk_zk1.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Nudhy_jjfs_hyxfzk_zk1.Name = "Nudhy_jjfs_hyxfzk_zk1"
        Me.Nudhy_jjfs_hyxfzk_zk1.Size = New System.Drawing.Size(63, 21)
        Me.Nudhy_jjfs_hyxfzk_zk1.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(255, 307)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(101, 12)
        Me.Label9.TabIndex = 203
        Me.Label9.Text = "元，则零售折扣为"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(55, 307)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(113, 12)
        Me.Label10.TabIndex = 202
        Me.Label10.Text = "会员累计消费金额>="
        '
        'txthy_jjfs_hyxfzk_ljxfje2
        '
        Me.txthy_jjfs_hyxfzk_ljxfje2.Location = New System.Drawing.Point(172, 323)
        Me.txthy_jjfs_hyxfzk_ljxfje2.Margin = New System.Windows.Forms.Padding(2)
        Me.txthy_jjfs_hyxfzk_ljxfje2.Name = "txthy_jjfs_hyxfzk_ljxfje2"
        Me.txthy_jjfs_hyxfzk_ljxfje2.Size = New System.Drawing.Size(79, 21)
        Me.txthy_jjfs_hyxfzk_ljxfje2.TabIndex = 10
        '
        'Nudhy_jjfs_hyxfzk_zk2
        '
        Me.Nudhy_jjfs_hyxfzk_zk2.DecimalPlaces = 4
        Me.Nudhy_jjfs_hyxfzk_zk2.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.Nudhy_jjfs_hyxfzk_zk2.Location = New System.Drawing.Point(360, 324)
        Me.Nudhy_jjfs_hyxfzk_zk2.Margin = New System.Windows.Forms.Padding(2)
        Me.Nudhy_jjfs_hyxfzk_zk2.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Nudhy_jjfs_hyxfzk_zk2.Name = "Nudhy_jjfs_hyxfzk_zk2"
        Me.Nudhy_jjfs_hyxfzk_zk2.Size = New System.Drawing.Size(63, 21)
        Me.Nudhy_jjfs_hyxfzk_zk2.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(255, 332)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(101, 12)
        Me.Label11.TabIndex = 207
        Me.Label11.Text = "元，则零售折扣为"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(55, 332)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(113, 12)
        Me.Label12.TabIndex = 206
        Me.Label12.Text = "会员累计消费金额>="
        '
        'txthy_jjfs_hyxfzk_ljxfje3
        '
        Me.txthy_jjfs_hyxfzk_ljxfje3.Location = New System.Drawing.Point(172, 348)
        Me.txthy_jjfs_hyxfzk_ljxfje3.Margin = New System.Windows.Forms.Padding(2)
        Me.txthy_jjfs_hyxfzk_ljxfje3.Name = "txthy_jjfs_hyxfzk_ljxfje3"
        Me.txthy_jjfs_hyxfzk_ljxfje3.Size = New System.Drawing.Size(79, 21)
        Me.txthy_jjfs_hyxfzk_ljxfje3.TabIndex = 12
        '
        'Nudhy_jjfs_hyxfzk_zk3
        '
        Me.Nudhy_jjfs_hyxfzk_zk3.DecimalPlaces = 4
        Me.Nudhy_jjfs_hyxfzk_zk3.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.Nudhy_jjfs_hyxfzk_zk3.Location = New System.Drawing.Point(360, 349)
        Me.Nudhy_jjfs_hyxfzk_zk3.Margin = New System.Windows.Forms.Padding(2)
        Me.Nudhy_jjfs_hyxfzk_zk3.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Nudhy_jjfs_hyxfzk_zk3.Name = "Nudhy_jjfs_hyxfzk_zk3"
        Me.Nudhy_jjfs_hyxfzk_zk3.Size = New System.Drawing.Size(63, 21)
        Me.Nudhy_jjfs_hyxfzk_zk3.TabIndex = 13
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(255, 357)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(101, 12)
        Me.Label13.TabIndex = 211
        Me.Label13.Text = "元，则零售折扣为"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(55, 357)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(113, 12)
        Me.Label14.TabIndex = 210
        Me.Label14.Text = "会员累计消费金额>="
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage_IC)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(3, 109)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(710, 528)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label31)
        Me.TabPage1.Controls.Add(Me.opthy_jjfs_hyj)
        Me.TabPage1.Controls.Add(Me.txthy_jjfs_hyxfzk_ljxfje3)
        Me.TabPage1.Controls.Add(Me.chkhy_jjfs_hyj_use_lszk)
        Me.TabPage1.Controls.Add(Me.Nudhy_jjfs_hyxfzk_zk3)
        Me.TabPage1.Controls.Add(Me.opthy_jjfs_hyzk)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.opthy_jjfs_sphylbzk)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.opthy_jjfs_hyxfzk)
        Me.TabPage1.Controls.Add(Me.txthy_jjfs_hyxfzk_ljxfje2)
        Me.TabPage1.Controls.Add(Me.opthy_jjfs_hylbzk)
        Me.TabPage1.Controls.Add(Me.Nudhy_jjfs_hyxfzk_zk2)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.txthy_jjfs_hyxfzk_ljxfje1)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Nudhy_jjfs_hyxfzk_zk1)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.txthy_jjfs_hyxfzk_ljxfje0)
        Me.TabPage1.Controls.Add(Me.Nudhy_jjfs_hyxfzk_zk0)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Size = New System.Drawing.Size(702, 502)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "会员计价方式"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.Blue
        Me.Label31.Location = New System.Drawing.Point(34, 68)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(527, 12)
        Me.Label31.TabIndex = 212
        Me.Label31.Text = "【同时使用零售折扣】:在使用会员价的同时，再对商品按【商品档案】中设置的【零售折扣】打折"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Controls.Add(Me.Chkjf_Use)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage2.Size = New System.Drawing.Size(702, 502)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "会员积分设置"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.chkjf_zksp_nojf)
        Me.Panel1.Controls.Add(Me.chkjf_tjsp_nojf)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.Panel8)
        Me.Panel1.Controls.Add(Me.Panel6)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.txtjf_auto_cz_ds)
        Me.Panel1.Controls.Add(Me.chkjf_auto_cz)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Location = New System.Drawing.Point(18, 41)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(616, 446)
        Me.Panel1.TabIndex = 0
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.Color.Blue
        Me.Label29.Location = New System.Drawing.Point(142, 142)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(221, 12)
        Me.Label29.TabIndex = 3
        Me.Label29.Text = "只有当商品是【积分商品】才会进行取值"
        '
        'chkjf_zksp_nojf
        '
        Me.chkjf_zksp_nojf.AutoSize = True
        Me.chkjf_zksp_nojf.Location = New System.Drawing.Point(10, 305)
        Me.chkjf_zksp_nojf.Margin = New System.Windows.Forms.Padding(2)
        Me.chkjf_zksp_nojf.Name = "chkjf_zksp_nojf"
        Me.chkjf_zksp_nojf.Size = New System.Drawing.Size(204, 16)
        Me.chkjf_zksp_nojf.TabIndex = 4
        Me.chkjf_zksp_nojf.Text = "折扣商品不计积分（低于零售价）"
        Me.chkjf_zksp_nojf.UseVisualStyleBackColor = True
        '
        'chkjf_tjsp_nojf
        '
        Me.chkjf_tjsp_nojf.AutoSize = True
        Me.chkjf_tjsp_nojf.Location = New System.Drawing.Point(10, 285)
        Me.chkjf_tjsp_nojf.Margin = New System.Windows.Forms.Padding(2)
        Me.chkjf_tjsp_nojf.Name = "chkjf_tjsp_nojf"
        Me.chkjf_tjsp_nojf.Size = New System.Drawing.Size(120, 16)
        Me.chkjf_tjsp_nojf.TabIndex = 3
        Me.chkjf_tjsp_nojf.Text = "特价商品不计积分"
        Me.chkjf_tjsp_nojf.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Blue
        Me.Label24.Location = New System.Drawing.Point(164, 357)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(329, 12)
        Me.Label24.TabIndex = 8
        Me.Label24.Text = "当会员有积分产生时会自动根据换算比率将积分转为卡内余额"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Label26)
        Me.Panel8.Controls.Add(Me.Label28)
        Me.Panel8.Controls.Add(Me.Label27)
        Me.Panel8.Controls.Add(Me.optjf_hs_value_bs)
        Me.Panel8.Controls.Add(Me.optjf_hs_value_lj)
        Me.Panel8.Location = New System.Drawing.Point(158, 169)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(442, 106)
        Me.Panel8.TabIndex = 2
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Blue
        Me.Label26.Location = New System.Drawing.Point(22, 48)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(341, 12)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "如:单笔交易消费额=82.00元 ， 换算比率:10元消费额=1个积分"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.Blue
        Me.Label28.Location = New System.Drawing.Point(44, 85)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(227, 12)
        Me.Label28.TabIndex = 4
        Me.Label28.Text = "倍数方式: 82/10=8.2=取整数为 8 个积分"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.Blue
        Me.Label27.Location = New System.Drawing.Point(44, 66)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(155, 12)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "累计方式: 82/10=8.2个积分"
        '
        'optjf_hs_value_bs
        '
        Me.optjf_hs_value_bs.AutoSize = True
        Me.optjf_hs_value_bs.Location = New System.Drawing.Point(10, 26)
        Me.optjf_hs_value_bs.Margin = New System.Windows.Forms.Padding(2)
        Me.optjf_hs_value_bs.Name = "optjf_hs_value_bs"
        Me.optjf_hs_value_bs.Size = New System.Drawing.Size(239, 16)
        Me.optjf_hs_value_bs.TabIndex = 1
        Me.optjf_hs_value_bs.TabStop = True
        Me.optjf_hs_value_bs.Text = "按积分换算的倍数，不足换算比率的舍弃"
        Me.optjf_hs_value_bs.UseVisualStyleBackColor = True
        '
        'optjf_hs_value_lj
        '
        Me.optjf_hs_value_lj.AutoSize = True
        Me.optjf_hs_value_lj.Location = New System.Drawing.Point(10, 6)
        Me.optjf_hs_value_lj.Margin = New System.Windows.Forms.Padding(2)
        Me.optjf_hs_value_lj.Name = "optjf_hs_value_lj"
        Me.optjf_hs_value_lj.Size = New System.Drawing.Size(263, 16)
        Me.optjf_hs_value_lj.TabIndex = 0
        Me.optjf_hs_value_lj.TabStop = True
        Me.optjf_hs_value_lj.Text = "可以对消费金额进行累计，会产生小数点积分"
        Me.optjf_hs_value_lj.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.chkjf_hyjs_nojf)
        Me.Panel6.Controls.Add(Me.Label21)
        Me.Panel6.Controls.Add(Me.btnjf_hs_hylb)
        Me.Panel6.Controls.Add(Me.btnjf_hs_splb)
        Me.Panel6.Controls.Add(Me.Txtjf_hs_allsp_je)
        Me.Panel6.Controls.Add(Me.optjf_hs_splb)
        Me.Panel6.Controls.Add(Me.optjf_hs_hylb)
        Me.Panel6.Controls.Add(Me.optjf_hs_allsp)
        Me.Panel6.Location = New System.Drawing.Point(158, 18)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(442, 109)
        Me.Panel6.TabIndex = 0
        '
        'chkjf_hyjs_nojf
        '
        Me.chkjf_hyjs_nojf.AutoSize = True
        Me.chkjf_hyjs_nojf.Location = New System.Drawing.Point(28, 27)
        Me.chkjf_hyjs_nojf.Margin = New System.Windows.Forms.Padding(2)
        Me.chkjf_hyjs_nojf.Name = "chkjf_hyjs_nojf"
        Me.chkjf_hyjs_nojf.Size = New System.Drawing.Size(192, 16)
        Me.chkjf_hyjs_nojf.TabIndex = 2
        Me.chkjf_hyjs_nojf.Text = "使用会员卡结算的金额不计积分"
        Me.chkjf_hyjs_nojf.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(405, 10)
        Me.Label21.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(17, 12)
        Me.Label21.TabIndex = 216
        Me.Label21.Text = "元"
        '
        'btnjf_hs_hylb
        '
        Me.btnjf_hs_hylb.Location = New System.Drawing.Point(249, 75)
        Me.btnjf_hs_hylb.Margin = New System.Windows.Forms.Padding(2)
        Me.btnjf_hs_hylb.Name = "btnjf_hs_hylb"
        Me.btnjf_hs_hylb.Size = New System.Drawing.Size(52, 22)
        Me.btnjf_hs_hylb.TabIndex = 6
        Me.btnjf_hs_hylb.Text = "设置"
        Me.btnjf_hs_hylb.UseVisualStyleBackColor = True
        '
        'btnjf_hs_splb
        '
        Me.btnjf_hs_splb.Location = New System.Drawing.Point(249, 47)
        Me.btnjf_hs_splb.Margin = New System.Windows.Forms.Padding(2)
        Me.btnjf_hs_splb.Name = "btnjf_hs_splb"
        Me.btnjf_hs_splb.Size = New System.Drawing.Size(52, 22)
        Me.btnjf_hs_splb.TabIndex = 4
        Me.btnjf_hs_splb.Text = "设置"
        Me.btnjf_hs_splb.UseVisualStyleBackColor = True
        '
        'Txtjf_hs_allsp_je
        '
        Me.Txtjf_hs_allsp_je.Location = New System.Drawing.Point(349, 3)
        Me.Txtjf_hs_allsp_je.Margin = New System.Windows.Forms.Padding(2)
        Me.Txtjf_hs_allsp_je.Name = "Txtjf_hs_allsp_je"
        Me.Txtjf_hs_allsp_je.Size = New System.Drawing.Size(46, 21)
        Me.Txtjf_hs_allsp_je.TabIndex = 1
        Me.Txtjf_hs_allsp_je.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'optjf_hs_splb
        '
        Me.optjf_hs_splb.AutoSize = True
        Me.optjf_hs_splb.Location = New System.Drawing.Point(10, 54)
        Me.optjf_hs_splb.Margin = New System.Windows.Forms.Padding(2)
        Me.optjf_hs_splb.Name = "optjf_hs_splb"
        Me.optjf_hs_splb.Size = New System.Drawing.Size(239, 16)
        Me.optjf_hs_splb.TabIndex = 3
        Me.optjf_hs_splb.TabStop = True
        Me.optjf_hs_splb.Text = "不同的商品类别设置不同的积分换算比率"
        Me.optjf_hs_splb.UseVisualStyleBackColor = True
        '
        'optjf_hs_hylb
        '
        Me.optjf_hs_hylb.AutoSize = True
        Me.optjf_hs_hylb.Location = New System.Drawing.Point(10, 82)
        Me.optjf_hs_hylb.Margin = New System.Windows.Forms.Padding(2)
        Me.optjf_hs_hylb.Name = "optjf_hs_hylb"
        Me.optjf_hs_hylb.Size = New System.Drawing.Size(239, 16)
        Me.optjf_hs_hylb.TabIndex = 5
        Me.optjf_hs_hylb.TabStop = True
        Me.optjf_hs_hylb.Text = "不同的会员类别设置不同的积分换算比率"
        Me.optjf_hs_hylb.UseVisualStyleBackColor = True
        '
        'optjf_hs_allsp
        '
        Me.optjf_hs_allsp.AutoSize = True
        Me.optjf_hs_allsp.Location = New System.Drawing.Point(10, 8)
        Me.optjf_hs_allsp.Margin = New System.Windows.Forms.Padding(2)
        Me.optjf_hs_allsp.Name = "optjf_hs_allsp"
        Me.optjf_hs_allsp.Size = New System.Drawing.Size(335, 16)
        Me.optjf_hs_allsp.TabIndex = 0
        Me.optjf_hs_allsp.TabStop = True
        Me.optjf_hs_allsp.Text = "所有商品统一使用换算比率， 1个积分点需要的消费金额为"
        Me.optjf_hs_allsp.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(5, 334)
        Me.Label20.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(107, 12)
        Me.Label20.TabIndex = 225
        Me.Label20.Text = "积分自动换算充值:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(5, 176)
        Me.Label25.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(107, 12)
        Me.Label25.TabIndex = 222
        Me.Label25.Text = "积分换算时的取值:"
        '
        'txtjf_auto_cz_ds
        '
        Me.txtjf_auto_cz_ds.Location = New System.Drawing.Point(353, 326)
        Me.txtjf_auto_cz_ds.Margin = New System.Windows.Forms.Padding(2)
        Me.txtjf_auto_cz_ds.Name = "txtjf_auto_cz_ds"
        Me.txtjf_auto_cz_ds.Size = New System.Drawing.Size(59, 21)
        Me.txtjf_auto_cz_ds.TabIndex = 7
        Me.txtjf_auto_cz_ds.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkjf_auto_cz
        '
        Me.chkjf_auto_cz.AutoSize = True
        Me.chkjf_auto_cz.Location = New System.Drawing.Point(151, 334)
        Me.chkjf_auto_cz.Margin = New System.Windows.Forms.Padding(2)
        Me.chkjf_auto_cz.Name = "chkjf_auto_cz"
        Me.chkjf_auto_cz.Size = New System.Drawing.Size(204, 16)
        Me.chkjf_auto_cz.TabIndex = 6
        Me.chkjf_auto_cz.Text = "启用    充值1元需要的积分点数:"
        Me.chkjf_auto_cz.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 142)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(107, 12)
        Me.Label19.TabIndex = 201
        Me.Label19.Text = "消费金额取值方式:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 28)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(143, 12)
        Me.Label15.TabIndex = 197
        Me.Label15.Text = "消费金额换算积分的比率:"
        '
        'Chkjf_Use
        '
        Me.Chkjf_Use.AutoSize = True
        Me.Chkjf_Use.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Chkjf_Use.Location = New System.Drawing.Point(18, 21)
        Me.Chkjf_Use.Margin = New System.Windows.Forms.Padding(2)
        Me.Chkjf_Use.Name = "Chkjf_Use"
        Me.Chkjf_Use.Size = New System.Drawing.Size(102, 16)
        Me.Chkjf_Use.TabIndex = 0
        Me.Chkjf_Use.Text = "启用积分功能"
        Me.Chkjf_Use.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Panel4)
        Me.TabPage3.Controls.Add(Me.chkUp_hylb_use)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(702, 502)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "会员类别自动升级"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.chkHylb_Up_Allow_dec)
        Me.Panel4.Controls.Add(Me.cmbUp_hylb_name4)
        Me.Panel4.Controls.Add(Me.txtUp_hylb_ljje4)
        Me.Panel4.Controls.Add(Me.txtUp_hylb_xfje4)
        Me.Panel4.Controls.Add(Me.cmbUp_hylb_name3)
        Me.Panel4.Controls.Add(Me.txtUp_hylb_ljje3)
        Me.Panel4.Controls.Add(Me.txtUp_hylb_xfje3)
        Me.Panel4.Controls.Add(Me.cmbUp_hylb_name2)
        Me.Panel4.Controls.Add(Me.txtUp_hylb_ljje2)
        Me.Panel4.Controls.Add(Me.txtUp_hylb_xfje2)
        Me.Panel4.Controls.Add(Me.cmbUp_hylb_name1)
        Me.Panel4.Controls.Add(Me.txtUp_hylb_ljje1)
        Me.Panel4.Controls.Add(Me.txtUp_hylb_xfje1)
        Me.Panel4.Controls.Add(Me.cmbUp_hylb_name0)
        Me.Panel4.Controls.Add(Me.txtUp_hylb_ljje0)
        Me.Panel4.Controls.Add(Me.Label18)
        Me.Panel4.Controls.Add(Me.Label17)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.txtUp_hylb_xfje0)
        Me.Panel4.Controls.Add(Me.Label16)
        Me.Panel4.Location = New System.Drawing.Point(32, 45)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(386, 250)
        Me.Panel4.TabIndex = 1
        '
        'chkHylb_Up_Allow_dec
        '
        Me.chkHylb_Up_Allow_dec.AutoSize = True
        Me.chkHylb_Up_Allow_dec.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.chkHylb_Up_Allow_dec.Location = New System.Drawing.Point(9, 194)
        Me.chkHylb_Up_Allow_dec.Margin = New System.Windows.Forms.Padding(2)
        Me.chkHylb_Up_Allow_dec.Name = "chkHylb_Up_Allow_dec"
        Me.chkHylb_Up_Allow_dec.Size = New System.Drawing.Size(338, 16)
        Me.chkHylb_Up_Allow_dec.TabIndex = 228
        Me.chkHylb_Up_Allow_dec.Text = "会员类别,只升级不降级(如:因退货引起的消费额减少)"
        Me.chkHylb_Up_Allow_dec.UseVisualStyleBackColor = True
        '
        'cmbUp_hylb_name4
        '
        Me.cmbUp_hylb_name4.FormattingEnabled = True
        Me.cmbUp_hylb_name4.Location = New System.Drawing.Point(218, 150)
        Me.cmbUp_hylb_name4.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbUp_hylb_name4.Name = "cmbUp_hylb_name4"
        Me.cmbUp_hylb_name4.Size = New System.Drawing.Size(126, 20)
        Me.cmbUp_hylb_name4.TabIndex = 14
        '
        'txtUp_hylb_ljje4
        '
        Me.txtUp_hylb_ljje4.Location = New System.Drawing.Point(117, 148)
        Me.txtUp_hylb_ljje4.Margin = New System.Windows.Forms.Padding(2)
        Me.txtUp_hylb_ljje4.Name = "txtUp_hylb_ljje4"
        Me.txtUp_hylb_ljje4.Size = New System.Drawing.Size(72, 21)
        Me.txtUp_hylb_ljje4.TabIndex = 13
        '
        'txtUp_hylb_xfje4
        '
        Me.txtUp_hylb_xfje4.Location = New System.Drawing.Point(9, 148)
        Me.txtUp_hylb_xfje4.Margin = New System.Windows.Forms.Padding(2)
        Me.txtUp_hylb_xfje4.Name = "txtUp_hylb_xfje4"
        Me.txtUp_hylb_xfje4.Size = New System.Drawing.Size(72, 21)
        Me.txtUp_hylb_xfje4.TabIndex = 12
        '
        'cmbUp_hylb_name3
        '
        Me.cmbUp_hylb_name3.FormattingEnabled = True
        Me.cmbUp_hylb_name3.Location = New System.Drawing.Point(218, 122)
        Me.cmbUp_hylb_name3.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbUp_hylb_name3.Name = "cmbUp_hylb_name3"
        Me.cmbUp_hylb_name3.Size = New System.Drawing.Size(126, 20)
        Me.cmbUp_hylb_name3.TabIndex = 11
        '
        'txtUp_hylb_ljje3
        '
        Me.txtUp_hylb_ljje3.Location = New System.Drawing.Point(117, 120)
        Me.txtUp_hylb_ljje3.Margin = New System.Windows.Forms.Padding(2)
        Me.txtUp_hylb_ljje3.Name = "txtUp_hylb_ljje3"
        Me.txtUp_hylb_ljje3.Size = New System.Drawing.Size(72, 21)
        Me.txtUp_hylb_ljje3.TabIndex = 10
        '
        'txtUp_hylb_xfje3
        '
        Me.txtUp_hylb_xfje3.Location = New System.Drawing.Point(9, 120)
        Me.txtUp_hylb_xfje3.Margin = New System.Windows.Forms.Padding(2)
        Me.txtUp_hylb_xfje3.Name = "txtUp_hylb_xfje3"
        Me.txtUp_hylb_xfje3.Size = New System.Drawing.Size(72, 21)
        Me.txtUp_hylb_xfje3.TabIndex = 9
        '
        'cmbUp_hylb_name2
        '
        Me.cmbUp_hylb_name2.FormattingEnabled = True
        Me.cmbUp_hylb_name2.Location = New System.Drawing.Point(218, 93)
        Me.cmbUp_hylb_name2.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbUp_hylb_name2.Name = "cmbUp_hylb_name2"
        Me.cmbUp_hylb_name2.Size = New System.Drawing.Size(126, 20)
        Me.cmbUp_hylb_name2.TabIndex = 8
        '
        'txtUp_hylb_ljje2
        '
        Me.txtUp_hylb_ljje2.Location = New System.Drawing.Point(117, 92)
        Me.txtUp_hylb_ljje2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtUp_hylb_ljje2.Name = "txtUp_hylb_ljje2"
        Me.txtUp_hylb_ljje2.Size = New System.Drawing.Size(72, 21)
        Me.txtUp_hylb_ljje2.TabIndex = 7
        '
        'txtUp_hylb_xfje2
        '
        Me.txtUp_hylb_xfje2.Location = New System.Drawing.Point(9, 92)
        Me.txtUp_hylb_xfje2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtUp_hylb_xfje2.Name = "txtUp_hylb_xfje2"
        Me.txtUp_hylb_xfje2.Size = New System.Drawing.Size(72, 21)
        Me.txtUp_hylb_xfje2.TabIndex = 6
        '
        'cmbUp_hylb_name1
        '
        Me.cmbUp_hylb_name1.FormattingEnabled = True
        Me.cmbUp_hylb_name1.Location = New System.Drawing.Point(218, 64)
        Me.cmbUp_hylb_name1.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbUp_hylb_name1.Name = "cmbUp_hylb_name1"
        Me.cmbUp_hylb_name1.Size = New System.Drawing.Size(126, 20)
        Me.cmbUp_hylb_name1.TabIndex = 5
        '
        'txtUp_hylb_ljje1
        '
        Me.txtUp_hylb_ljje1.Location = New System.Drawing.Point(117, 64)
        Me.txtUp_hylb_ljje1.Margin = New System.Windows.Forms.Padding(2)
        Me.txtUp_hylb_ljje1.Name = "txtUp_hylb_ljje1"
        Me.txtUp_hylb_ljje1.Size = New System.Drawing.Size(72, 21)
        Me.txtUp_hylb_ljje1.TabIndex = 4
        '
        'txtUp_hylb_xfje1
        '
        Me.txtUp_hylb_xfje1.Location = New System.Drawing.Point(9, 64)
        Me.txtUp_hylb_xfje1.Margin = New System.Windows.Forms.Padding(2)
        Me.txtUp_hylb_xfje1.Name = "txtUp_hylb_xfje1"
        Me.txtUp_hylb_xfje1.Size = New System.Drawing.Size(72, 21)
        Me.txtUp_hylb_xfje1.TabIndex = 3
        '
        'cmbUp_hylb_name0
        '
        Me.cmbUp_hylb_name0.FormattingEnabled = True
        Me.cmbUp_hylb_name0.Location = New System.Drawing.Point(218, 35)
        Me.cmbUp_hylb_name0.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbUp_hylb_name0.Name = "cmbUp_hylb_name0"
        Me.cmbUp_hylb_name0.Size = New System.Drawing.Size(126, 20)
        Me.cmbUp_hylb_name0.TabIndex = 2
        '
        'txtUp_hylb_ljje0
        '
        Me.txtUp_hylb_ljje0.Location = New System.Drawing.Point(117, 36)
        Me.txtUp_hylb_ljje0.Margin = New System.Windows.Forms.Padding(2)
        Me.txtUp_hylb_ljje0.Name = "txtUp_hylb_ljje0"
        Me.txtUp_hylb_ljje0.Size = New System.Drawing.Size(72, 21)
        Me.txtUp_hylb_ljje0.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(115, 10)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(77, 12)
        Me.Label18.TabIndex = 226
        Me.Label18.Text = "累计消费(元)"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(215, 10)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(113, 12)
        Me.Label17.TabIndex = 225
        Me.Label17.Text = "会员类别自动设置为"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(88, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(18, 12)
        Me.Label1.TabIndex = 224
        Me.Label1.Text = "或"
        '
        'txtUp_hylb_xfje0
        '
        Me.txtUp_hylb_xfje0.Location = New System.Drawing.Point(9, 36)
        Me.txtUp_hylb_xfje0.Margin = New System.Windows.Forms.Padding(2)
        Me.txtUp_hylb_xfje0.Name = "txtUp_hylb_xfje0"
        Me.txtUp_hylb_xfje0.Size = New System.Drawing.Size(72, 21)
        Me.txtUp_hylb_xfje0.TabIndex = 0
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(7, 10)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(77, 12)
        Me.Label16.TabIndex = 222
        Me.Label16.Text = "单笔消费(元)"
        '
        'chkUp_hylb_use
        '
        Me.chkUp_hylb_use.AutoSize = True
        Me.chkUp_hylb_use.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.chkUp_hylb_use.Location = New System.Drawing.Point(23, 20)
        Me.chkUp_hylb_use.Margin = New System.Windows.Forms.Padding(2)
        Me.chkUp_hylb_use.Name = "chkUp_hylb_use"
        Me.chkUp_hylb_use.Size = New System.Drawing.Size(284, 16)
        Me.chkUp_hylb_use.TabIndex = 0
        Me.chkUp_hylb_use.Text = "启用根据会员消费额自动升级会员类别的功能"
        Me.chkUp_hylb_use.UseVisualStyleBackColor = True
        '
        'TabPage_IC
        '
        Me.TabPage_IC.Controls.Add(Me.groupBox1)
        Me.TabPage_IC.Controls.Add(Me.CheckBox1)
        Me.TabPage_IC.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_IC.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage_IC.Name = "TabPage_IC"
        Me.TabPage_IC.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage_IC.Size = New System.Drawing.Size(702, 502)
        Me.TabPage_IC.TabIndex = 3
        Me.TabPage_IC.Text = "IC卡"
        Me.TabPage_IC.UseVisualStyleBackColor = True
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.lbSoftVer)
        Me.groupBox1.Controls.Add(Me.lbHardVer)
        Me.groupBox1.Controls.Add(Me.Label23)
        Me.groupBox1.Controls.Add(Me.lbBaud)
        Me.groupBox1.Controls.Add(Me.lbPort)
        Me.groupBox1.Controls.Add(Me.comboBaud)
        Me.groupBox1.Controls.Add(Me.comboPort)
        Me.groupBox1.Controls.Add(Me.Label30)
        Me.groupBox1.Controls.Add(Me.btnConnect)
        Me.groupBox1.Location = New System.Drawing.Point(36, 50)
        Me.groupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.groupBox1.Size = New System.Drawing.Size(408, 181)
        Me.groupBox1.TabIndex = 22
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "初始化串口"
        '
        'lbSoftVer
        '
        Me.lbSoftVer.Location = New System.Drawing.Point(104, 142)
        Me.lbSoftVer.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbSoftVer.Name = "lbSoftVer"
        Me.lbSoftVer.Size = New System.Drawing.Size(192, 21)
        Me.lbSoftVer.TabIndex = 30
        Me.lbSoftVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbHardVer
        '
        Me.lbHardVer.Location = New System.Drawing.Point(104, 109)
        Me.lbHardVer.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbHardVer.Name = "lbHardVer"
        Me.lbHardVer.Size = New System.Drawing.Size(192, 21)
        Me.lbHardVer.TabIndex = 29
        Me.lbHardVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(16, 142)
        Me.Label23.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(72, 21)
        Me.Label23.TabIndex = 28
        Me.Label23.Text = "软件版本号"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbBaud
        '
        Me.lbBaud.Location = New System.Drawing.Point(16, 68)
        Me.lbBaud.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbBaud.Name = "lbBaud"
        Me.lbBaud.Size = New System.Drawing.Size(72, 21)
        Me.lbBaud.TabIndex = 26
        Me.lbBaud.Text = "波特率"
        Me.lbBaud.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbPort
        '
        Me.lbPort.Location = New System.Drawing.Point(16, 26)
        Me.lbPort.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbPort.Name = "lbPort"
        Me.lbPort.Size = New System.Drawing.Size(72, 21)
        Me.lbPort.TabIndex = 25
        Me.lbPort.Text = "端口"
        Me.lbPort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'comboBaud
        '
        Me.comboBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBaud.Location = New System.Drawing.Point(104, 68)
        Me.comboBaud.Margin = New System.Windows.Forms.Padding(2)
        Me.comboBaud.Name = "comboBaud"
        Me.comboBaud.Size = New System.Drawing.Size(122, 20)
        Me.comboBaud.TabIndex = 24
        '
        'comboPort
        '
        Me.comboPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboPort.Location = New System.Drawing.Point(104, 26)
        Me.comboPort.Margin = New System.Windows.Forms.Padding(2)
        Me.comboPort.Name = "comboPort"
        Me.comboPort.Size = New System.Drawing.Size(122, 20)
        Me.comboPort.TabIndex = 23
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(16, 109)
        Me.Label30.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(72, 21)
        Me.Label30.TabIndex = 27
        Me.Label30.Text = "硬件版本号"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(304, 26)
        Me.btnConnect.Margin = New System.Windows.Forms.Padding(2)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(75, 24)
        Me.btnConnect.TabIndex = 21
        Me.btnConnect.Text = "测试连接"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(19, 19)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(132, 16)
        Me.CheckBox1.TabIndex = 2
        Me.CheckBox1.Text = "会员卡号从IC卡读取"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label42)
        Me.TabPage4.Controls.Add(Me.chkHy_JfFL_use)
        Me.TabPage4.Controls.Add(Me.Label36)
        Me.TabPage4.Controls.Add(Me.Label35)
        Me.TabPage4.Controls.Add(Me.Label34)
        Me.TabPage4.Controls.Add(Me.Label22)
        Me.TabPage4.Controls.Add(Me.Label33)
        Me.TabPage4.Controls.Add(Me.nudHy_JfFL_level_2)
        Me.TabPage4.Controls.Add(Me.Label32)
        Me.TabPage4.Controls.Add(Me.Label37)
        Me.TabPage4.Controls.Add(Me.nudHy_JfFL_level_1)
        Me.TabPage4.Controls.Add(Me.Label38)
        Me.TabPage4.Controls.Add(Me.Label39)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(702, 502)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.Text = "推荐人返利"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(37, 75)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(245, 12)
        Me.Label42.TabIndex = 221
        Me.Label42.Text = "需要先在【会员积分设置】页面启用积分功能"
        '
        'chkHy_JfFL_use
        '
        Me.chkHy_JfFL_use.AutoSize = True
        Me.chkHy_JfFL_use.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.chkHy_JfFL_use.Location = New System.Drawing.Point(23, 23)
        Me.chkHy_JfFL_use.Margin = New System.Windows.Forms.Padding(2)
        Me.chkHy_JfFL_use.Name = "chkHy_JfFL_use"
        Me.chkHy_JfFL_use.Size = New System.Drawing.Size(141, 16)
        Me.chkHy_JfFL_use.TabIndex = 219
        Me.chkHy_JfFL_use.Text = "启用推荐人返利功能"
        Me.chkHy_JfFL_use.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(37, 52)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(371, 12)
        Me.Label36.TabIndex = 218
        Me.Label36.Text = "推荐人的返利，是依据会员消费的积分 ，然后按百分比进行积分返利"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.ForeColor = System.Drawing.Color.Blue
        Me.Label35.Location = New System.Drawing.Point(124, 193)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(239, 12)
        Me.Label35.TabIndex = 217
        Me.Label35.Text = "则消费后，A增加100个积分，B增加10个积分"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.Blue
        Me.Label34.Location = New System.Drawing.Point(120, 309)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(329, 12)
        Me.Label34.TabIndex = 216
        Me.Label34.Text = " 则消费后，A增加100个积分，B增加10个积分，C增加5个积分"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Blue
        Me.Label22.Location = New System.Drawing.Point(96, 290)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(425, 12)
        Me.Label22.TabIndex = 215
        Me.Label22.Text = "例 : A 消费生成积分100个, B推荐人返利百分比是10% C推荐人返利百分比是5%"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(37, 236)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(377, 12)
        Me.Label33.TabIndex = 213
        Me.Label33.Text = "二级返利: 会员A  是由 会员B 推荐的 ， 会员B  是由 会员C 推荐的"
        '
        'nudHy_JfFL_level_2
        '
        Me.nudHy_JfFL_level_2.DecimalPlaces = 2
        Me.nudHy_JfFL_level_2.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudHy_JfFL_level_2.Location = New System.Drawing.Point(496, 259)
        Me.nudHy_JfFL_level_2.Margin = New System.Windows.Forms.Padding(2)
        Me.nudHy_JfFL_level_2.Name = "nudHy_JfFL_level_2"
        Me.nudHy_JfFL_level_2.Size = New System.Drawing.Size(79, 21)
        Me.nudHy_JfFL_level_2.TabIndex = 212
        Me.nudHy_JfFL_level_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.Blue
        Me.Label32.Location = New System.Drawing.Point(96, 174)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(299, 12)
        Me.Label32.TabIndex = 211
        Me.Label32.Text = "例 : A 消费生成积分100个, B推荐人返利百分比是10% "
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(37, 120)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(209, 12)
        Me.Label37.TabIndex = 209
        Me.Label37.Text = "一级返利: 会员A  是由 会员B 推荐的"
        '
        'nudHy_JfFL_level_1
        '
        Me.nudHy_JfFL_level_1.DecimalPlaces = 2
        Me.nudHy_JfFL_level_1.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudHy_JfFL_level_1.Location = New System.Drawing.Point(496, 143)
        Me.nudHy_JfFL_level_1.Margin = New System.Windows.Forms.Padding(2)
        Me.nudHy_JfFL_level_1.Name = "nudHy_JfFL_level_1"
        Me.nudHy_JfFL_level_1.Size = New System.Drawing.Size(79, 21)
        Me.nudHy_JfFL_level_1.TabIndex = 208
        Me.nudHy_JfFL_level_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(96, 148)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(509, 12)
        Me.Label38.TabIndex = 210
        Me.Label38.Text = "会员A消费后产生的积分,同时也按此积分的比率返利给会员B，百分比是：                  %"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(96, 264)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(509, 12)
        Me.Label39.TabIndex = 214
        Me.Label39.Text = "会员A消费后产生的积分,同时也按此积分的比率返利给会员C，百分比是：                  %"
        '
        'frmset_hy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(801, 648)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmset_hy"
        Me.Text = "Form3"
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.Nudhy_jjfs_hyxfzk_zk0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nudhy_jjfs_hyxfzk_zk1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nudhy_jjfs_hyxfzk_zk2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nudhy_jjfs_hyxfzk_zk3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TabPage_IC.ResumeLayout(False)
        Me.TabPage_IC.PerformLayout()
        Me.groupBox1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.nudHy_JfFL_level_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHy_JfFL_level_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
