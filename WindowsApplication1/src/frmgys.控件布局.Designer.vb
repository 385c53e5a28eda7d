Partial Public Class frmgys
    Inherits System.Windows.Forms.Form

#Region "form Designer"

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cmbjsfs = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtzje = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cmbxydj = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmbjyfw = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtbz = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmbfhfs = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtfkqx = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkstop = New System.Windows.Forms.CheckBox()
        Me.txtzql = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtzyif = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtzfk = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.BtnCls = New System.Windows.Forms.Button()
        Me.BtnChg = New System.Windows.Forms.Button()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.Chkbh_Add_1 = New System.Windows.Forms.CheckBox()
        Me.ChkSave_xx = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmbstorename = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtqq = New System.Windows.Forms.TextBox()
        Me.CmbLb = New System.Windows.Forms.ComboBox()
        Me.Txtyb = New System.Windows.Forms.TextBox()
        Me.Txtcz = New System.Windows.Forms.TextBox()
        Me.TxtDz = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Txthttp = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Txtemail = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtSj = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.BtnLb_GEt = New System.Windows.Forms.Button()
        Me.TxtDh = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbkhh4 = New System.Windows.Forms.ComboBox()
        Me.txtzh4 = New System.Windows.Forms.TextBox()
        Me.cmbkhh3 = New System.Windows.Forms.ComboBox()
        Me.txtzh3 = New System.Windows.Forms.TextBox()
        Me.cmbkhh2 = New System.Windows.Forms.ComboBox()
        Me.txtzh2 = New System.Windows.Forms.TextBox()
        Me.txtsh = New System.Windows.Forms.TextBox()
        Me.CmbKhh1 = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Txtzh1 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panbtn = New System.Windows.Forms.Panel()
        Me.BtnHelp = New System.Windows.Forms.Button()
        Me.txtzyuf = New System.Windows.Forms.TextBox()
        Me.Txtbh = New System.Windows.Forms.TextBox()
        Me.LbSou_bh = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lbqczt = New System.Windows.Forms.Label()
        Me.LbSou_mc = New System.Windows.Forms.Label()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtMc = New System.Windows.Forms.TextBox()
        Me.BtnSelect_bh = New System.Windows.Forms.Button()
        Me.btnGet_spbh = New System.Windows.Forms.Button()
        Me.paninfo = New System.Windows.Forms.Panel()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.BtnCg_Js = New System.Windows.Forms.Button()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtzw1 = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtzw2 = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtzw3 = New System.Windows.Forms.TextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtqq3 = New System.Windows.Forms.TextBox()
        Me.txtemail3 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtsj3 = New System.Windows.Forms.TextBox()
        Me.txtdh3 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TxtLxr3 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtqq2 = New System.Windows.Forms.TextBox()
        Me.txtemail2 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtsj2 = New System.Windows.Forms.TextBox()
        Me.txtdh2 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TxtLxr2 = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtqq1 = New System.Windows.Forms.TextBox()
        Me.txtemail1 = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtsj1 = New System.Windows.Forms.TextBox()
        Me.txtdh1 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TxtLxr1 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.BtnPrn = New System.Windows.Forms.Button()
        Me.BtnReport = New System.Windows.Forms.Button()
        Me.BtnFind = New System.Windows.Forms.Button()
        Me.DTPrq2 = New System.Windows.Forms.DateTimePicker()
        Me.DTPrq1 = New System.Windows.Forms.DateTimePicker()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.MnuReport = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuReport_gysyfzb = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReport_Fkd_Find = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuReport_ghspqd = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReport_Gyssphz = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReport_Gysjehz = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuReport_SPDT = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuReport_Sale = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.表格设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCg = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.采购进货ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.退货ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.差价调整ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.预付ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.付款结算ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnselecthkjsfs = New System.Windows.Forms.Button()
        Me.btnselectxydj = New System.Windows.Forms.Button()
        Me.btnselectjyfw = New System.Windows.Forms.Button()
        Me.btnselectfhfs = New System.Windows.Forms.Button()
        Me.Panel2.SuspendLayout()
        Me.Panbtn.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.paninfo.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.MnuReport.SuspendLayout()
        Me.MnuCg.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbjsfs
        '
        Me.cmbjsfs.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbjsfs.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbjsfs.FormattingEnabled = True
        Me.cmbjsfs.Location = New System.Drawing.Point(139, 26)
        Me.cmbjsfs.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbjsfs.Name = "cmbjsfs"
        Me.cmbjsfs.Size = New System.Drawing.Size(175, 23)
        Me.cmbjsfs.TabIndex = 0
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(241, 68)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(22, 15)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "天"
        '
        'txtzje
        '
        Me.txtzje.BackColor = System.Drawing.SystemColors.Control
        Me.txtzje.Location = New System.Drawing.Point(139, 120)
        Me.txtzje.Margin = New System.Windows.Forms.Padding(4)
        Me.txtzje.Name = "txtzje"
        Me.txtzje.ReadOnly = True
        Me.txtzje.Size = New System.Drawing.Size(175, 25)
        Me.txtzje.TabIndex = 4
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(44, 132)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(75, 15)
        Me.Label21.TabIndex = 658
        Me.Label21.Text = "总采购额:"
        '
        'cmbxydj
        '
        Me.cmbxydj.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbxydj.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbxydj.FormattingEnabled = True
        Me.cmbxydj.Location = New System.Drawing.Point(114, 87)
        Me.cmbxydj.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbxydj.Name = "cmbxydj"
        Me.cmbxydj.Size = New System.Drawing.Size(175, 23)
        Me.cmbxydj.TabIndex = 2
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(16, 97)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(75, 15)
        Me.Label28.TabIndex = 675
        Me.Label28.Text = "信用等级:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(11, 36)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(105, 15)
        Me.Label25.TabIndex = 669
        Me.Label25.Text = "货款结算方式:"
        '
        'cmbjyfw
        '
        Me.cmbjyfw.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbjyfw.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbjyfw.FormattingEnabled = True
        Me.cmbjyfw.Location = New System.Drawing.Point(114, 55)
        Me.cmbjyfw.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbjyfw.Name = "cmbjyfw"
        Me.cmbjyfw.Size = New System.Drawing.Size(175, 23)
        Me.cmbjyfw.TabIndex = 1
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(44, 265)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(75, 15)
        Me.Label20.TabIndex = 662
        Me.Label20.Text = "总计应付:"
        '
        'txtbz
        '
        Me.txtbz.Location = New System.Drawing.Point(114, 124)
        Me.txtbz.Margin = New System.Windows.Forms.Padding(4)
        Me.txtbz.Multiline = True
        Me.txtbz.Name = "txtbz"
        Me.txtbz.Size = New System.Drawing.Size(348, 213)
        Me.txtbz.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(22, 130)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(69, 15)
        Me.Label14.TabIndex = 677
        Me.Label14.Text = "备   注:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(16, 65)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(75, 15)
        Me.Label27.TabIndex = 673
        Me.Label27.Text = "经营范围:"
        '
        'cmbfhfs
        '
        Me.cmbfhfs.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbfhfs.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbfhfs.FormattingEnabled = True
        Me.cmbfhfs.Location = New System.Drawing.Point(114, 23)
        Me.cmbfhfs.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbfhfs.Name = "cmbfhfs"
        Me.cmbfhfs.Size = New System.Drawing.Size(175, 23)
        Me.cmbfhfs.TabIndex = 0
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(16, 33)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(75, 15)
        Me.Label26.TabIndex = 671
        Me.Label26.Text = "发货方式:"
        '
        'txtfkqx
        '
        Me.txtfkqx.Location = New System.Drawing.Point(139, 57)
        Me.txtfkqx.Margin = New System.Windows.Forms.Padding(4)
        Me.txtfkqx.Name = "txtfkqx"
        Me.txtfkqx.Size = New System.Drawing.Size(92, 25)
        Me.txtfkqx.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(41, 68)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(75, 15)
        Me.Label13.TabIndex = 644
        Me.Label13.Text = "付款期限:"
        '
        'chkstop
        '
        Me.chkstop.AutoSize = True
        Me.chkstop.ForeColor = System.Drawing.Color.Crimson
        Me.chkstop.Location = New System.Drawing.Point(107, 344)
        Me.chkstop.Margin = New System.Windows.Forms.Padding(4)
        Me.chkstop.Name = "chkstop"
        Me.chkstop.Size = New System.Drawing.Size(59, 19)
        Me.chkstop.TabIndex = 11
        Me.chkstop.Text = "停用"
        Me.chkstop.UseVisualStyleBackColor = True
        '
        'txtzql
        '
        Me.txtzql.BackColor = System.Drawing.SystemColors.Control
        Me.txtzql.Location = New System.Drawing.Point(139, 220)
        Me.txtzql.Margin = New System.Windows.Forms.Padding(4)
        Me.txtzql.Name = "txtzql"
        Me.txtzql.ReadOnly = True
        Me.txtzql.Size = New System.Drawing.Size(175, 25)
        Me.txtzql.TabIndex = 7
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(44, 232)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(75, 15)
        Me.Label19.TabIndex = 661
        Me.Label19.Text = "总计去零:"
        '
        'txtzyif
        '
        Me.txtzyif.BackColor = System.Drawing.SystemColors.Control
        Me.txtzyif.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtzyif.Location = New System.Drawing.Point(139, 254)
        Me.txtzyif.Margin = New System.Windows.Forms.Padding(4)
        Me.txtzyif.Name = "txtzyif"
        Me.txtzyif.ReadOnly = True
        Me.txtzyif.Size = New System.Drawing.Size(175, 30)
        Me.txtzyif.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(45, 53)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 15)
        Me.Label7.TabIndex = 616
        Me.Label7.Text = "电话:"
        '
        'txtzfk
        '
        Me.txtzfk.BackColor = System.Drawing.SystemColors.Control
        Me.txtzfk.Location = New System.Drawing.Point(139, 154)
        Me.txtzfk.Margin = New System.Windows.Forms.Padding(4)
        Me.txtzfk.Name = "txtzfk"
        Me.txtzfk.ReadOnly = True
        Me.txtzfk.Size = New System.Drawing.Size(175, 25)
        Me.txtzfk.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(44, 165)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(75, 15)
        Me.Label11.TabIndex = 663
        Me.Label11.Text = "总计付款:"
        '
        'BtnCls
        '
        Me.BtnCls.AutoSize = True
        Me.BtnCls.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnCls.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCls.Location = New System.Drawing.Point(635, 4)
        Me.BtnCls.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCls.Name = "BtnCls"
        Me.BtnCls.Size = New System.Drawing.Size(93, 51)
        Me.BtnCls.TabIndex = 3
        Me.BtnCls.Text = "&C 清空内容"
        Me.BtnCls.UseVisualStyleBackColor = True
        '
        'BtnChg
        '
        Me.BtnChg.AutoSize = True
        Me.BtnChg.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnChg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnChg.Location = New System.Drawing.Point(450, 4)
        Me.BtnChg.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnChg.Name = "BtnChg"
        Me.BtnChg.Size = New System.Drawing.Size(93, 51)
        Me.BtnChg.TabIndex = 1
        Me.BtnChg.Text = "&S 保存更改"
        Me.BtnChg.UseVisualStyleBackColor = True
        '
        'BtnDel
        '
        Me.BtnDel.AutoSize = True
        Me.BtnDel.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnDel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDel.Location = New System.Drawing.Point(543, 4)
        Me.BtnDel.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(92, 51)
        Me.BtnDel.TabIndex = 2
        Me.BtnDel.Text = "&D 删除"
        Me.BtnDel.UseVisualStyleBackColor = True
        '
        'BtnAdd
        '
        Me.BtnAdd.AutoSize = True
        Me.BtnAdd.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnAdd.Location = New System.Drawing.Point(312, 4)
        Me.BtnAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(138, 51)
        Me.BtnAdd.TabIndex = 0
        Me.BtnAdd.Text = "&A 保存为新供应商"
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(820, 4)
        Me.Btnclose.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(92, 51)
        Me.Btnclose.TabIndex = 5
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'Chkbh_Add_1
        '
        Me.Chkbh_Add_1.AutoSize = True
        Me.Chkbh_Add_1.ForeColor = System.Drawing.Color.Blue
        Me.Chkbh_Add_1.Location = New System.Drawing.Point(19, 32)
        Me.Chkbh_Add_1.Margin = New System.Windows.Forms.Padding(4)
        Me.Chkbh_Add_1.Name = "Chkbh_Add_1"
        Me.Chkbh_Add_1.Size = New System.Drawing.Size(232, 19)
        Me.Chkbh_Add_1.TabIndex = 7
        Me.Chkbh_Add_1.Text = "保存后，供应商编号自动递加1"
        Me.Chkbh_Add_1.UseVisualStyleBackColor = True
        '
        'ChkSave_xx
        '
        Me.ChkSave_xx.AutoSize = True
        Me.ChkSave_xx.ForeColor = System.Drawing.Color.Blue
        Me.ChkSave_xx.Location = New System.Drawing.Point(19, 10)
        Me.ChkSave_xx.Margin = New System.Windows.Forms.Padding(4)
        Me.ChkSave_xx.Name = "ChkSave_xx"
        Me.ChkSave_xx.Size = New System.Drawing.Size(179, 19)
        Me.ChkSave_xx.TabIndex = 6
        Me.ChkSave_xx.Text = "保存后，保留界面内容"
        Me.ChkSave_xx.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(44, 199)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(75, 15)
        Me.Label24.TabIndex = 665
        Me.Label24.Text = "总计预付:"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.cmbstorename)
        Me.Panel2.Controls.Add(Me.Label45)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.txtqq)
        Me.Panel2.Controls.Add(Me.chkstop)
        Me.Panel2.Controls.Add(Me.CmbLb)
        Me.Panel2.Controls.Add(Me.Txtyb)
        Me.Panel2.Controls.Add(Me.Txtcz)
        Me.Panel2.Controls.Add(Me.TxtDz)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Txthttp)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Txtemail)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.TxtSj)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.BtnLb_GEt)
        Me.Panel2.Controls.Add(Me.TxtDh)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Location = New System.Drawing.Point(19, 85)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(389, 410)
        Me.Panel2.TabIndex = 4
        '
        'cmbstorename
        '
        Me.cmbstorename.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbstorename.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbstorename.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbstorename.FormattingEnabled = True
        Me.cmbstorename.Location = New System.Drawing.Point(107, 306)
        Me.cmbstorename.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbstorename.Name = "cmbstorename"
        Me.cmbstorename.Size = New System.Drawing.Size(267, 23)
        Me.cmbstorename.TabIndex = 10
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(15, 315)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(75, 15)
        Me.Label45.TabIndex = 646
        Me.Label45.Text = "归属门店:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(59, 251)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(31, 15)
        Me.Label29.TabIndex = 642
        Me.Label29.Text = "QQ:"
        '
        'txtqq
        '
        Me.txtqq.Location = New System.Drawing.Point(107, 240)
        Me.txtqq.Margin = New System.Windows.Forms.Padding(4)
        Me.txtqq.Name = "txtqq"
        Me.txtqq.Size = New System.Drawing.Size(267, 25)
        Me.txtqq.TabIndex = 8
        '
        'CmbLb
        '
        Me.CmbLb.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbLb.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbLb.FormattingEnabled = True
        Me.CmbLb.Location = New System.Drawing.Point(107, 11)
        Me.CmbLb.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbLb.Name = "CmbLb"
        Me.CmbLb.Size = New System.Drawing.Size(208, 23)
        Me.CmbLb.TabIndex = 0
        '
        'Txtyb
        '
        Me.Txtyb.Location = New System.Drawing.Point(107, 207)
        Me.Txtyb.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtyb.Name = "Txtyb"
        Me.Txtyb.Size = New System.Drawing.Size(267, 25)
        Me.Txtyb.TabIndex = 7
        '
        'Txtcz
        '
        Me.Txtcz.Location = New System.Drawing.Point(107, 108)
        Me.Txtcz.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtcz.Name = "Txtcz"
        Me.Txtcz.Size = New System.Drawing.Size(267, 25)
        Me.Txtcz.TabIndex = 4
        '
        'TxtDz
        '
        Me.TxtDz.Location = New System.Drawing.Point(107, 273)
        Me.TxtDz.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtDz.Name = "TxtDz"
        Me.TxtDz.Size = New System.Drawing.Size(267, 25)
        Me.TxtDz.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(19, 186)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 15)
        Me.Label8.TabIndex = 632
        Me.Label8.Text = "Http://:"
        '
        'Txthttp
        '
        Me.Txthttp.Location = New System.Drawing.Point(107, 174)
        Me.Txthttp.Margin = New System.Windows.Forms.Padding(4)
        Me.Txthttp.Name = "Txthttp"
        Me.Txthttp.Size = New System.Drawing.Size(267, 25)
        Me.Txthttp.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(45, 218)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(45, 15)
        Me.Label9.TabIndex = 630
        Me.Label9.Text = "邮编:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(45, 284)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 15)
        Me.Label12.TabIndex = 631
        Me.Label12.Text = "地址:"
        '
        'Txtemail
        '
        Me.Txtemail.Location = New System.Drawing.Point(107, 141)
        Me.Txtemail.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtemail.Name = "Txtemail"
        Me.Txtemail.Size = New System.Drawing.Size(267, 25)
        Me.Txtemail.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(45, 86)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 15)
        Me.Label2.TabIndex = 626
        Me.Label2.Text = "手机:"
        '
        'TxtSj
        '
        Me.TxtSj.Location = New System.Drawing.Point(107, 75)
        Me.TxtSj.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtSj.Name = "TxtSj"
        Me.TxtSj.Size = New System.Drawing.Size(267, 25)
        Me.TxtSj.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(45, 119)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 15)
        Me.Label3.TabIndex = 624
        Me.Label3.Text = "传真:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(27, 153)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 15)
        Me.Label6.TabIndex = 625
        Me.Label6.Text = "E_mail:"
        '
        'BtnLb_GEt
        '
        Me.BtnLb_GEt.Image = My.Resources.Resources.放大镜
        Me.BtnLb_GEt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnLb_GEt.Location = New System.Drawing.Point(323, 8)
        Me.BtnLb_GEt.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnLb_GEt.Name = "BtnLb_GEt"
        Me.BtnLb_GEt.Size = New System.Drawing.Size(51, 26)
        Me.BtnLb_GEt.TabIndex = 1
        Me.BtnLb_GEt.TabStop = False
        Me.BtnLb_GEt.Tag = ""
        Me.BtnLb_GEt.Text = "F4"
        Me.BtnLb_GEt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnLb_GEt.UseVisualStyleBackColor = True
        '
        'TxtDh
        '
        Me.TxtDh.Location = New System.Drawing.Point(107, 42)
        Me.TxtDh.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtDh.Name = "TxtDh"
        Me.TxtDh.Size = New System.Drawing.Size(267, 25)
        Me.TxtDh.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(45, 21)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 15)
        Me.Label4.TabIndex = 618
        Me.Label4.Text = "类别:"
        '
        'cmbkhh4
        '
        Me.cmbkhh4.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbkhh4.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbkhh4.FormattingEnabled = True
        Me.cmbkhh4.Location = New System.Drawing.Point(24, 141)
        Me.cmbkhh4.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbkhh4.Name = "cmbkhh4"
        Me.cmbkhh4.Size = New System.Drawing.Size(203, 23)
        Me.cmbkhh4.TabIndex = 6
        '
        'txtzh4
        '
        Me.txtzh4.Location = New System.Drawing.Point(236, 141)
        Me.txtzh4.Margin = New System.Windows.Forms.Padding(4)
        Me.txtzh4.Name = "txtzh4"
        Me.txtzh4.Size = New System.Drawing.Size(228, 25)
        Me.txtzh4.TabIndex = 7
        '
        'cmbkhh3
        '
        Me.cmbkhh3.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbkhh3.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbkhh3.FormattingEnabled = True
        Me.cmbkhh3.Location = New System.Drawing.Point(24, 109)
        Me.cmbkhh3.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbkhh3.Name = "cmbkhh3"
        Me.cmbkhh3.Size = New System.Drawing.Size(203, 23)
        Me.cmbkhh3.TabIndex = 4
        '
        'txtzh3
        '
        Me.txtzh3.Location = New System.Drawing.Point(236, 109)
        Me.txtzh3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtzh3.Name = "txtzh3"
        Me.txtzh3.Size = New System.Drawing.Size(228, 25)
        Me.txtzh3.TabIndex = 5
        '
        'cmbkhh2
        '
        Me.cmbkhh2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbkhh2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbkhh2.FormattingEnabled = True
        Me.cmbkhh2.Location = New System.Drawing.Point(24, 77)
        Me.cmbkhh2.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbkhh2.Name = "cmbkhh2"
        Me.cmbkhh2.Size = New System.Drawing.Size(203, 23)
        Me.cmbkhh2.TabIndex = 2
        '
        'txtzh2
        '
        Me.txtzh2.Location = New System.Drawing.Point(236, 77)
        Me.txtzh2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtzh2.Name = "txtzh2"
        Me.txtzh2.Size = New System.Drawing.Size(228, 25)
        Me.txtzh2.TabIndex = 3
        '
        'txtsh
        '
        Me.txtsh.Location = New System.Drawing.Point(83, 177)
        Me.txtsh.Margin = New System.Windows.Forms.Padding(4)
        Me.txtsh.Name = "txtsh"
        Me.txtsh.Size = New System.Drawing.Size(381, 25)
        Me.txtsh.TabIndex = 8
        '
        'CmbKhh1
        '
        Me.CmbKhh1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbKhh1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbKhh1.FormattingEnabled = True
        Me.CmbKhh1.Location = New System.Drawing.Point(24, 46)
        Me.CmbKhh1.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbKhh1.Name = "CmbKhh1"
        Me.CmbKhh1.Size = New System.Drawing.Size(203, 23)
        Me.CmbKhh1.TabIndex = 0
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(233, 27)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 15)
        Me.Label16.TabIndex = 638
        Me.Label16.Text = "帐号:"
        '
        'Txtzh1
        '
        Me.Txtzh1.Location = New System.Drawing.Point(236, 46)
        Me.Txtzh1.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtzh1.Name = "Txtzh1"
        Me.Txtzh1.Size = New System.Drawing.Size(228, 25)
        Me.Txtzh1.TabIndex = 1
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(21, 27)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(60, 15)
        Me.Label17.TabIndex = 636
        Me.Label17.Text = "开户行:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(28, 187)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(45, 15)
        Me.Label18.TabIndex = 637
        Me.Label18.Text = "税号:"
        '
        'Panbtn
        '
        Me.Panbtn.Controls.Add(Me.BtnAdd)
        Me.Panbtn.Controls.Add(Me.Chkbh_Add_1)
        Me.Panbtn.Controls.Add(Me.BtnChg)
        Me.Panbtn.Controls.Add(Me.ChkSave_xx)
        Me.Panbtn.Controls.Add(Me.BtnDel)
        Me.Panbtn.Controls.Add(Me.BtnCls)
        Me.Panbtn.Controls.Add(Me.BtnHelp)
        Me.Panbtn.Controls.Add(Me.Btnclose)
        Me.Panbtn.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panbtn.Location = New System.Drawing.Point(0, 0)
        Me.Panbtn.Margin = New System.Windows.Forms.Padding(4)
        Me.Panbtn.Name = "Panbtn"
        Me.Panbtn.Padding = New System.Windows.Forms.Padding(0, 4, 16, 8)
        Me.Panbtn.Size = New System.Drawing.Size(928, 63)
        Me.Panbtn.TabIndex = 1
        '
        'BtnHelp
        '
        Me.BtnHelp.AutoSize = True
        Me.BtnHelp.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnHelp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnHelp.Location = New System.Drawing.Point(728, 4)
        Me.BtnHelp.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnHelp.Name = "BtnHelp"
        Me.BtnHelp.Size = New System.Drawing.Size(92, 51)
        Me.BtnHelp.TabIndex = 4
        Me.BtnHelp.Text = "&H 帮助"
        Me.BtnHelp.UseVisualStyleBackColor = True
        '
        'txtzyuf
        '
        Me.txtzyuf.BackColor = System.Drawing.SystemColors.Control
        Me.txtzyuf.Location = New System.Drawing.Point(139, 188)
        Me.txtzyuf.Margin = New System.Windows.Forms.Padding(4)
        Me.txtzyuf.Name = "txtzyuf"
        Me.txtzyuf.ReadOnly = True
        Me.txtzyuf.Size = New System.Drawing.Size(175, 25)
        Me.txtzyuf.TabIndex = 6
        '
        'Txtbh
        '
        Me.Txtbh.Location = New System.Drawing.Point(136, 18)
        Me.Txtbh.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtbh.Name = "Txtbh"
        Me.Txtbh.Size = New System.Drawing.Size(106, 25)
        Me.Txtbh.TabIndex = 0
        '
        'LbSou_bh
        '
        Me.LbSou_bh.AutoSize = True
        Me.LbSou_bh.Location = New System.Drawing.Point(313, 19)
        Me.LbSou_bh.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LbSou_bh.Name = "LbSou_bh"
        Me.LbSou_bh.Size = New System.Drawing.Size(105, 15)
        Me.LbSou_bh.TabIndex = 0
        Me.LbSou_bh.Text = "原供应商编号:"
        Me.LbSou_bh.Visible = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel5.Controls.Add(Me.lbqczt)
        Me.Panel5.Controls.Add(Me.LbSou_mc)
        Me.Panel5.Controls.Add(Me.LbSou_bh)
        Me.Panel5.Controls.Add(Me.LBmain)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(926, 10)
        Me.Panel5.TabIndex = 631
        Me.Panel5.Visible = False
        '
        'lbqczt
        '
        Me.lbqczt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbqczt.AutoSize = True
        Me.lbqczt.ForeColor = System.Drawing.Color.White
        Me.lbqczt.Location = New System.Drawing.Point(599, 35)
        Me.lbqczt.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbqczt.Name = "lbqczt"
        Me.lbqczt.Size = New System.Drawing.Size(300, 15)
        Me.lbqczt.TabIndex = 78
        Me.lbqczt.Text = "注:当前是在期初建帐状态，您可以修改金额"
        '
        'LbSou_mc
        '
        Me.LbSou_mc.AutoSize = True
        Me.LbSou_mc.Location = New System.Drawing.Point(313, 42)
        Me.LbSou_mc.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LbSou_mc.Name = "LbSou_mc"
        Me.LbSou_mc.Size = New System.Drawing.Size(75, 15)
        Me.LbSou_mc.TabIndex = 2
        Me.LbSou_mc.Text = "原供应商:"
        Me.LbSou_mc.Visible = False
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(16, 19)
        Me.LBmain.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(116, 25)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "增加商品"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 29)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 15)
        Me.Label1.TabIndex = 629
        Me.Label1.Text = "*供应商编号:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(19, 63)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(98, 15)
        Me.Label10.TabIndex = 630
        Me.Label10.Text = "*供应商名称:"
        '
        'TxtMc
        '
        Me.TxtMc.Location = New System.Drawing.Point(136, 51)
        Me.TxtMc.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtMc.Name = "TxtMc"
        Me.TxtMc.Size = New System.Drawing.Size(319, 25)
        Me.TxtMc.TabIndex = 3
        '
        'BtnSelect_bh
        '
        Me.BtnSelect_bh.Image = My.Resources.Resources.放大镜
        Me.BtnSelect_bh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelect_bh.Location = New System.Drawing.Point(278, 17)
        Me.BtnSelect_bh.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSelect_bh.Name = "BtnSelect_bh"
        Me.BtnSelect_bh.Size = New System.Drawing.Size(53, 26)
        Me.BtnSelect_bh.TabIndex = 1
        Me.BtnSelect_bh.TabStop = False
        Me.BtnSelect_bh.Text = "F2"
        Me.BtnSelect_bh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSelect_bh.UseVisualStyleBackColor = True
        '
        'btnGet_spbh
        '
        Me.btnGet_spbh.AutoSize = True
        Me.btnGet_spbh.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnGet_spbh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGet_spbh.Location = New System.Drawing.Point(339, 17)
        Me.btnGet_spbh.Margin = New System.Windows.Forms.Padding(4)
        Me.btnGet_spbh.Name = "btnGet_spbh"
        Me.btnGet_spbh.Size = New System.Drawing.Size(116, 26)
        Me.btnGet_spbh.TabIndex = 2
        Me.btnGet_spbh.TabStop = False
        Me.btnGet_spbh.Text = "获取新编号 F3"
        Me.btnGet_spbh.UseVisualStyleBackColor = True
        '
        'paninfo
        '
        Me.paninfo.Controls.Add(Me.Label53)
        Me.paninfo.Controls.Add(Me.TabControl1)
        Me.paninfo.Controls.Add(Me.btnGet_spbh)
        Me.paninfo.Controls.Add(Me.Panel2)
        Me.paninfo.Controls.Add(Me.Txtbh)
        Me.paninfo.Controls.Add(Me.Label1)
        Me.paninfo.Controls.Add(Me.Label10)
        Me.paninfo.Controls.Add(Me.TxtMc)
        Me.paninfo.Controls.Add(Me.BtnSelect_bh)
        Me.paninfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.paninfo.Location = New System.Drawing.Point(0, 10)
        Me.paninfo.Name = "paninfo"
        Me.paninfo.Size = New System.Drawing.Size(926, 510)
        Me.paninfo.TabIndex = 0
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(250, 26)
        Me.Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(23, 15)
        Me.Label53.TabIndex = 631
        Me.Label53.Text = "F1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(415, 83)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(495, 413)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.btnselecthkjsfs)
        Me.TabPage3.Controls.Add(Me.txtzyuf)
        Me.TabPage3.Controls.Add(Me.BtnCg_Js)
        Me.TabPage3.Controls.Add(Me.Label24)
        Me.TabPage3.Controls.Add(Me.Label22)
        Me.TabPage3.Controls.Add(Me.txtzje)
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.cmbjsfs)
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Controls.Add(Me.txtfkqx)
        Me.TabPage3.Controls.Add(Me.txtzql)
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.Label19)
        Me.TabPage3.Controls.Add(Me.Label25)
        Me.TabPage3.Controls.Add(Me.txtzyif)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.txtzfk)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(487, 384)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "价格策略、金额"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'BtnCg_Js
        '
        Me.BtnCg_Js.AutoSize = True
        Me.BtnCg_Js.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCg_Js.Location = New System.Drawing.Point(334, 245)
        Me.BtnCg_Js.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCg_Js.Name = "BtnCg_Js"
        Me.BtnCg_Js.Size = New System.Drawing.Size(107, 39)
        Me.BtnCg_Js.TabIndex = 3
        Me.BtnCg_Js.Text = "采购、结算▼"
        Me.BtnCg_Js.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label49)
        Me.TabPage1.Controls.Add(Me.txtzw1)
        Me.TabPage1.Controls.Add(Me.Label48)
        Me.TabPage1.Controls.Add(Me.txtzw2)
        Me.TabPage1.Controls.Add(Me.Label47)
        Me.TabPage1.Controls.Add(Me.txtzw3)
        Me.TabPage1.Controls.Add(Me.Panel6)
        Me.TabPage1.Controls.Add(Me.Panel7)
        Me.TabPage1.Controls.Add(Me.Label40)
        Me.TabPage1.Controls.Add(Me.txtqq3)
        Me.TabPage1.Controls.Add(Me.txtemail3)
        Me.TabPage1.Controls.Add(Me.Label41)
        Me.TabPage1.Controls.Add(Me.Label42)
        Me.TabPage1.Controls.Add(Me.txtsj3)
        Me.TabPage1.Controls.Add(Me.txtdh3)
        Me.TabPage1.Controls.Add(Me.Label43)
        Me.TabPage1.Controls.Add(Me.TxtLxr3)
        Me.TabPage1.Controls.Add(Me.Label44)
        Me.TabPage1.Controls.Add(Me.Label34)
        Me.TabPage1.Controls.Add(Me.txtqq2)
        Me.TabPage1.Controls.Add(Me.txtemail2)
        Me.TabPage1.Controls.Add(Me.Label35)
        Me.TabPage1.Controls.Add(Me.Label36)
        Me.TabPage1.Controls.Add(Me.txtsj2)
        Me.TabPage1.Controls.Add(Me.txtdh2)
        Me.TabPage1.Controls.Add(Me.Label38)
        Me.TabPage1.Controls.Add(Me.TxtLxr2)
        Me.TabPage1.Controls.Add(Me.Label39)
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.TabPage1.Controls.Add(Me.txtqq1)
        Me.TabPage1.Controls.Add(Me.txtemail1)
        Me.TabPage1.Controls.Add(Me.Label37)
        Me.TabPage1.Controls.Add(Me.Label31)
        Me.TabPage1.Controls.Add(Me.txtsj1)
        Me.TabPage1.Controls.Add(Me.txtdh1)
        Me.TabPage1.Controls.Add(Me.Label32)
        Me.TabPage1.Controls.Add(Me.TxtLxr1)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(487, 384)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "联系人"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(12, 261)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(15, 15)
        Me.Label30.TabIndex = 681
        Me.Label30.Text = "3"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(12, 135)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(15, 15)
        Me.Label23.TabIndex = 680
        Me.Label23.Text = "2"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 13)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(15, 15)
        Me.Label5.TabIndex = 679
        Me.Label5.Text = "1"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(273, 33)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(45, 15)
        Me.Label49.TabIndex = 678
        Me.Label49.Text = "职务:"
        '
        'txtzw1
        '
        Me.txtzw1.Location = New System.Drawing.Point(336, 22)
        Me.txtzw1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtzw1.Name = "txtzw1"
        Me.txtzw1.Size = New System.Drawing.Size(140, 25)
        Me.txtzw1.TabIndex = 1
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(273, 155)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(45, 15)
        Me.Label48.TabIndex = 676
        Me.Label48.Text = "职务:"
        '
        'txtzw2
        '
        Me.txtzw2.Location = New System.Drawing.Point(336, 144)
        Me.txtzw2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtzw2.Name = "txtzw2"
        Me.txtzw2.Size = New System.Drawing.Size(140, 25)
        Me.txtzw2.TabIndex = 7
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(273, 281)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(45, 15)
        Me.Label47.TabIndex = 674
        Me.Label47.Text = "职务:"
        '
        'txtzw3
        '
        Me.txtzw3.Location = New System.Drawing.Point(336, 270)
        Me.txtzw3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtzw3.Name = "txtzw3"
        Me.txtzw3.Size = New System.Drawing.Size(140, 25)
        Me.txtzw3.TabIndex = 13
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Black
        Me.Panel6.Location = New System.Drawing.Point(8, 254)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(471, 2)
        Me.Panel6.TabIndex = 672
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Black
        Me.Panel7.Location = New System.Drawing.Point(8, 128)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(471, 2)
        Me.Panel7.TabIndex = 671
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(47, 353)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(31, 15)
        Me.Label40.TabIndex = 670
        Me.Label40.Text = "QQ:"
        '
        'txtqq3
        '
        Me.txtqq3.Location = New System.Drawing.Point(92, 342)
        Me.txtqq3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtqq3.Name = "txtqq3"
        Me.txtqq3.Size = New System.Drawing.Size(140, 25)
        Me.txtqq3.TabIndex = 16
        '
        'txtemail3
        '
        Me.txtemail3.Location = New System.Drawing.Point(336, 342)
        Me.txtemail3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtemail3.Name = "txtemail3"
        Me.txtemail3.Size = New System.Drawing.Size(140, 25)
        Me.txtemail3.TabIndex = 17
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(255, 353)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(63, 15)
        Me.Label41.TabIndex = 669
        Me.Label41.Text = "E_mail:"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(273, 316)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(45, 15)
        Me.Label42.TabIndex = 666
        Me.Label42.Text = "手机:"
        '
        'txtsj3
        '
        Me.txtsj3.Location = New System.Drawing.Point(336, 305)
        Me.txtsj3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtsj3.Name = "txtsj3"
        Me.txtsj3.Size = New System.Drawing.Size(140, 25)
        Me.txtsj3.TabIndex = 15
        '
        'txtdh3
        '
        Me.txtdh3.Location = New System.Drawing.Point(92, 306)
        Me.txtdh3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtdh3.Name = "txtdh3"
        Me.txtdh3.Size = New System.Drawing.Size(140, 25)
        Me.txtdh3.TabIndex = 14
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(32, 318)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(45, 15)
        Me.Label43.TabIndex = 665
        Me.Label43.Text = "电话:"
        '
        'TxtLxr3
        '
        Me.TxtLxr3.Location = New System.Drawing.Point(92, 270)
        Me.TxtLxr3.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtLxr3.Name = "TxtLxr3"
        Me.TxtLxr3.Size = New System.Drawing.Size(140, 25)
        Me.TxtLxr3.TabIndex = 12
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(12, 281)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(60, 15)
        Me.Label44.TabIndex = 662
        Me.Label44.Text = "联系人:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(47, 227)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(31, 15)
        Me.Label34.TabIndex = 660
        Me.Label34.Text = "QQ:"
        '
        'txtqq2
        '
        Me.txtqq2.Location = New System.Drawing.Point(92, 216)
        Me.txtqq2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtqq2.Name = "txtqq2"
        Me.txtqq2.Size = New System.Drawing.Size(140, 25)
        Me.txtqq2.TabIndex = 10
        '
        'txtemail2
        '
        Me.txtemail2.Location = New System.Drawing.Point(336, 216)
        Me.txtemail2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtemail2.Name = "txtemail2"
        Me.txtemail2.Size = New System.Drawing.Size(140, 25)
        Me.txtemail2.TabIndex = 11
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(255, 227)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(63, 15)
        Me.Label35.TabIndex = 659
        Me.Label35.Text = "E_mail:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(273, 190)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(45, 15)
        Me.Label36.TabIndex = 656
        Me.Label36.Text = "手机:"
        '
        'txtsj2
        '
        Me.txtsj2.Location = New System.Drawing.Point(336, 179)
        Me.txtsj2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtsj2.Name = "txtsj2"
        Me.txtsj2.Size = New System.Drawing.Size(140, 25)
        Me.txtsj2.TabIndex = 9
        '
        'txtdh2
        '
        Me.txtdh2.Location = New System.Drawing.Point(92, 180)
        Me.txtdh2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtdh2.Name = "txtdh2"
        Me.txtdh2.Size = New System.Drawing.Size(140, 25)
        Me.txtdh2.TabIndex = 8
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(32, 192)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(45, 15)
        Me.Label38.TabIndex = 655
        Me.Label38.Text = "电话:"
        '
        'TxtLxr2
        '
        Me.TxtLxr2.Location = New System.Drawing.Point(92, 144)
        Me.TxtLxr2.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtLxr2.Name = "TxtLxr2"
        Me.TxtLxr2.Size = New System.Drawing.Size(140, 25)
        Me.TxtLxr2.TabIndex = 6
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(12, 155)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(60, 15)
        Me.Label39.TabIndex = 652
        Me.Label39.Text = "联系人:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(47, 105)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(31, 15)
        Me.Label33.TabIndex = 650
        Me.Label33.Text = "QQ:"
        '
        'txtqq1
        '
        Me.txtqq1.Location = New System.Drawing.Point(92, 94)
        Me.txtqq1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtqq1.Name = "txtqq1"
        Me.txtqq1.Size = New System.Drawing.Size(140, 25)
        Me.txtqq1.TabIndex = 4
        '
        'txtemail1
        '
        Me.txtemail1.Location = New System.Drawing.Point(336, 94)
        Me.txtemail1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtemail1.Name = "txtemail1"
        Me.txtemail1.Size = New System.Drawing.Size(140, 25)
        Me.txtemail1.TabIndex = 5
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(255, 105)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(63, 15)
        Me.Label37.TabIndex = 646
        Me.Label37.Text = "E_mail:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(273, 68)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(45, 15)
        Me.Label31.TabIndex = 630
        Me.Label31.Text = "手机:"
        '
        'txtsj1
        '
        Me.txtsj1.Location = New System.Drawing.Point(336, 57)
        Me.txtsj1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtsj1.Name = "txtsj1"
        Me.txtsj1.Size = New System.Drawing.Size(140, 25)
        Me.txtsj1.TabIndex = 3
        '
        'txtdh1
        '
        Me.txtdh1.Location = New System.Drawing.Point(92, 58)
        Me.txtdh1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtdh1.Name = "txtdh1"
        Me.txtdh1.Size = New System.Drawing.Size(140, 25)
        Me.txtdh1.TabIndex = 2
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(32, 70)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(45, 15)
        Me.Label32.TabIndex = 629
        Me.Label32.Text = "电话:"
        '
        'TxtLxr1
        '
        Me.TxtLxr1.Location = New System.Drawing.Point(92, 22)
        Me.TxtLxr1.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtLxr1.Name = "TxtLxr1"
        Me.TxtLxr1.Size = New System.Drawing.Size(140, 25)
        Me.TxtLxr1.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(12, 33)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(60, 15)
        Me.Label15.TabIndex = 614
        Me.Label15.Text = "联系人:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.Txtzh1)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.CmbKhh1)
        Me.TabPage2.Controls.Add(Me.cmbkhh4)
        Me.TabPage2.Controls.Add(Me.txtsh)
        Me.TabPage2.Controls.Add(Me.txtzh4)
        Me.TabPage2.Controls.Add(Me.txtzh2)
        Me.TabPage2.Controls.Add(Me.cmbkhh3)
        Me.TabPage2.Controls.Add(Me.cmbkhh2)
        Me.TabPage2.Controls.Add(Me.txtzh3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(487, 384)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "开户行"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.btnselectxydj)
        Me.TabPage4.Controls.Add(Me.btnselectjyfw)
        Me.TabPage4.Controls.Add(Me.btnselectfhfs)
        Me.TabPage4.Controls.Add(Me.txtbz)
        Me.TabPage4.Controls.Add(Me.cmbfhfs)
        Me.TabPage4.Controls.Add(Me.Label14)
        Me.TabPage4.Controls.Add(Me.Label26)
        Me.TabPage4.Controls.Add(Me.cmbxydj)
        Me.TabPage4.Controls.Add(Me.Label27)
        Me.TabPage4.Controls.Add(Me.Label28)
        Me.TabPage4.Controls.Add(Me.cmbjyfw)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(487, 384)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "其它"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.DGV)
        Me.TabPage5.Controls.Add(Me.Panel8)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(487, 384)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "查采购"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'DGV
        '
        Me.DGV.AllowDrop = True
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToOrderColumns = True
        Me.DGV.AllowUserToResizeRows = False
        Me.DGV.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV.Location = New System.Drawing.Point(0, 84)
        Me.DGV.Margin = New System.Windows.Forms.Padding(4)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowTemplate.Height = 23
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.Size = New System.Drawing.Size(487, 300)
        Me.DGV.TabIndex = 1
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.BtnPrn)
        Me.Panel8.Controls.Add(Me.BtnReport)
        Me.Panel8.Controls.Add(Me.BtnFind)
        Me.Panel8.Controls.Add(Me.DTPrq2)
        Me.Panel8.Controls.Add(Me.DTPrq1)
        Me.Panel8.Controls.Add(Me.Label64)
        Me.Panel8.Controls.Add(Me.Label65)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(487, 84)
        Me.Panel8.TabIndex = 0
        '
        'BtnPrn
        '
        Me.BtnPrn.AutoSize = True
        Me.BtnPrn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrn.Location = New System.Drawing.Point(356, 14)
        Me.BtnPrn.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnPrn.Name = "BtnPrn"
        Me.BtnPrn.Size = New System.Drawing.Size(54, 62)
        Me.BtnPrn.TabIndex = 3
        Me.BtnPrn.Text = "打印"
        Me.BtnPrn.UseVisualStyleBackColor = True
        '
        'BtnReport
        '
        Me.BtnReport.AutoSize = True
        Me.BtnReport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnReport.Location = New System.Drawing.Point(414, 14)
        Me.BtnReport.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnReport.Name = "BtnReport"
        Me.BtnReport.Size = New System.Drawing.Size(65, 62)
        Me.BtnReport.TabIndex = 4
        Me.BtnReport.Text = "报表▼"
        Me.BtnReport.UseVisualStyleBackColor = True
        '
        'BtnFind
        '
        Me.BtnFind.AutoSize = True
        Me.BtnFind.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnFind.Location = New System.Drawing.Point(298, 14)
        Me.BtnFind.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnFind.Name = "BtnFind"
        Me.BtnFind.Size = New System.Drawing.Size(54, 62)
        Me.BtnFind.TabIndex = 2
        Me.BtnFind.Text = "查询"
        Me.BtnFind.UseVisualStyleBackColor = True
        '
        'DTPrq2
        '
        Me.DTPrq2.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPrq2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPrq2.Location = New System.Drawing.Point(91, 51)
        Me.DTPrq2.Margin = New System.Windows.Forms.Padding(4)
        Me.DTPrq2.Name = "DTPrq2"
        Me.DTPrq2.Size = New System.Drawing.Size(198, 25)
        Me.DTPrq2.TabIndex = 1
        '
        'DTPrq1
        '
        Me.DTPrq1.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPrq1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPrq1.Location = New System.Drawing.Point(91, 14)
        Me.DTPrq1.Margin = New System.Windows.Forms.Padding(4)
        Me.DTPrq1.Name = "DTPrq1"
        Me.DTPrq1.Size = New System.Drawing.Size(198, 25)
        Me.DTPrq1.TabIndex = 0
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(8, 58)
        Me.Label64.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(75, 15)
        Me.Label64.TabIndex = 684
        Me.Label64.Text = "终止日期:"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(8, 22)
        Me.Label65.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(75, 15)
        Me.Label65.TabIndex = 683
        Me.Label65.Text = "起始日期:"
        '
        'MnuReport
        '
        Me.MnuReport.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuReport_gysyfzb, Me.MnuReport_Fkd_Find, Me.ToolStripSeparator2, Me.MnuReport_ghspqd, Me.MnuReport_Gyssphz, Me.MnuReport_Gysjehz, Me.MnuReport_SPDT, Me.ToolStripSeparator1, Me.MnuReport_Sale, Me.ToolStripMenuItem2, Me.表格设置ToolStripMenuItem})
        Me.MnuReport.Name = "MnuReport"
        Me.MnuReport.Size = New System.Drawing.Size(184, 214)
        '
        'MnuReport_gysyfzb
        '
        Me.MnuReport_gysyfzb.Name = "MnuReport_gysyfzb"
        Me.MnuReport_gysyfzb.Size = New System.Drawing.Size(183, 24)
        Me.MnuReport_gysyfzb.Text = "对帐单"
        '
        'MnuReport_Fkd_Find
        '
        Me.MnuReport_Fkd_Find.Name = "MnuReport_Fkd_Find"
        Me.MnuReport_Fkd_Find.Size = New System.Drawing.Size(183, 24)
        Me.MnuReport_Fkd_Find.Text = "付款单"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(180, 6)
        '
        'MnuReport_ghspqd
        '
        Me.MnuReport_ghspqd.Name = "MnuReport_ghspqd"
        Me.MnuReport_ghspqd.Size = New System.Drawing.Size(183, 24)
        Me.MnuReport_ghspqd.Text = "供货商品清单"
        '
        'MnuReport_Gyssphz
        '
        Me.MnuReport_Gyssphz.Name = "MnuReport_Gyssphz"
        Me.MnuReport_Gyssphz.Size = New System.Drawing.Size(183, 24)
        Me.MnuReport_Gyssphz.Text = "供应商商品汇总"
        '
        'MnuReport_Gysjehz
        '
        Me.MnuReport_Gysjehz.Name = "MnuReport_Gysjehz"
        Me.MnuReport_Gysjehz.Size = New System.Drawing.Size(183, 24)
        Me.MnuReport_Gysjehz.Text = "供货金额汇总"
        '
        'MnuReport_SPDT
        '
        Me.MnuReport_SPDT.Name = "MnuReport_SPDT"
        Me.MnuReport_SPDT.Size = New System.Drawing.Size(183, 24)
        Me.MnuReport_SPDT.Text = "商品动态"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(180, 6)
        '
        'MnuReport_Sale
        '
        Me.MnuReport_Sale.Name = "MnuReport_Sale"
        Me.MnuReport_Sale.Size = New System.Drawing.Size(183, 24)
        Me.MnuReport_Sale.Text = "销售情况"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(180, 6)
        '
        '表格设置ToolStripMenuItem
        '
        Me.表格设置ToolStripMenuItem.Name = "表格设置ToolStripMenuItem"
        Me.表格设置ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.表格设置ToolStripMenuItem.Text = "表格设置"
        '
        'MnuCg
        '
        Me.MnuCg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.采购进货ToolStripMenuItem, Me.退货ToolStripMenuItem, Me.差价调整ToolStripMenuItem, Me.ToolStripMenuItem1, Me.预付ToolStripMenuItem, Me.付款结算ToolStripMenuItem})
        Me.MnuCg.Name = "MnuCg"
        Me.MnuCg.Size = New System.Drawing.Size(139, 130)
        '
        '采购进货ToolStripMenuItem
        '
        Me.采购进货ToolStripMenuItem.Name = "采购进货ToolStripMenuItem"
        Me.采购进货ToolStripMenuItem.Size = New System.Drawing.Size(138, 24)
        Me.采购进货ToolStripMenuItem.Text = "采购进货"
        '
        '退货ToolStripMenuItem
        '
        Me.退货ToolStripMenuItem.Name = "退货ToolStripMenuItem"
        Me.退货ToolStripMenuItem.Size = New System.Drawing.Size(138, 24)
        Me.退货ToolStripMenuItem.Text = "退货"
        '
        '差价调整ToolStripMenuItem
        '
        Me.差价调整ToolStripMenuItem.Name = "差价调整ToolStripMenuItem"
        Me.差价调整ToolStripMenuItem.Size = New System.Drawing.Size(138, 24)
        Me.差价调整ToolStripMenuItem.Text = "差价调整"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(135, 6)
        '
        '预付ToolStripMenuItem
        '
        Me.预付ToolStripMenuItem.Name = "预付ToolStripMenuItem"
        Me.预付ToolStripMenuItem.Size = New System.Drawing.Size(138, 24)
        Me.预付ToolStripMenuItem.Text = "预付"
        '
        '付款结算ToolStripMenuItem
        '
        Me.付款结算ToolStripMenuItem.Name = "付款结算ToolStripMenuItem"
        Me.付款结算ToolStripMenuItem.Size = New System.Drawing.Size(138, 24)
        Me.付款结算ToolStripMenuItem.Text = "付款结算"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panbtn)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 520)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(926, 63)
        Me.Panel1.TabIndex = 632
        '
        'btnselecthkjsfs
        '
        Me.btnselecthkjsfs.Image = My.Resources.Resources.放大镜
        Me.btnselecthkjsfs.Location = New System.Drawing.Point(322, 23)
        Me.btnselecthkjsfs.Margin = New System.Windows.Forms.Padding(4)
        Me.btnselecthkjsfs.Name = "btnselecthkjsfs"
        Me.btnselecthkjsfs.Size = New System.Drawing.Size(31, 26)
        Me.btnselecthkjsfs.TabIndex = 672
        Me.btnselecthkjsfs.TabStop = False
        Me.btnselecthkjsfs.UseVisualStyleBackColor = True
        '
        'btnselectxydj
        '
        Me.btnselectxydj.Image = My.Resources.Resources.放大镜
        Me.btnselectxydj.Location = New System.Drawing.Point(297, 84)
        Me.btnselectxydj.Margin = New System.Windows.Forms.Padding(4)
        Me.btnselectxydj.Name = "btnselectxydj"
        Me.btnselectxydj.Size = New System.Drawing.Size(31, 26)
        Me.btnselectxydj.TabIndex = 686
        Me.btnselectxydj.TabStop = False
        Me.btnselectxydj.UseVisualStyleBackColor = True
        '
        'btnselectjyfw
        '
        Me.btnselectjyfw.Image = My.Resources.Resources.放大镜
        Me.btnselectjyfw.Location = New System.Drawing.Point(297, 52)
        Me.btnselectjyfw.Margin = New System.Windows.Forms.Padding(4)
        Me.btnselectjyfw.Name = "btnselectjyfw"
        Me.btnselectjyfw.Size = New System.Drawing.Size(31, 26)
        Me.btnselectjyfw.TabIndex = 685
        Me.btnselectjyfw.TabStop = False
        Me.btnselectjyfw.UseVisualStyleBackColor = True
        '
        'btnselectfhfs
        '
        Me.btnselectfhfs.Image = My.Resources.Resources.放大镜
        Me.btnselectfhfs.Location = New System.Drawing.Point(297, 20)
        Me.btnselectfhfs.Margin = New System.Windows.Forms.Padding(4)
        Me.btnselectfhfs.Name = "btnselectfhfs"
        Me.btnselectfhfs.Size = New System.Drawing.Size(31, 26)
        Me.btnselectfhfs.TabIndex = 684
        Me.btnselectfhfs.TabStop = False
        Me.btnselectfhfs.UseVisualStyleBackColor = True
        '
        'frmgys
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.CancelButton = Me.Btnclose
        Me.ClientSize = New System.Drawing.Size(926, 601)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.paninfo)
        Me.Controls.Add(Me.Panel5)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmgys"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panbtn.ResumeLayout(False)
        Me.Panbtn.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.paninfo.ResumeLayout(False)
        Me.paninfo.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.MnuReport.ResumeLayout(False)
        Me.MnuCg.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
