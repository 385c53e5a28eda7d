Partial Class frmhyxx
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmhyxx))
        Me.Panbtn = New System.Windows.Forms.Panel()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.BtnChg = New System.Windows.Forms.Button()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.BtnCls = New System.Windows.Forms.Button()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.btnhyset = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnget_tjr = New System.Windows.Forms.Button()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txttjr = New System.Windows.Forms.TextBox()
        Me.cmbstorename = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtzk = New System.Windows.Forms.TextBox()
        Me.txtqq = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.chknoyh = New System.Windows.Forms.CheckBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.chkstop = New System.Windows.Forms.CheckBox()
        Me.NUDsr_day = New System.Windows.Forms.NumericUpDown()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.NUDsr_month = New System.Windows.Forms.NumericUpDown()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.NUDsr_year = New System.Windows.Forms.NumericUpDown()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.btnAdd_Set = New System.Windows.Forms.Button()
        Me.BtnSelect_hykh = New System.Windows.Forms.Button()
        Me.txtzjh = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txthykh = New System.Windows.Forms.TextBox()
        Me.CmbLb = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxTxm = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtdz = New System.Windows.Forms.TextBox()
        Me.txtdh = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtsj = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtpass = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.LbSou_hykh = New System.Windows.Forms.Label()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.txtknye = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lkbyetjb = New System.Windows.Forms.LinkLabel()
        Me.lkblsjr_Qk_Find = New System.Windows.Forms.LinkLabel()
        Me.lkbczmxb = New System.Windows.Forms.LinkLabel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.txtJE_SyKyed = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtJE_SjYe = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.btncz = New System.Windows.Forms.Button()
        Me.txtJE_LsWfQk = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtJE_Allow_TzXf_Sx = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtbz = New System.Windows.Forms.RichTextBox()
        Me.chknochg = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtFdspfdje = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtsaletotalje = New System.Windows.Forms.TextBox()
        Me.txtFdspSaleJe = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtMaxJe = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtnewsale_rq = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtXfcs_AlreadyUse1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.bh_Add_1_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.点击获取新的会员卡号ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage_set = New System.Windows.Forms.TabPage()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.DGV = New WindowsApplication1.DataGridViewX()
        Me.Chkxgsp = New System.Windows.Forms.CheckBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.DTPXfsj_End = New System.Windows.Forms.DateTimePicker()
        Me.DTPXfsj_Start = New System.Windows.Forms.DateTimePicker()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.chkxfsj = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtxfcs_sy = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtXfcs_AlreadyUse2 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtxfcs = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.chkxfcs = New System.Windows.Forms.CheckBox()
        Me.TabPage_jf = New System.Windows.Forms.TabPage()
        Me.DGVhyjfmx = New System.Windows.Forms.DataGridView()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.lkbjfmxb = New System.Windows.Forms.LinkLabel()
        Me.lkbjfhzb = New System.Windows.Forms.LinkLabel()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.btnjf_canceluse = New System.Windows.Forms.Button()
        Me.btnjf_add = New System.Windows.Forms.Button()
        Me.btnjf_use = New System.Windows.Forms.Button()
        Me.txtjfds = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TabPage_xf = New System.Windows.Forms.TabPage()
        Me.lkbgwmx = New System.Windows.Forms.LinkLabel()
        Me.lkbgwhz_sp = New System.Windows.Forms.LinkLabel()
        Me.lkbgwhz_hy = New System.Windows.Forms.LinkLabel()
        Me.DTPcreat_rq = New System.Windows.Forms.DateTimePicker()
        Me.tab = New System.Windows.Forms.TabControl()
        Me.TabPage_wxhy = New System.Windows.Forms.TabPage()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.chkwxhy = New System.Windows.Forms.CheckBox()
        Me.txtwxopenid = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Paninfo = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.optpass_input = New System.Windows.Forms.RadioButton()
        Me.optpass_dx = New System.Windows.Forms.RadioButton()
        Me.Panbtn.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.NUDsr_day, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDsr_month, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDsr_year, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabPage_set.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPage_jf.SuspendLayout()
        CType(Me.DGVhyjfmx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        Me.TabPage_xf.SuspendLayout()
        Me.tab.SuspendLayout()
        Me.TabPage_wxhy.SuspendLayout()
        Me.Paninfo.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panbtn
        '
        Me.Panbtn.Controls.Add(Me.BtnAdd)
        Me.Panbtn.Controls.Add(Me.BtnChg)
        Me.Panbtn.Controls.Add(Me.BtnDel)
        Me.Panbtn.Controls.Add(Me.BtnCls)
        Me.Panbtn.Controls.Add(Me.Btnclose)
        Me.Panbtn.Controls.Add(Me.btnhyset)
        Me.Panbtn.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panbtn.Location = New System.Drawing.Point(0, 542)
        Me.Panbtn.Name = "Panbtn"
        Me.Panbtn.Padding = New System.Windows.Forms.Padding(6, 3, 6, 6)
        Me.Panbtn.Size = New System.Drawing.Size(586, 42)
        Me.Panbtn.TabIndex = 1
        '
        'BtnAdd
        '
        Me.BtnAdd.AutoSize = True
        Me.BtnAdd.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnAdd.Location = New System.Drawing.Point(181, 3)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(99, 33)
        Me.BtnAdd.TabIndex = 0
        Me.BtnAdd.Text = "&A 保存为新会员"
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'BtnChg
        '
        Me.BtnChg.AutoSize = True
        Me.BtnChg.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnChg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnChg.Location = New System.Drawing.Point(280, 3)
        Me.BtnChg.Name = "BtnChg"
        Me.BtnChg.Size = New System.Drawing.Size(75, 33)
        Me.BtnChg.TabIndex = 1
        Me.BtnChg.Text = "&S 保存更改"
        Me.BtnChg.UseVisualStyleBackColor = True
        '
        'BtnDel
        '
        Me.BtnDel.AutoSize = True
        Me.BtnDel.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnDel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDel.Location = New System.Drawing.Point(355, 3)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(75, 33)
        Me.BtnDel.TabIndex = 2
        Me.BtnDel.Text = "&D 删除"
        Me.BtnDel.UseVisualStyleBackColor = True
        '
        'BtnCls
        '
        Me.BtnCls.AutoSize = True
        Me.BtnCls.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnCls.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCls.Location = New System.Drawing.Point(430, 3)
        Me.BtnCls.Name = "BtnCls"
        Me.BtnCls.Size = New System.Drawing.Size(75, 33)
        Me.BtnCls.TabIndex = 3
        Me.BtnCls.Text = "&C 清空内容"
        Me.BtnCls.UseVisualStyleBackColor = True
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(505, 3)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(75, 33)
        Me.Btnclose.TabIndex = 4
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'btnhyset
        '
        Me.btnhyset.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnhyset.Location = New System.Drawing.Point(6, 3)
        Me.btnhyset.Name = "btnhyset"
        Me.btnhyset.Size = New System.Drawing.Size(69, 33)
        Me.btnhyset.TabIndex = 5
        Me.btnhyset.Text = "&T会员设置"
        Me.btnhyset.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnget_tjr)
        Me.Panel1.Controls.Add(Me.Label47)
        Me.Panel1.Controls.Add(Me.txttjr)
        Me.Panel1.Controls.Add(Me.cmbstorename)
        Me.Panel1.Controls.Add(Me.Label45)
        Me.Panel1.Controls.Add(Me.Label39)
        Me.Panel1.Controls.Add(Me.txtzk)
        Me.Panel1.Controls.Add(Me.txtqq)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.txtemail)
        Me.Panel1.Controls.Add(Me.chknoyh)
        Me.Panel1.Controls.Add(Me.Label35)
        Me.Panel1.Controls.Add(Me.Label37)
        Me.Panel1.Controls.Add(Me.chkstop)
        Me.Panel1.Controls.Add(Me.NUDsr_day)
        Me.Panel1.Controls.Add(Me.Label36)
        Me.Panel1.Controls.Add(Me.NUDsr_month)
        Me.Panel1.Controls.Add(Me.Label34)
        Me.Panel1.Controls.Add(Me.NUDsr_year)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.btnAdd_Set)
        Me.Panel1.Controls.Add(Me.BtnSelect_hykh)
        Me.Panel1.Controls.Add(Me.txtzjh)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txthykh)
        Me.Panel1.Controls.Add(Me.CmbLb)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.TxTxm)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txtdz)
        Me.Panel1.Controls.Add(Me.txtdh)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtsj)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Location = New System.Drawing.Point(8, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(301, 327)
        Me.Panel1.TabIndex = 0
        '
        'btnget_tjr
        '
        Me.btnget_tjr.Image = My.Resources.Resources.放大镜
        Me.btnget_tjr.Location = New System.Drawing.Point(261, 269)
        Me.btnget_tjr.Name = "btnget_tjr"
        Me.btnget_tjr.Size = New System.Drawing.Size(32, 21)
        Me.btnget_tjr.TabIndex = 17
        Me.btnget_tjr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnget_tjr.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(3, 278)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(71, 12)
        Me.Label47.TabIndex = 693
        Me.Label47.Text = "推荐人卡号:"
        '
        'txttjr
        '
        Me.txttjr.Location = New System.Drawing.Point(80, 269)
        Me.txttjr.Name = "txttjr"
        Me.txttjr.Size = New System.Drawing.Size(175, 21)
        Me.txttjr.TabIndex = 16
        '
        'cmbstorename
        '
        Me.cmbstorename.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbstorename.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbstorename.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbstorename.FormattingEnabled = True
        Me.cmbstorename.Location = New System.Drawing.Point(80, 243)
        Me.cmbstorename.Name = "cmbstorename"
        Me.cmbstorename.Size = New System.Drawing.Size(212, 20)
        Me.cmbstorename.TabIndex = 15
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(14, 249)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(59, 12)
        Me.Label45.TabIndex = 690
        Me.Label45.Text = "归属门店:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(212, 18)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(17, 12)
        Me.Label39.TabIndex = 1
        Me.Label39.Text = "F1"
        '
        'txtzk
        '
        Me.txtzk.Location = New System.Drawing.Point(80, 59)
        Me.txtzk.Name = "txtzk"
        Me.txtzk.Size = New System.Drawing.Size(127, 21)
        Me.txtzk.TabIndex = 4
        '
        'txtqq
        '
        Me.txtqq.Location = New System.Drawing.Point(213, 163)
        Me.txtqq.Name = "txtqq"
        Me.txtqq.Size = New System.Drawing.Size(80, 21)
        Me.txtqq.TabIndex = 12
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(186, 172)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(23, 12)
        Me.Label29.TabIndex = 683
        Me.Label29.Text = "QQ:"
        '
        'txtemail
        '
        Me.txtemail.Location = New System.Drawing.Point(80, 163)
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(80, 21)
        Me.txtemail.TabIndex = 11
        '
        'chknoyh
        '
        Me.chknoyh.AutoSize = True
        Me.chknoyh.Location = New System.Drawing.Point(153, 300)
        Me.chknoyh.Name = "chknoyh"
        Me.chknoyh.Size = New System.Drawing.Size(108, 16)
        Me.chknoyh.TabIndex = 19
        Me.chknoyh.Text = "不享受会员优惠"
        Me.chknoyh.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(29, 172)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(41, 12)
        Me.Label35.TabIndex = 682
        Me.Label35.Text = "Email:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(264, 113)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(17, 12)
        Me.Label37.TabIndex = 679
        Me.Label37.Text = "日"
        '
        'chkstop
        '
        Me.chkstop.AutoSize = True
        Me.chkstop.Location = New System.Drawing.Point(82, 300)
        Me.chkstop.Name = "chkstop"
        Me.chkstop.Size = New System.Drawing.Size(48, 16)
        Me.chkstop.TabIndex = 18
        Me.chkstop.Text = "停用"
        Me.chkstop.UseVisualStyleBackColor = True
        '
        'NUDsr_day
        '
        Me.NUDsr_day.Location = New System.Drawing.Point(223, 110)
        Me.NUDsr_day.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.NUDsr_day.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDsr_day.Name = "NUDsr_day"
        Me.NUDsr_day.Size = New System.Drawing.Size(35, 21)
        Me.NUDsr_day.TabIndex = 8
        Me.NUDsr_day.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDsr_day.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(200, 116)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(17, 12)
        Me.Label36.TabIndex = 677
        Me.Label36.Text = "月"
        '
        'NUDsr_month
        '
        Me.NUDsr_month.Location = New System.Drawing.Point(159, 110)
        Me.NUDsr_month.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NUDsr_month.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDsr_month.Name = "NUDsr_month"
        Me.NUDsr_month.Size = New System.Drawing.Size(35, 21)
        Me.NUDsr_month.TabIndex = 7
        Me.NUDsr_month.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDsr_month.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(136, 116)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(17, 12)
        Me.Label34.TabIndex = 675
        Me.Label34.Text = "年"
        '
        'NUDsr_year
        '
        Me.NUDsr_year.Location = New System.Drawing.Point(80, 110)
        Me.NUDsr_year.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.NUDsr_year.Minimum = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.NUDsr_year.Name = "NUDsr_year"
        Me.NUDsr_year.Size = New System.Drawing.Size(50, 21)
        Me.NUDsr_year.TabIndex = 6
        Me.NUDsr_year.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDsr_year.Value = New Decimal(New Integer() {1900, 0, 0, 0})
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(212, 62)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(71, 12)
        Me.Label31.TabIndex = 673
        Me.Label31.Text = "0.00 - 1.00"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAdd_Set
        '
        Me.btnAdd_Set.Font = New System.Drawing.Font("宋体", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnAdd_Set.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdd_Set.Location = New System.Drawing.Point(269, 10)
        Me.btnAdd_Set.Name = "btnAdd_Set"
        Me.btnAdd_Set.Size = New System.Drawing.Size(20, 21)
        Me.btnAdd_Set.TabIndex = 2
        Me.btnAdd_Set.Text = "▼"
        Me.btnAdd_Set.UseVisualStyleBackColor = True
        '
        'BtnSelect_hykh
        '
        Me.BtnSelect_hykh.Image = My.Resources.Resources.放大镜
        Me.BtnSelect_hykh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelect_hykh.Location = New System.Drawing.Point(232, 10)
        Me.BtnSelect_hykh.Name = "BtnSelect_hykh"
        Me.BtnSelect_hykh.Size = New System.Drawing.Size(34, 21)
        Me.BtnSelect_hykh.TabIndex = 1
        Me.BtnSelect_hykh.Text = "F2"
        Me.BtnSelect_hykh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSelect_hykh.UseVisualStyleBackColor = True
        '
        'txtzjh
        '
        Me.txtzjh.Location = New System.Drawing.Point(80, 84)
        Me.txtzjh.Name = "txtzjh"
        Me.txtzjh.Size = New System.Drawing.Size(212, 21)
        Me.txtzjh.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "*会员卡号:"
        '
        'txthykh
        '
        Me.txthykh.Location = New System.Drawing.Point(80, 10)
        Me.txthykh.Name = "txthykh"
        Me.txthykh.Size = New System.Drawing.Size(127, 21)
        Me.txthykh.TabIndex = 0
        '
        'CmbLb
        '
        Me.CmbLb.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbLb.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbLb.FormattingEnabled = True
        Me.CmbLb.Location = New System.Drawing.Point(80, 216)
        Me.CmbLb.Name = "CmbLb"
        Me.CmbLb.Size = New System.Drawing.Size(212, 20)
        Me.CmbLb.TabIndex = 14
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(37, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 12)
        Me.Label4.TabIndex = 600
        Me.Label4.Text = "折扣:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 224)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "会员类别:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(37, 43)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 12)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "姓名:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(14, 118)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(59, 12)
        Me.Label19.TabIndex = 74
        Me.Label19.Text = "出生日期:"
        '
        'TxTxm
        '
        Me.TxTxm.Location = New System.Drawing.Point(80, 34)
        Me.TxTxm.Name = "TxTxm"
        Me.TxTxm.Size = New System.Drawing.Size(212, 21)
        Me.TxTxm.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 12)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "证件号码:"
        '
        'txtdz
        '
        Me.txtdz.Location = New System.Drawing.Point(80, 190)
        Me.txtdz.Name = "txtdz"
        Me.txtdz.Size = New System.Drawing.Size(212, 21)
        Me.txtdz.TabIndex = 13
        '
        'txtdh
        '
        Me.txtdh.Location = New System.Drawing.Point(80, 137)
        Me.txtdh.Name = "txtdh"
        Me.txtdh.Size = New System.Drawing.Size(80, 21)
        Me.txtdh.TabIndex = 9
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(14, 198)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(59, 12)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "联系地址:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 146)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "联系电话:"
        '
        'txtsj
        '
        Me.txtsj.Location = New System.Drawing.Point(213, 138)
        Me.txtsj.Name = "txtsj"
        Me.txtsj.Size = New System.Drawing.Size(80, 21)
        Me.txtsj.TabIndex = 10
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(176, 146)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 12)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "手机:"
        '
        'txtpass
        '
        Me.txtpass.Location = New System.Drawing.Point(170, 8)
        Me.txtpass.Name = "txtpass"
        Me.txtpass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtpass.Size = New System.Drawing.Size(75, 21)
        Me.txtpass.TabIndex = 1
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel5.Controls.Add(Me.LbSou_hykh)
        Me.Panel5.Controls.Add(Me.LBmain)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(586, 8)
        Me.Panel5.TabIndex = 111
        Me.Panel5.Visible = False
        '
        'LbSou_hykh
        '
        Me.LbSou_hykh.AutoSize = True
        Me.LbSou_hykh.Location = New System.Drawing.Point(185, 13)
        Me.LbSou_hykh.Name = "LbSou_hykh"
        Me.LbSou_hykh.Size = New System.Drawing.Size(71, 12)
        Me.LbSou_hykh.TabIndex = 1
        Me.LbSou_hykh.Text = "原会员编号:"
        Me.LbSou_hykh.Visible = False
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(12, 12)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(93, 20)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "增加会员"
        '
        'txtknye
        '
        Me.txtknye.BackColor = System.Drawing.SystemColors.Control
        Me.txtknye.Location = New System.Drawing.Point(130, 9)
        Me.txtknye.Name = "txtknye"
        Me.txtknye.ReadOnly = True
        Me.txtknye.Size = New System.Drawing.Size(71, 21)
        Me.txtknye.TabIndex = 0
        Me.txtknye.Text = "10.00"
        Me.txtknye.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(17, 17)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 12)
        Me.Label14.TabIndex = 33
        Me.Label14.Text = "卡内余额:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(206, 17)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(17, 12)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "元"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.lkbyetjb)
        Me.Panel3.Controls.Add(Me.lkblsjr_Qk_Find)
        Me.Panel3.Controls.Add(Me.lkbczmxb)
        Me.Panel3.Controls.Add(Me.Panel8)
        Me.Panel3.Controls.Add(Me.txtJE_SyKyed)
        Me.Panel3.Controls.Add(Me.Label41)
        Me.Panel3.Controls.Add(Me.Label42)
        Me.Panel3.Controls.Add(Me.Panel7)
        Me.Panel3.Controls.Add(Me.txtJE_SjYe)
        Me.Panel3.Controls.Add(Me.Label38)
        Me.Panel3.Controls.Add(Me.Label40)
        Me.Panel3.Controls.Add(Me.btncz)
        Me.Panel3.Controls.Add(Me.txtJE_LsWfQk)
        Me.Panel3.Controls.Add(Me.Label25)
        Me.Panel3.Controls.Add(Me.Label26)
        Me.Panel3.Controls.Add(Me.txtJE_Allow_TzXf_Sx)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.txtknye)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Location = New System.Drawing.Point(314, 6)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(255, 178)
        Me.Panel3.TabIndex = 1
        '
        'lkbyetjb
        '
        Me.lkbyetjb.AutoSize = True
        Me.lkbyetjb.Location = New System.Drawing.Point(196, 154)
        Me.lkbyetjb.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lkbyetjb.Name = "lkbyetjb"
        Me.lkbyetjb.Size = New System.Drawing.Size(53, 12)
        Me.lkbyetjb.TabIndex = 56
        Me.lkbyetjb.TabStop = True
        Me.lkbyetjb.Text = "余额统计"
        '
        'lkblsjr_Qk_Find
        '
        Me.lkblsjr_Qk_Find.AutoSize = True
        Me.lkblsjr_Qk_Find.Location = New System.Drawing.Point(140, 154)
        Me.lkblsjr_Qk_Find.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lkblsjr_Qk_Find.Name = "lkblsjr_Qk_Find"
        Me.lkblsjr_Qk_Find.Size = New System.Drawing.Size(53, 12)
        Me.lkblsjr_Qk_Find.TabIndex = 55
        Me.lkblsjr_Qk_Find.TabStop = True
        Me.lkblsjr_Qk_Find.Text = "欠款明细"
        '
        'lkbczmxb
        '
        Me.lkbczmxb.AutoSize = True
        Me.lkbczmxb.Location = New System.Drawing.Point(82, 154)
        Me.lkbczmxb.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lkbczmxb.Name = "lkbczmxb"
        Me.lkbczmxb.Size = New System.Drawing.Size(53, 12)
        Me.lkbczmxb.TabIndex = 54
        Me.lkbczmxb.TabStop = True
        Me.lkbczmxb.Text = "款项变化"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel8.Location = New System.Drawing.Point(12, 113)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(225, 2)
        Me.Panel8.TabIndex = 47
        '
        'txtJE_SyKyed
        '
        Me.txtJE_SyKyed.BackColor = System.Drawing.SystemColors.Control
        Me.txtJE_SyKyed.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtJE_SyKyed.Location = New System.Drawing.Point(130, 119)
        Me.txtJE_SyKyed.Name = "txtJE_SyKyed"
        Me.txtJE_SyKyed.ReadOnly = True
        Me.txtJE_SyKyed.Size = New System.Drawing.Size(71, 21)
        Me.txtJE_SyKyed.TabIndex = 44
        Me.txtJE_SyKyed.Text = "104.00"
        Me.txtJE_SyKyed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label41.Location = New System.Drawing.Point(17, 127)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(90, 12)
        Me.Label41.TabIndex = 46
        Me.Label41.Text = "剩余可用额度:"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(206, 127)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(17, 12)
        Me.Label42.TabIndex = 45
        Me.Label42.Text = "元"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel7.Location = New System.Drawing.Point(12, 57)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(225, 2)
        Me.Panel7.TabIndex = 43
        '
        'txtJE_SjYe
        '
        Me.txtJE_SjYe.BackColor = System.Drawing.SystemColors.Control
        Me.txtJE_SjYe.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtJE_SjYe.Location = New System.Drawing.Point(130, 63)
        Me.txtJE_SjYe.Name = "txtJE_SjYe"
        Me.txtJE_SjYe.ReadOnly = True
        Me.txtJE_SjYe.Size = New System.Drawing.Size(71, 21)
        Me.txtJE_SjYe.TabIndex = 40
        Me.txtJE_SjYe.Text = "4.00"
        Me.txtJE_SjYe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label38.Location = New System.Drawing.Point(17, 71)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(64, 12)
        Me.Label38.TabIndex = 42
        Me.Label38.Text = "实际余额:"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(206, 71)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(17, 12)
        Me.Label40.TabIndex = 41
        Me.Label40.Text = "元"
        '
        'btncz
        '
        Me.btncz.AutoSize = True
        Me.btncz.Location = New System.Drawing.Point(16, 146)
        Me.btncz.Name = "btncz"
        Me.btncz.Size = New System.Drawing.Size(58, 28)
        Me.btncz.TabIndex = 2
        Me.btncz.Text = "充 值"
        Me.btncz.UseVisualStyleBackColor = True
        '
        'txtJE_LsWfQk
        '
        Me.txtJE_LsWfQk.BackColor = System.Drawing.SystemColors.Control
        Me.txtJE_LsWfQk.Location = New System.Drawing.Point(130, 33)
        Me.txtJE_LsWfQk.Name = "txtJE_LsWfQk"
        Me.txtJE_LsWfQk.ReadOnly = True
        Me.txtJE_LsWfQk.Size = New System.Drawing.Size(71, 21)
        Me.txtJE_LsWfQk.TabIndex = 37
        Me.txtJE_LsWfQk.Text = "6.00"
        Me.txtJE_LsWfQk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(17, 41)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(83, 12)
        Me.Label25.TabIndex = 39
        Me.Label25.Text = "零售欠款未付:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(206, 41)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(17, 12)
        Me.Label26.TabIndex = 38
        Me.Label26.Text = "元"
        '
        'txtJE_Allow_TzXf_Sx
        '
        Me.txtJE_Allow_TzXf_Sx.Location = New System.Drawing.Point(130, 88)
        Me.txtJE_Allow_TzXf_Sx.Name = "txtJE_Allow_TzXf_Sx"
        Me.txtJE_Allow_TzXf_Sx.Size = New System.Drawing.Size(71, 21)
        Me.txtJE_Allow_TzXf_Sx.TabIndex = 0
        Me.txtJE_Allow_TzXf_Sx.Text = "100.00"
        Me.txtJE_Allow_TzXf_Sx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(207, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "元"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(17, 96)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(107, 12)
        Me.Label13.TabIndex = 36
        Me.Label13.Text = "允许透支消费上限:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 43)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(59, 12)
        Me.Label17.TabIndex = 34
        Me.Label17.Text = "其它说明:"
        '
        'txtbz
        '
        Me.txtbz.Location = New System.Drawing.Point(73, 41)
        Me.txtbz.Name = "txtbz"
        Me.txtbz.Size = New System.Drawing.Size(175, 63)
        Me.txtbz.TabIndex = 2
        Me.txtbz.Text = ""
        '
        'chknochg
        '
        Me.chknochg.AutoSize = True
        Me.chknochg.Checked = True
        Me.chknochg.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chknochg.Location = New System.Drawing.Point(271, 130)
        Me.chknochg.Name = "chknochg"
        Me.chknochg.Size = New System.Drawing.Size(288, 16)
        Me.chknochg.TabIndex = 7
        Me.chknochg.Text = "更改会员时这些信息保持不变，在零售时自动生成"
        Me.chknochg.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(274, 72)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(131, 12)
        Me.Label22.TabIndex = 46
        Me.Label22.Text = "(商品返点率*销售金额)"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(272, 36)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(125, 12)
        Me.Label23.TabIndex = 45
        Me.Label23.Text = "(返点商品的总销售额)"
        '
        'txtFdspfdje
        '
        Me.txtFdspfdje.Location = New System.Drawing.Point(406, 53)
        Me.txtFdspfdje.Name = "txtFdspfdje"
        Me.txtFdspfdje.Size = New System.Drawing.Size(102, 21)
        Me.txtFdspfdje.TabIndex = 6
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(275, 57)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(131, 12)
        Me.Label21.TabIndex = 44
        Me.Label21.Text = "返点商品累计返点金额:"
        '
        'txtsaletotalje
        '
        Me.txtsaletotalje.Location = New System.Drawing.Point(102, 121)
        Me.txtsaletotalje.Name = "txtsaletotalje"
        Me.txtsaletotalje.Size = New System.Drawing.Size(156, 21)
        Me.txtsaletotalje.TabIndex = 4
        '
        'txtFdspSaleJe
        '
        Me.txtFdspSaleJe.Location = New System.Drawing.Point(406, 16)
        Me.txtFdspSaleJe.Name = "txtFdspSaleJe"
        Me.txtFdspSaleJe.Size = New System.Drawing.Size(102, 21)
        Me.txtFdspSaleJe.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(19, 129)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 12)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "消费累计金额:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(274, 21)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(131, 12)
        Me.Label18.TabIndex = 40
        Me.Label18.Text = "返点商品累计消费金额:"
        '
        'txtMaxJe
        '
        Me.txtMaxJe.Location = New System.Drawing.Point(102, 94)
        Me.txtMaxJe.Name = "txtMaxJe"
        Me.txtMaxJe.Size = New System.Drawing.Size(156, 21)
        Me.txtMaxJe.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(19, 102)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(83, 12)
        Me.Label20.TabIndex = 41
        Me.Label20.Text = "最高消费金额:"
        '
        'txtnewsale_rq
        '
        Me.txtnewsale_rq.Location = New System.Drawing.Point(102, 68)
        Me.txtnewsale_rq.Name = "txtnewsale_rq"
        Me.txtnewsale_rq.Size = New System.Drawing.Size(156, 21)
        Me.txtnewsale_rq.TabIndex = 2
        Me.txtnewsale_rq.Text = "2012-12-22 22325325dd"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(19, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 12)
        Me.Label6.TabIndex = 36
        Me.Label6.Text = "最新消费日期:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(41, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 12)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "建卡日期:"
        '
        'txtXfcs_AlreadyUse1
        '
        Me.txtXfcs_AlreadyUse1.Location = New System.Drawing.Point(102, 42)
        Me.txtXfcs_AlreadyUse1.Name = "txtXfcs_AlreadyUse1"
        Me.txtXfcs_AlreadyUse1.Size = New System.Drawing.Size(156, 21)
        Me.txtXfcs_AlreadyUse1.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(41, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 12)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "消费次数:"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.bh_Add_1_ToolStripMenuItem, Me.点击获取新的会员卡号ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(228, 48)
        '
        'bh_Add_1_ToolStripMenuItem
        '
        Me.bh_Add_1_ToolStripMenuItem.Name = "bh_Add_1_ToolStripMenuItem"
        Me.bh_Add_1_ToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.bh_Add_1_ToolStripMenuItem.Text = "增加会员后，卡号自动增加1"
        '
        '点击获取新的会员卡号ToolStripMenuItem
        '
        Me.点击获取新的会员卡号ToolStripMenuItem.Name = "点击获取新的会员卡号ToolStripMenuItem"
        Me.点击获取新的会员卡号ToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.点击获取新的会员卡号ToolStripMenuItem.Text = "点击:获取新的会员卡号"
        '
        'TabPage_set
        '
        Me.TabPage_set.Controls.Add(Me.Panel6)
        Me.TabPage_set.Controls.Add(Me.Chkxgsp)
        Me.TabPage_set.Controls.Add(Me.Panel4)
        Me.TabPage_set.Controls.Add(Me.chkxfsj)
        Me.TabPage_set.Controls.Add(Me.Panel2)
        Me.TabPage_set.Controls.Add(Me.chkxfcs)
        Me.TabPage_set.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_set.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage_set.Name = "TabPage_set"
        Me.TabPage_set.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage_set.Size = New System.Drawing.Size(578, 171)
        Me.TabPage_set.TabIndex = 2
        Me.TabPage_set.Text = "消费设置"
        Me.TabPage_set.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.DGV)
        Me.Panel6.Location = New System.Drawing.Point(376, 32)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(177, 112)
        Me.Panel6.TabIndex = 7
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToOrderColumns = True
        Me.DGV.AllowUserToResizeRows = False
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGV.Location = New System.Drawing.Point(0, 0)
        Me.DGV.Name = "DGV"
        Me.DGV.RowTemplate.Height = 23
        Me.DGV.Size = New System.Drawing.Size(175, 110)
        Me.DGV.TabIndex = 0
        '
        'Chkxgsp
        '
        Me.Chkxgsp.AutoSize = True
        Me.Chkxgsp.Location = New System.Drawing.Point(376, 15)
        Me.Chkxgsp.Name = "Chkxgsp"
        Me.Chkxgsp.Size = New System.Drawing.Size(144, 16)
        Me.Chkxgsp.TabIndex = 4
        Me.Chkxgsp.Text = "此卡只限购买以下商品"
        Me.Chkxgsp.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.DTPXfsj_End)
        Me.Panel4.Controls.Add(Me.DTPXfsj_Start)
        Me.Panel4.Controls.Add(Me.Label32)
        Me.Panel4.Controls.Add(Me.Label33)
        Me.Panel4.Location = New System.Drawing.Point(179, 32)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(193, 112)
        Me.Panel4.TabIndex = 3
        '
        'DTPXfsj_End
        '
        Me.DTPXfsj_End.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPXfsj_End.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPXfsj_End.Location = New System.Drawing.Point(18, 81)
        Me.DTPXfsj_End.Name = "DTPXfsj_End"
        Me.DTPXfsj_End.Size = New System.Drawing.Size(158, 21)
        Me.DTPXfsj_End.TabIndex = 1
        '
        'DTPXfsj_Start
        '
        Me.DTPXfsj_Start.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPXfsj_Start.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPXfsj_Start.Location = New System.Drawing.Point(18, 32)
        Me.DTPXfsj_Start.Name = "DTPXfsj_Start"
        Me.DTPXfsj_Start.Size = New System.Drawing.Size(158, 21)
        Me.DTPXfsj_Start.TabIndex = 0
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(7, 64)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(59, 12)
        Me.Label32.TabIndex = 36
        Me.Label32.Text = "终止时间:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(7, 14)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(59, 12)
        Me.Label33.TabIndex = 33
        Me.Label33.Text = "起始时间:"
        '
        'chkxfsj
        '
        Me.chkxfsj.AutoSize = True
        Me.chkxfsj.Location = New System.Drawing.Point(179, 15)
        Me.chkxfsj.Name = "chkxfsj"
        Me.chkxfsj.Size = New System.Drawing.Size(156, 16)
        Me.chkxfsj.TabIndex = 2
        Me.chkxfsj.Text = "此卡有固定消费时间限制"
        Me.chkxfsj.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.txtxfcs_sy)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.txtXfcs_AlreadyUse2)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.txtxfcs)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Location = New System.Drawing.Point(13, 32)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(162, 112)
        Me.Panel2.TabIndex = 1
        '
        'txtxfcs_sy
        '
        Me.txtxfcs_sy.Enabled = False
        Me.txtxfcs_sy.Location = New System.Drawing.Point(96, 65)
        Me.txtxfcs_sy.Name = "txtxfcs_sy"
        Me.txtxfcs_sy.Size = New System.Drawing.Size(54, 21)
        Me.txtxfcs_sy.TabIndex = 2
        Me.txtxfcs_sy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(12, 73)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(83, 12)
        Me.Label27.TabIndex = 38
        Me.Label27.Text = "剩余消费次数:"
        '
        'txtXfcs_AlreadyUse2
        '
        Me.txtXfcs_AlreadyUse2.Enabled = False
        Me.txtXfcs_AlreadyUse2.Location = New System.Drawing.Point(96, 38)
        Me.txtXfcs_AlreadyUse2.Name = "txtXfcs_AlreadyUse2"
        Me.txtXfcs_AlreadyUse2.Size = New System.Drawing.Size(54, 21)
        Me.txtXfcs_AlreadyUse2.TabIndex = 1
        Me.txtXfcs_AlreadyUse2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(23, 46)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(71, 12)
        Me.Label28.TabIndex = 36
        Me.Label28.Text = "已消费次数:"
        '
        'txtxfcs
        '
        Me.txtxfcs.Location = New System.Drawing.Point(96, 12)
        Me.txtxfcs.Name = "txtxfcs"
        Me.txtxfcs.Size = New System.Drawing.Size(54, 21)
        Me.txtxfcs.TabIndex = 0
        Me.txtxfcs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(12, 20)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(83, 12)
        Me.Label30.TabIndex = 33
        Me.Label30.Text = "允许消费次数:"
        '
        'chkxfcs
        '
        Me.chkxfcs.AutoSize = True
        Me.chkxfcs.Location = New System.Drawing.Point(13, 15)
        Me.chkxfcs.Name = "chkxfcs"
        Me.chkxfcs.Size = New System.Drawing.Size(132, 16)
        Me.chkxfcs.TabIndex = 0
        Me.chkxfcs.Text = "此卡有消费次数限制"
        Me.chkxfcs.UseVisualStyleBackColor = True
        '
        'TabPage_jf
        '
        Me.TabPage_jf.Controls.Add(Me.DGVhyjfmx)
        Me.TabPage_jf.Controls.Add(Me.Panel10)
        Me.TabPage_jf.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_jf.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage_jf.Name = "TabPage_jf"
        Me.TabPage_jf.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage_jf.Size = New System.Drawing.Size(578, 171)
        Me.TabPage_jf.TabIndex = 1
        Me.TabPage_jf.Text = "积分情况"
        Me.TabPage_jf.UseVisualStyleBackColor = True
        '
        'DGVhyjfmx
        '
        Me.DGVhyjfmx.AllowDrop = True
        Me.DGVhyjfmx.AllowUserToAddRows = False
        Me.DGVhyjfmx.AllowUserToDeleteRows = False
        Me.DGVhyjfmx.AllowUserToOrderColumns = True
        Me.DGVhyjfmx.AllowUserToResizeRows = False
        Me.DGVhyjfmx.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.DGVhyjfmx.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVhyjfmx.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVhyjfmx.Location = New System.Drawing.Point(2, 60)
        Me.DGVhyjfmx.Name = "DGVhyjfmx"
        Me.DGVhyjfmx.ReadOnly = True
        Me.DGVhyjfmx.RowTemplate.Height = 23
        Me.DGVhyjfmx.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVhyjfmx.Size = New System.Drawing.Size(574, 109)
        Me.DGVhyjfmx.TabIndex = 604
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.lkbjfmxb)
        Me.Panel10.Controls.Add(Me.lkbjfhzb)
        Me.Panel10.Controls.Add(Me.Label43)
        Me.Panel10.Controls.Add(Me.btnjf_canceluse)
        Me.Panel10.Controls.Add(Me.btnjf_add)
        Me.Panel10.Controls.Add(Me.btnjf_use)
        Me.Panel10.Controls.Add(Me.txtjfds)
        Me.Panel10.Controls.Add(Me.Label24)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel10.Location = New System.Drawing.Point(2, 2)
        Me.Panel10.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(574, 58)
        Me.Panel10.TabIndex = 603
        '
        'lkbjfmxb
        '
        Me.lkbjfmxb.AutoSize = True
        Me.lkbjfmxb.Location = New System.Drawing.Point(487, 18)
        Me.lkbjfmxb.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lkbjfmxb.Name = "lkbjfmxb"
        Me.lkbjfmxb.Size = New System.Drawing.Size(65, 12)
        Me.lkbjfmxb.TabIndex = 609
        Me.lkbjfmxb.TabStop = True
        Me.lkbjfmxb.Text = "积分明细表"
        '
        'lkbjfhzb
        '
        Me.lkbjfhzb.AutoSize = True
        Me.lkbjfhzb.Location = New System.Drawing.Point(412, 18)
        Me.lkbjfhzb.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lkbjfhzb.Name = "lkbjfhzb"
        Me.lkbjfhzb.Size = New System.Drawing.Size(65, 12)
        Me.lkbjfhzb.TabIndex = 608
        Me.lkbjfhzb.TabStop = True
        Me.lkbjfhzb.Text = "积分汇总表"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(10, 43)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(59, 12)
        Me.Label43.TabIndex = 603
        Me.Label43.Text = "积分明细:"
        '
        'btnjf_canceluse
        '
        Me.btnjf_canceluse.AutoSize = True
        Me.btnjf_canceluse.Location = New System.Drawing.Point(324, 8)
        Me.btnjf_canceluse.Name = "btnjf_canceluse"
        Me.btnjf_canceluse.Size = New System.Drawing.Size(75, 26)
        Me.btnjf_canceluse.TabIndex = 3
        Me.btnjf_canceluse.Text = "撤消使用"
        Me.btnjf_canceluse.UseVisualStyleBackColor = True
        '
        'btnjf_add
        '
        Me.btnjf_add.AutoSize = True
        Me.btnjf_add.Location = New System.Drawing.Point(162, 8)
        Me.btnjf_add.Name = "btnjf_add"
        Me.btnjf_add.Size = New System.Drawing.Size(75, 26)
        Me.btnjf_add.TabIndex = 1
        Me.btnjf_add.Text = "增加积分"
        Me.btnjf_add.UseVisualStyleBackColor = True
        '
        'btnjf_use
        '
        Me.btnjf_use.AutoSize = True
        Me.btnjf_use.Location = New System.Drawing.Point(243, 8)
        Me.btnjf_use.Name = "btnjf_use"
        Me.btnjf_use.Size = New System.Drawing.Size(75, 26)
        Me.btnjf_use.TabIndex = 2
        Me.btnjf_use.Text = "使用积分"
        Me.btnjf_use.UseVisualStyleBackColor = True
        '
        'txtjfds
        '
        Me.txtjfds.BackColor = System.Drawing.SystemColors.Control
        Me.txtjfds.Location = New System.Drawing.Point(75, 13)
        Me.txtjfds.Name = "txtjfds"
        Me.txtjfds.ReadOnly = True
        Me.txtjfds.Size = New System.Drawing.Size(82, 21)
        Me.txtjfds.TabIndex = 0
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(10, 21)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(59, 12)
        Me.Label24.TabIndex = 602
        Me.Label24.Text = "可用积分:"
        '
        'TabPage_xf
        '
        Me.TabPage_xf.Controls.Add(Me.lkbgwmx)
        Me.TabPage_xf.Controls.Add(Me.lkbgwhz_sp)
        Me.TabPage_xf.Controls.Add(Me.lkbgwhz_hy)
        Me.TabPage_xf.Controls.Add(Me.DTPcreat_rq)
        Me.TabPage_xf.Controls.Add(Me.chknochg)
        Me.TabPage_xf.Controls.Add(Me.Label22)
        Me.TabPage_xf.Controls.Add(Me.Label23)
        Me.TabPage_xf.Controls.Add(Me.txtFdspfdje)
        Me.TabPage_xf.Controls.Add(Me.Label21)
        Me.TabPage_xf.Controls.Add(Me.txtsaletotalje)
        Me.TabPage_xf.Controls.Add(Me.txtFdspSaleJe)
        Me.TabPage_xf.Controls.Add(Me.Label11)
        Me.TabPage_xf.Controls.Add(Me.Label18)
        Me.TabPage_xf.Controls.Add(Me.txtMaxJe)
        Me.TabPage_xf.Controls.Add(Me.Label20)
        Me.TabPage_xf.Controls.Add(Me.txtnewsale_rq)
        Me.TabPage_xf.Controls.Add(Me.Label6)
        Me.TabPage_xf.Controls.Add(Me.Label8)
        Me.TabPage_xf.Controls.Add(Me.txtXfcs_AlreadyUse1)
        Me.TabPage_xf.Controls.Add(Me.Label9)
        Me.TabPage_xf.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_xf.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage_xf.Name = "TabPage_xf"
        Me.TabPage_xf.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage_xf.Size = New System.Drawing.Size(578, 171)
        Me.TabPage_xf.TabIndex = 0
        Me.TabPage_xf.Text = "消费情况"
        Me.TabPage_xf.UseVisualStyleBackColor = True
        '
        'lkbgwmx
        '
        Me.lkbgwmx.AutoSize = True
        Me.lkbgwmx.Location = New System.Drawing.Point(498, 102)
        Me.lkbgwmx.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lkbgwmx.Name = "lkbgwmx"
        Me.lkbgwmx.Size = New System.Drawing.Size(65, 12)
        Me.lkbgwmx.TabIndex = 62
        Me.lkbgwmx.TabStop = True
        Me.lkbgwmx.Text = "购物明细表"
        '
        'lkbgwhz_sp
        '
        Me.lkbgwhz_sp.AutoSize = True
        Me.lkbgwhz_sp.Location = New System.Drawing.Point(386, 102)
        Me.lkbgwhz_sp.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lkbgwhz_sp.Name = "lkbgwhz_sp"
        Me.lkbgwhz_sp.Size = New System.Drawing.Size(107, 12)
        Me.lkbgwhz_sp.TabIndex = 61
        Me.lkbgwhz_sp.TabStop = True
        Me.lkbgwhz_sp.Text = "购物汇总_商品统计"
        '
        'lkbgwhz_hy
        '
        Me.lkbgwhz_hy.AutoSize = True
        Me.lkbgwhz_hy.Location = New System.Drawing.Point(274, 102)
        Me.lkbgwhz_hy.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lkbgwhz_hy.Name = "lkbgwhz_hy"
        Me.lkbgwhz_hy.Size = New System.Drawing.Size(107, 12)
        Me.lkbgwhz_hy.TabIndex = 60
        Me.lkbgwhz_hy.TabStop = True
        Me.lkbgwhz_hy.Text = "购物汇总_会员统计"
        '
        'DTPcreat_rq
        '
        Me.DTPcreat_rq.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPcreat_rq.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPcreat_rq.Location = New System.Drawing.Point(103, 15)
        Me.DTPcreat_rq.Name = "DTPcreat_rq"
        Me.DTPcreat_rq.Size = New System.Drawing.Size(156, 21)
        Me.DTPcreat_rq.TabIndex = 0
        '
        'tab
        '
        Me.tab.Controls.Add(Me.TabPage_xf)
        Me.tab.Controls.Add(Me.TabPage_jf)
        Me.tab.Controls.Add(Me.TabPage_set)
        Me.tab.Controls.Add(Me.TabPage_wxhy)
        Me.tab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tab.Location = New System.Drawing.Point(0, 345)
        Me.tab.Margin = New System.Windows.Forms.Padding(2)
        Me.tab.Name = "tab"
        Me.tab.SelectedIndex = 0
        Me.tab.Size = New System.Drawing.Size(586, 197)
        Me.tab.TabIndex = 7
        '
        'TabPage_wxhy
        '
        Me.TabPage_wxhy.Controls.Add(Me.Label44)
        Me.TabPage_wxhy.Controls.Add(Me.chkwxhy)
        Me.TabPage_wxhy.Controls.Add(Me.txtwxopenid)
        Me.TabPage_wxhy.Controls.Add(Me.Label46)
        Me.TabPage_wxhy.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_wxhy.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage_wxhy.Name = "TabPage_wxhy"
        Me.TabPage_wxhy.Size = New System.Drawing.Size(578, 171)
        Me.TabPage_wxhy.TabIndex = 3
        Me.TabPage_wxhy.Text = "微信会员"
        Me.TabPage_wxhy.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.ForeColor = System.Drawing.Color.Blue
        Me.Label44.Location = New System.Drawing.Point(10, 138)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(251, 12)
        Me.Label44.TabIndex = 694
        Me.Label44.Text = "一般情况不需要维护此项信息,由系统自动更新"
        '
        'chkwxhy
        '
        Me.chkwxhy.AutoSize = True
        Me.chkwxhy.Location = New System.Drawing.Point(92, 34)
        Me.chkwxhy.Name = "chkwxhy"
        Me.chkwxhy.Size = New System.Drawing.Size(72, 16)
        Me.chkwxhy.TabIndex = 691
        Me.chkwxhy.Text = "微信会员"
        Me.chkwxhy.UseVisualStyleBackColor = True
        '
        'txtwxopenid
        '
        Me.txtwxopenid.Location = New System.Drawing.Point(92, 64)
        Me.txtwxopenid.Name = "txtwxopenid"
        Me.txtwxopenid.Size = New System.Drawing.Size(234, 21)
        Me.txtwxopenid.TabIndex = 692
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(13, 71)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(71, 12)
        Me.Label46.TabIndex = 693
        Me.Label46.Text = "微信openid:"
        '
        'Paninfo
        '
        Me.Paninfo.Controls.Add(Me.Panel9)
        Me.Paninfo.Controls.Add(Me.Panel1)
        Me.Paninfo.Controls.Add(Me.Panel3)
        Me.Paninfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.Paninfo.Location = New System.Drawing.Point(0, 8)
        Me.Paninfo.Margin = New System.Windows.Forms.Padding(2)
        Me.Paninfo.Name = "Paninfo"
        Me.Paninfo.Size = New System.Drawing.Size(586, 337)
        Me.Paninfo.TabIndex = 0
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.optpass_input)
        Me.Panel9.Controls.Add(Me.optpass_dx)
        Me.Panel9.Controls.Add(Me.txtbz)
        Me.Panel9.Controls.Add(Me.Label17)
        Me.Panel9.Controls.Add(Me.txtpass)
        Me.Panel9.Location = New System.Drawing.Point(314, 187)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(254, 146)
        Me.Panel9.TabIndex = 682
        '
        'optpass_input
        '
        Me.optpass_input.AutoSize = True
        Me.optpass_input.Checked = True
        Me.optpass_input.Location = New System.Drawing.Point(95, 13)
        Me.optpass_input.Margin = New System.Windows.Forms.Padding(2)
        Me.optpass_input.Name = "optpass_input"
        Me.optpass_input.Size = New System.Drawing.Size(71, 16)
        Me.optpass_input.TabIndex = 683
        Me.optpass_input.TabStop = True
        Me.optpass_input.Text = "密码验证"
        Me.optpass_input.UseVisualStyleBackColor = True
        '
        'optpass_dx
        '
        Me.optpass_dx.AutoSize = True
        Me.optpass_dx.Enabled = False
        Me.optpass_dx.Location = New System.Drawing.Point(13, 13)
        Me.optpass_dx.Margin = New System.Windows.Forms.Padding(2)
        Me.optpass_dx.Name = "optpass_dx"
        Me.optpass_dx.Size = New System.Drawing.Size(71, 16)
        Me.optpass_dx.TabIndex = 0
        Me.optpass_dx.Text = "短信验证"
        Me.optpass_dx.UseVisualStyleBackColor = True
        '
        'frmhyxx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btnclose
        Me.ClientSize = New System.Drawing.Size(586, 584)
        Me.Controls.Add(Me.tab)
        Me.Controls.Add(Me.Panbtn)
        Me.Controls.Add(Me.Paninfo)
        Me.Controls.Add(Me.Panel5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmhyxx"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.Panbtn.ResumeLayout(False)
        Me.Panbtn.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NUDsr_day, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDsr_month, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDsr_year, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabPage_set.ResumeLayout(False)
        Me.TabPage_set.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabPage_jf.ResumeLayout(False)
        CType(Me.DGVhyjfmx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.TabPage_xf.ResumeLayout(False)
        Me.TabPage_xf.PerformLayout()
        Me.tab.ResumeLayout(False)
        Me.TabPage_wxhy.ResumeLayout(False)
        Me.TabPage_wxhy.PerformLayout()
        Me.Paninfo.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
