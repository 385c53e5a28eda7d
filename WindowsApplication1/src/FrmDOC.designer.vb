Partial Class FrmDOC
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDOC))
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtSpbh = New System.Windows.Forms.TextBox
        Me.CmbLb = New System.Windows.Forms.ComboBox
        Me.Txtlsj = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Txtspmc = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TxtTxm = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.CmbDw = New System.Windows.Forms.ComboBox
        Me.Txthyj = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Txtpfj = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Txtdpj = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Txtjhj = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Txtfdl = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Txtzdlszk = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Txtlszk = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Chkjfsp_flag = New System.Windows.Forms.CheckBox
        Me.Chkfdsp_flag = New System.Windows.Forms.CheckBox
        Me.Chkstop_flag = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Cmbcd = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Cmbhjh = New System.Windows.Forms.ComboBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnselectpp = New System.Windows.Forms.Button
        Me.btnselectcd = New System.Windows.Forms.Button
        Me.btnselectjj = New System.Windows.Forms.Button
        Me.btnselectdw = New System.Windows.Forms.Button
        Me.cmbjj = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbpp = New System.Windows.Forms.ComboBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.BtnSelect_spbh = New System.Windows.Forms.Button
        Me.BtnLb_GEt = New System.Windows.Forms.Button
        Me.cmbqtsx = New System.Windows.Forms.ComboBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.btnDOC_Set = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Txtcbj = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Chktjsp_flag = New System.Windows.Forms.CheckBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.LbReadme_Zk = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.LbSou_Spbh = New System.Windows.Forms.Label
        Me.LBmain = New System.Windows.Forms.Label
        Me.PanLeft = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BtnDgvSet = New System.Windows.Forms.Button
        Me.Label40 = New System.Windows.Forms.Label
        Me.DGVfzb = New System.Windows.Forms.DataGridView
        Me.Chkfzb_Lock = New System.Windows.Forms.CheckBox
        Me.TabSP = New System.Windows.Forms.TabControl
        Me.TabPage_yscm_zjm = New System.Windows.Forms.TabPage
        Me.DGVyscmzjm = New System.Windows.Forms.DataGridView
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.btneditspys = New System.Windows.Forms.Button
        Me.btneditspcm = New System.Windows.Forms.Button
        Me.btnprn_bjq = New System.Windows.Forms.Button
        Me.btncreat_yscm_txm = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnsetcmz = New System.Windows.Forms.Button
        Me.btnsetysz = New System.Windows.Forms.Button
        Me.btnTableSet_zjm = New System.Windows.Forms.Button
        Me.Label17 = New System.Windows.Forms.Label
        Me.TabPage_kc = New System.Windows.Forms.TabPage
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.DgvYsCm = New WindowsApplication1.ClassmeYsCm
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.btnlook_all = New System.Windows.Forms.Button
        Me.BtnPrnyscm = New System.Windows.Forms.Button
        Me.BtnChg_kc = New System.Windows.Forms.Button
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.btnTableSet_kc = New System.Windows.Forms.Button
        Me.cmbck = New System.Windows.Forms.ComboBox
        Me.optdisp_row = New System.Windows.Forms.RadioButton
        Me.optdisp_table = New System.Windows.Forms.RadioButton
        Me.Label9 = New System.Windows.Forms.Label
        Me.TabPage_info = New System.Windows.Forms.TabPage
        Me.btnselectqtsx = New System.Windows.Forms.Button
        Me.btnselecthjh = New System.Windows.Forms.Button
        Me.txttotaljhsl = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.txttotalsalesl = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.txtZhsalesj = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Txtkcsx = New System.Windows.Forms.TextBox
        Me.txtZhjhsj = New System.Windows.Forms.TextBox
        Me.txtzhjhj = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Txtkcxx = New System.Windows.Forms.TextBox
        Me.TabPage_pic = New System.Windows.Forms.TabPage
        Me.btnpic_cls = New System.Windows.Forms.Button
        Me.picsp = New System.Windows.Forms.PictureBox
        Me.btnpic_allscreen = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtpic_filename = New System.Windows.Forms.TextBox
        Me.btnpic_select = New System.Windows.Forms.Button
        Me.TabPage_fdjgb = New System.Windows.Forms.TabPage
        Me.DGVStoreNamejg = New System.Windows.Forms.DataGridView
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.Btnhelp_FDJG_Use = New System.Windows.Forms.Button
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.TabPage_khjg = New System.Windows.Forms.TabPage
        Me.DGVkhjg = New System.Windows.Forms.DataGridView
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.btnlook_pf_history = New System.Windows.Forms.Button
        Me.Btnkhjg_add = New System.Windows.Forms.Button
        Me.Btnkhjg_chg = New System.Windows.Forms.Button
        Me.Btnkhjg_del = New System.Windows.Forms.Button
        Me.Btnkhjg_cls = New System.Windows.Forms.Button
        Me.TabPage_gysjg = New System.Windows.Forms.TabPage
        Me.DGVgysjg = New System.Windows.Forms.DataGridView
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.btnlook_jh_history = New System.Windows.Forms.Button
        Me.Btngysjg_add = New System.Windows.Forms.Button
        Me.Btngysjg_chg = New System.Windows.Forms.Button
        Me.Btngysjg_del = New System.Windows.Forms.Button
        Me.Btngysjg_cls = New System.Windows.Forms.Button
        Me.TabPage_hylbzk = New System.Windows.Forms.TabPage
        Me.DGVhylbzk = New System.Windows.Forms.DataGridView
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.TabPage_spjj = New System.Windows.Forms.TabPage
        Me.Txtspjj = New System.Windows.Forms.RichTextBox
        Me.Paninfo = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.PanBtn = New System.Windows.Forms.Panel
        Me.BtnAdd = New System.Windows.Forms.Button
        Me.BtnChg = New System.Windows.Forms.Button
        Me.BtnDel = New System.Windows.Forms.Button
        Me.BtnCls = New System.Windows.Forms.Button
        Me.BtnHelp = New System.Windows.Forms.Button
        Me.Btnclose = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Save_xx_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.光标模式更改零售价方式ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.点击获取商品新的编号ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.当商品名称为空时选择类别自动生成新的商品编号ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.bh_Add_1_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Timelivdog = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.PanLeft.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DGVfzb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabSP.SuspendLayout()
        Me.TabPage_yscm_zjm.SuspendLayout()
        CType(Me.DGVyscmzjm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        Me.TabPage_kc.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.DgvYsCm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.TabPage_info.SuspendLayout()
        Me.TabPage_pic.SuspendLayout()
        CType(Me.picsp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_fdjgb.SuspendLayout()
        CType(Me.DGVStoreNamejg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel13.SuspendLayout()
        Me.TabPage_khjg.SuspendLayout()
        CType(Me.DGVkhjg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.TabPage_gysjg.SuspendLayout()
        CType(Me.DGVgysjg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.TabPage_hylbzk.SuspendLayout()
        CType(Me.DGVhylbzk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel14.SuspendLayout()
        Me.TabPage_spjj.SuspendLayout()
        Me.Paninfo.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.PanBtn.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "*商品编号:"
        '
        'TxtSpbh
        '
        Me.TxtSpbh.Location = New System.Drawing.Point(80, 10)
        Me.TxtSpbh.Name = "TxtSpbh"
        Me.TxtSpbh.Size = New System.Drawing.Size(156, 21)
        Me.TxtSpbh.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.TxtSpbh, "敲回车键，读取商品")
        '
        'CmbLb
        '
        Me.CmbLb.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbLb.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbLb.FormattingEnabled = True
        Me.CmbLb.Location = New System.Drawing.Point(80, 92)
        Me.CmbLb.Name = "CmbLb"
        Me.CmbLb.Size = New System.Drawing.Size(176, 20)
        Me.CmbLb.TabIndex = 4
        '
        'Txtlsj
        '
        Me.Txtlsj.Location = New System.Drawing.Point(80, 35)
        Me.Txtlsj.Name = "Txtlsj"
        Me.Txtlsj.Size = New System.Drawing.Size(71, 21)
        Me.Txtlsj.TabIndex = 1
        Me.Txtlsj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "零售价:"
        '
        'Txtspmc
        '
        Me.Txtspmc.Location = New System.Drawing.Point(80, 66)
        Me.Txtspmc.Name = "Txtspmc"
        Me.Txtspmc.Size = New System.Drawing.Size(225, 21)
        Me.Txtspmc.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 12)
        Me.Label4.TabIndex = 600
        Me.Label4.Text = "*商品名称:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "*商品类别:"
        '
        'TxtTxm
        '
        Me.TxtTxm.Location = New System.Drawing.Point(80, 38)
        Me.TxtTxm.Name = "TxtTxm"
        Me.TxtTxm.Size = New System.Drawing.Size(225, 21)
        Me.TxtTxm.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(27, 46)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 12)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "条形码:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label11.Location = New System.Drawing.Point(29, 122)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(45, 12)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "*单位:"
        '
        'CmbDw
        '
        Me.CmbDw.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbDw.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbDw.FormattingEnabled = True
        Me.CmbDw.Location = New System.Drawing.Point(80, 117)
        Me.CmbDw.Name = "CmbDw"
        Me.CmbDw.Size = New System.Drawing.Size(61, 20)
        Me.CmbDw.TabIndex = 6
        '
        'Txthyj
        '
        Me.Txthyj.Location = New System.Drawing.Point(80, 90)
        Me.Txthyj.Name = "Txthyj"
        Me.Txthyj.Size = New System.Drawing.Size(71, 21)
        Me.Txthyj.TabIndex = 3
        Me.Txthyj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 98)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(47, 12)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "会员价:"
        '
        'Txtpfj
        '
        Me.Txtpfj.Location = New System.Drawing.Point(230, 7)
        Me.Txtpfj.Name = "Txtpfj"
        Me.Txtpfj.Size = New System.Drawing.Size(76, 21)
        Me.Txtpfj.TabIndex = 4
        Me.Txtpfj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(165, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(47, 12)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "批发价:"
        '
        'Txtdpj
        '
        Me.Txtdpj.Location = New System.Drawing.Point(80, 7)
        Me.Txtdpj.Name = "Txtdpj"
        Me.Txtdpj.Size = New System.Drawing.Size(71, 21)
        Me.Txtdpj.TabIndex = 0
        Me.Txtdpj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(16, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(47, 12)
        Me.Label20.TabIndex = 42
        Me.Label20.Text = "吊牌价:"
        '
        'Txtjhj
        '
        Me.Txtjhj.Location = New System.Drawing.Point(230, 35)
        Me.Txtjhj.Name = "Txtjhj"
        Me.Txtjhj.Size = New System.Drawing.Size(76, 21)
        Me.Txtjhj.TabIndex = 5
        Me.Txtjhj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(165, 42)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(47, 12)
        Me.Label22.TabIndex = 39
        Me.Label22.Text = "进货价:"
        '
        'Txtfdl
        '
        Me.Txtfdl.Location = New System.Drawing.Point(230, 91)
        Me.Txtfdl.Name = "Txtfdl"
        Me.Txtfdl.Size = New System.Drawing.Size(76, 21)
        Me.Txtfdl.TabIndex = 7
        Me.Txtfdl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(165, 98)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(47, 12)
        Me.Label28.TabIndex = 54
        Me.Label28.Text = "返点率:"
        '
        'Txtzdlszk
        '
        Me.Txtzdlszk.Location = New System.Drawing.Point(230, 63)
        Me.Txtzdlszk.Name = "Txtzdlszk"
        Me.Txtzdlszk.Size = New System.Drawing.Size(76, 21)
        Me.Txtzdlszk.TabIndex = 6
        Me.Txtzdlszk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(165, 70)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(59, 12)
        Me.Label30.TabIndex = 51
        Me.Label30.Text = "最低折扣:"
        '
        'Txtlszk
        '
        Me.Txtlszk.Location = New System.Drawing.Point(80, 63)
        Me.Txtlszk.Name = "Txtlszk"
        Me.Txtlszk.Size = New System.Drawing.Size(71, 21)
        Me.Txtlszk.TabIndex = 2
        Me.Txtlszk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(16, 70)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(59, 12)
        Me.Label32.TabIndex = 48
        Me.Label32.Text = "零售折扣:"
        '
        'Chkjfsp_flag
        '
        Me.Chkjfsp_flag.AutoSize = True
        Me.Chkjfsp_flag.Location = New System.Drawing.Point(160, 6)
        Me.Chkjfsp_flag.Name = "Chkjfsp_flag"
        Me.Chkjfsp_flag.Size = New System.Drawing.Size(72, 16)
        Me.Chkjfsp_flag.TabIndex = 2
        Me.Chkjfsp_flag.Text = "积分商品"
        Me.Chkjfsp_flag.UseVisualStyleBackColor = True
        '
        'Chkfdsp_flag
        '
        Me.Chkfdsp_flag.AutoSize = True
        Me.Chkfdsp_flag.Location = New System.Drawing.Point(84, 6)
        Me.Chkfdsp_flag.Name = "Chkfdsp_flag"
        Me.Chkfdsp_flag.Size = New System.Drawing.Size(72, 16)
        Me.Chkfdsp_flag.TabIndex = 1
        Me.Chkfdsp_flag.Text = "返点商品"
        Me.Chkfdsp_flag.UseVisualStyleBackColor = True
        '
        'Chkstop_flag
        '
        Me.Chkstop_flag.AutoSize = True
        Me.Chkstop_flag.Location = New System.Drawing.Point(8, 6)
        Me.Chkstop_flag.Name = "Chkstop_flag"
        Me.Chkstop_flag.Size = New System.Drawing.Size(72, 16)
        Me.Chkstop_flag.TabIndex = 0
        Me.Chkstop_flag.Text = "停用商品"
        Me.Chkstop_flag.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(178, 122)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 12)
        Me.Label6.TabIndex = 64
        Me.Label6.Text = "产地:"
        '
        'Cmbcd
        '
        Me.Cmbcd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.Cmbcd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Cmbcd.FormattingEnabled = True
        Me.Cmbcd.Location = New System.Drawing.Point(218, 117)
        Me.Cmbcd.Name = "Cmbcd"
        Me.Cmbcd.Size = New System.Drawing.Size(61, 20)
        Me.Cmbcd.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 12)
        Me.Label8.TabIndex = 66
        Me.Label8.Text = "货架:"
        '
        'Cmbhjh
        '
        Me.Cmbhjh.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.Cmbhjh.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Cmbhjh.FormattingEnabled = True
        Me.Cmbhjh.Location = New System.Drawing.Point(88, 14)
        Me.Cmbhjh.Name = "Cmbhjh"
        Me.Cmbhjh.Size = New System.Drawing.Size(73, 20)
        Me.Cmbhjh.TabIndex = 16
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnselectpp)
        Me.Panel1.Controls.Add(Me.btnselectcd)
        Me.Panel1.Controls.Add(Me.btnselectjj)
        Me.Panel1.Controls.Add(Me.btnselectdw)
        Me.Panel1.Controls.Add(Me.cmbjj)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.TxtTxm)
        Me.Panel1.Controls.Add(Me.cmbpp)
        Me.Panel1.Controls.Add(Me.Label53)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.CmbDw)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.BtnSelect_spbh)
        Me.Panel1.Controls.Add(Me.Cmbcd)
        Me.Panel1.Controls.Add(Me.BtnLb_GEt)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.TxtSpbh)
        Me.Panel1.Controls.Add(Me.CmbLb)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Txtspmc)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Location = New System.Drawing.Point(3, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(314, 167)
        Me.Panel1.TabIndex = 0
        '
        'btnselectpp
        '
        Me.btnselectpp.Image = My.Resources.Resources.放大镜
        Me.btnselectpp.Location = New System.Drawing.Point(281, 141)
        Me.btnselectpp.Name = "btnselectpp"
        Me.btnselectpp.Size = New System.Drawing.Size(23, 19)
        Me.btnselectpp.TabIndex = 641
        Me.btnselectpp.TabStop = False
        Me.btnselectpp.UseVisualStyleBackColor = True
        '
        'btnselectcd
        '
        Me.btnselectcd.Image = My.Resources.Resources.放大镜
        Me.btnselectcd.Location = New System.Drawing.Point(281, 116)
        Me.btnselectcd.Name = "btnselectcd"
        Me.btnselectcd.Size = New System.Drawing.Size(23, 19)
        Me.btnselectcd.TabIndex = 640
        Me.btnselectcd.TabStop = False
        Me.btnselectcd.UseVisualStyleBackColor = True
        '
        'btnselectjj
        '
        Me.btnselectjj.Image = My.Resources.Resources.放大镜
        Me.btnselectjj.Location = New System.Drawing.Point(145, 141)
        Me.btnselectjj.Name = "btnselectjj"
        Me.btnselectjj.Size = New System.Drawing.Size(23, 19)
        Me.btnselectjj.TabIndex = 639
        Me.btnselectjj.TabStop = False
        Me.btnselectjj.UseVisualStyleBackColor = True
        '
        'btnselectdw
        '
        Me.btnselectdw.Image = My.Resources.Resources.放大镜
        Me.btnselectdw.Location = New System.Drawing.Point(145, 116)
        Me.btnselectdw.Name = "btnselectdw"
        Me.btnselectdw.Size = New System.Drawing.Size(23, 19)
        Me.btnselectdw.TabIndex = 638
        Me.btnselectdw.TabStop = False
        Me.btnselectdw.UseVisualStyleBackColor = True
        '
        'cmbjj
        '
        Me.cmbjj.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbjj.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbjj.FormattingEnabled = True
        Me.cmbjj.Location = New System.Drawing.Point(80, 142)
        Me.cmbjj.Name = "cmbjj"
        Me.cmbjj.Size = New System.Drawing.Size(61, 20)
        Me.cmbjj.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(38, 148)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 12)
        Me.Label7.TabIndex = 637
        Me.Label7.Text = "季节:"
        '
        'cmbpp
        '
        Me.cmbpp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbpp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbpp.FormattingEnabled = True
        Me.cmbpp.Location = New System.Drawing.Point(218, 142)
        Me.cmbpp.Name = "cmbpp"
        Me.cmbpp.Size = New System.Drawing.Size(61, 20)
        Me.cmbpp.TabIndex = 9
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(242, 15)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(17, 12)
        Me.Label53.TabIndex = 1
        Me.Label53.Text = "F1"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(178, 148)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(35, 12)
        Me.Label23.TabIndex = 93
        Me.Label23.Text = "品牌:"
        '
        'BtnSelect_spbh
        '
        Me.BtnSelect_spbh.Image = My.Resources.Resources.放大镜
        Me.BtnSelect_spbh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelect_spbh.Location = New System.Drawing.Point(266, 10)
        Me.BtnSelect_spbh.Name = "BtnSelect_spbh"
        Me.BtnSelect_spbh.Size = New System.Drawing.Size(39, 21)
        Me.BtnSelect_spbh.TabIndex = 1
        Me.BtnSelect_spbh.TabStop = False
        Me.BtnSelect_spbh.Text = "F2"
        Me.BtnSelect_spbh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSelect_spbh.UseVisualStyleBackColor = True
        '
        'BtnLb_GEt
        '
        Me.BtnLb_GEt.Image = My.Resources.Resources.放大镜
        Me.BtnLb_GEt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnLb_GEt.Location = New System.Drawing.Point(266, 91)
        Me.BtnLb_GEt.Name = "BtnLb_GEt"
        Me.BtnLb_GEt.Size = New System.Drawing.Size(39, 21)
        Me.BtnLb_GEt.TabIndex = 5
        Me.BtnLb_GEt.TabStop = False
        Me.BtnLb_GEt.Text = "F4"
        Me.BtnLb_GEt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnLb_GEt.UseVisualStyleBackColor = True
        '
        'cmbqtsx
        '
        Me.cmbqtsx.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbqtsx.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbqtsx.FormattingEnabled = True
        Me.cmbqtsx.Location = New System.Drawing.Point(88, 96)
        Me.cmbqtsx.Name = "cmbqtsx"
        Me.cmbqtsx.Size = New System.Drawing.Size(73, 20)
        Me.cmbqtsx.TabIndex = 17
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(15, 102)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(59, 12)
        Me.Label48.TabIndex = 95
        Me.Label48.Text = "其它属性:"
        '
        'btnDOC_Set
        '
        Me.btnDOC_Set.AutoSize = True
        Me.btnDOC_Set.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnDOC_Set.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnDOC_Set.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDOC_Set.Location = New System.Drawing.Point(740, 5)
        Me.btnDOC_Set.Name = "btnDOC_Set"
        Me.btnDOC_Set.Size = New System.Drawing.Size(56, 34)
        Me.btnDOC_Set.TabIndex = 3
        Me.btnDOC_Set.TabStop = False
        Me.btnDOC_Set.Text = "设置▼"
        Me.btnDOC_Set.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Txtfdl)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.Txtzdlszk)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.Txtlszk)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.Txtdpj)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.Txtjhj)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.Txtpfj)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Txthyj)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Txtlsj)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Location = New System.Drawing.Point(321, 40)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(310, 132)
        Me.Panel2.TabIndex = 1
        '
        'Txtcbj
        '
        Me.Txtcbj.Location = New System.Drawing.Point(88, 150)
        Me.Txtcbj.Name = "Txtcbj"
        Me.Txtcbj.Size = New System.Drawing.Size(73, 21)
        Me.Txtcbj.TabIndex = 3
        Me.Txtcbj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(15, 158)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(59, 12)
        Me.Label35.TabIndex = 39
        Me.Label35.Text = "成本单价:"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Chktjsp_flag)
        Me.Panel3.Controls.Add(Me.Chkstop_flag)
        Me.Panel3.Controls.Add(Me.Chkfdsp_flag)
        Me.Panel3.Controls.Add(Me.Chkjfsp_flag)
        Me.Panel3.Location = New System.Drawing.Point(320, 6)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(311, 29)
        Me.Panel3.TabIndex = 2
        '
        'Chktjsp_flag
        '
        Me.Chktjsp_flag.AutoSize = True
        Me.Chktjsp_flag.Location = New System.Drawing.Point(236, 6)
        Me.Chktjsp_flag.Name = "Chktjsp_flag"
        Me.Chktjsp_flag.Size = New System.Drawing.Size(72, 16)
        Me.Chktjsp_flag.TabIndex = 3
        Me.Chktjsp_flag.Text = "特价商品"
        Me.Chktjsp_flag.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.Blue
        Me.Label27.Location = New System.Drawing.Point(7, 26)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(119, 12)
        Me.Label27.TabIndex = 73
        Me.Label27.Text = "带 * 号的项目不能空"
        '
        'LbReadme_Zk
        '
        Me.LbReadme_Zk.AutoSize = True
        Me.LbReadme_Zk.ForeColor = System.Drawing.Color.Blue
        Me.LbReadme_Zk.Location = New System.Drawing.Point(7, 9)
        Me.LbReadme_Zk.Name = "LbReadme_Zk"
        Me.LbReadme_Zk.Size = New System.Drawing.Size(185, 12)
        Me.LbReadme_Zk.TabIndex = 72
        Me.LbReadme_Zk.Text = "折扣:0 - 1 如 0.9 是指90%  9折"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.LbSou_Spbh)
        Me.Panel5.Controls.Add(Me.LBmain)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(858, 8)
        Me.Panel5.TabIndex = 95
        Me.Panel5.Visible = False
        '
        'LbSou_Spbh
        '
        Me.LbSou_Spbh.AutoSize = True
        Me.LbSou_Spbh.Location = New System.Drawing.Point(185, 13)
        Me.LbSou_Spbh.Name = "LbSou_Spbh"
        Me.LbSou_Spbh.Size = New System.Drawing.Size(71, 12)
        Me.LbSou_Spbh.TabIndex = 1
        Me.LbSou_Spbh.Text = "原商品编号:"
        Me.LbSou_Spbh.Visible = False
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(12, 12)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(93, 20)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "增加商品"
        Me.LBmain.Visible = False
        '
        'PanLeft
        '
        Me.PanLeft.Controls.Add(Me.GroupBox1)
        Me.PanLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanLeft.Location = New System.Drawing.Point(0, 8)
        Me.PanLeft.Name = "PanLeft"
        Me.PanLeft.Size = New System.Drawing.Size(220, 510)
        Me.PanLeft.TabIndex = 97
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.BtnDgvSet)
        Me.GroupBox1.Controls.Add(Me.Label40)
        Me.GroupBox1.Controls.Add(Me.DGVfzb)
        Me.GroupBox1.Controls.Add(Me.Chkfzb_Lock)
        Me.GroupBox1.Location = New System.Drawing.Point(3, -3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(212, 502)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'BtnDgvSet
        '
        Me.BtnDgvSet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnDgvSet.AutoSize = True
        Me.BtnDgvSet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDgvSet.Location = New System.Drawing.Point(3, 475)
        Me.BtnDgvSet.Name = "BtnDgvSet"
        Me.BtnDgvSet.Size = New System.Drawing.Size(41, 25)
        Me.BtnDgvSet.TabIndex = 12
        Me.BtnDgvSet.Text = "设置"
        Me.BtnDgvSet.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(3, 14)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(101, 12)
        Me.Label40.TabIndex = 3
        Me.Label40.Text = "辅助查询表(F10):"
        '
        'DGVfzb
        '
        Me.DGVfzb.AllowUserToAddRows = False
        Me.DGVfzb.AllowUserToDeleteRows = False
        Me.DGVfzb.AllowUserToOrderColumns = True
        Me.DGVfzb.AllowUserToResizeRows = False
        Me.DGVfzb.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVfzb.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGVfzb.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVfzb.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGVfzb.Location = New System.Drawing.Point(2, 29)
        Me.DGVfzb.Name = "DGVfzb"
        Me.DGVfzb.ReadOnly = True
        Me.DGVfzb.RowTemplate.Height = 23
        Me.DGVfzb.Size = New System.Drawing.Size(204, 446)
        Me.DGVfzb.TabIndex = 2
        '
        'Chkfzb_Lock
        '
        Me.Chkfzb_Lock.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Chkfzb_Lock.AutoSize = True
        Me.Chkfzb_Lock.Location = New System.Drawing.Point(50, 483)
        Me.Chkfzb_Lock.Name = "Chkfzb_Lock"
        Me.Chkfzb_Lock.Size = New System.Drawing.Size(48, 16)
        Me.Chkfzb_Lock.TabIndex = 1
        Me.Chkfzb_Lock.Text = "锁定"
        Me.Chkfzb_Lock.UseVisualStyleBackColor = True
        '
        'TabSP
        '
        Me.TabSP.Controls.Add(Me.TabPage_yscm_zjm)
        Me.TabSP.Controls.Add(Me.TabPage_kc)
        Me.TabSP.Controls.Add(Me.TabPage_info)
        Me.TabSP.Controls.Add(Me.TabPage_pic)
        Me.TabSP.Controls.Add(Me.TabPage_fdjgb)
        Me.TabSP.Controls.Add(Me.TabPage_khjg)
        Me.TabSP.Controls.Add(Me.TabPage_gysjg)
        Me.TabSP.Controls.Add(Me.TabPage_hylbzk)
        Me.TabSP.Controls.Add(Me.TabPage_spjj)
        Me.TabSP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabSP.Location = New System.Drawing.Point(0, 183)
        Me.TabSP.Name = "TabSP"
        Me.TabSP.SelectedIndex = 0
        Me.TabSP.Size = New System.Drawing.Size(638, 327)
        Me.TabSP.TabIndex = 4
        '
        'TabPage_yscm_zjm
        '
        Me.TabPage_yscm_zjm.Controls.Add(Me.DGVyscmzjm)
        Me.TabPage_yscm_zjm.Controls.Add(Me.Panel11)
        Me.TabPage_yscm_zjm.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_yscm_zjm.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage_yscm_zjm.Name = "TabPage_yscm_zjm"
        Me.TabPage_yscm_zjm.Size = New System.Drawing.Size(630, 301)
        Me.TabPage_yscm_zjm.TabIndex = 9
        Me.TabPage_yscm_zjm.Text = "颜色、尺码、款式编码"
        Me.TabPage_yscm_zjm.UseVisualStyleBackColor = True
        '
        'DGVyscmzjm
        '
        Me.DGVyscmzjm.AllowUserToAddRows = False
        Me.DGVyscmzjm.AllowUserToDeleteRows = False
        Me.DGVyscmzjm.AllowUserToOrderColumns = True
        Me.DGVyscmzjm.AllowUserToResizeRows = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVyscmzjm.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGVyscmzjm.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVyscmzjm.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGVyscmzjm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVyscmzjm.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGVyscmzjm.Location = New System.Drawing.Point(0, 122)
        Me.DGVyscmzjm.Name = "DGVyscmzjm"
        Me.DGVyscmzjm.ReadOnly = True
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVyscmzjm.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DGVyscmzjm.RowHeadersVisible = False
        Me.DGVyscmzjm.RowTemplate.Height = 23
        Me.DGVyscmzjm.Size = New System.Drawing.Size(630, 179)
        Me.DGVyscmzjm.StandardTab = True
        Me.DGVyscmzjm.TabIndex = 3
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.btneditspys)
        Me.Panel11.Controls.Add(Me.btneditspcm)
        Me.Panel11.Controls.Add(Me.btnprn_bjq)
        Me.Panel11.Controls.Add(Me.btncreat_yscm_txm)
        Me.Panel11.Controls.Add(Me.Label13)
        Me.Panel11.Controls.Add(Me.btnsetcmz)
        Me.Panel11.Controls.Add(Me.btnsetysz)
        Me.Panel11.Controls.Add(Me.btnTableSet_zjm)
        Me.Panel11.Controls.Add(Me.Label17)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel11.Location = New System.Drawing.Point(0, 0)
        Me.Panel11.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(630, 122)
        Me.Panel11.TabIndex = 74
        '
        'btneditspys
        '
        Me.btneditspys.AutoSize = True
        Me.btneditspys.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btneditspys.Location = New System.Drawing.Point(14, 61)
        Me.btneditspys.Name = "btneditspys"
        Me.btneditspys.Size = New System.Drawing.Size(87, 22)
        Me.btneditspys.TabIndex = 688
        Me.btneditspys.Text = "定义商品颜色"
        Me.btneditspys.UseVisualStyleBackColor = True
        '
        'btneditspcm
        '
        Me.btneditspcm.AutoSize = True
        Me.btneditspcm.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btneditspcm.Location = New System.Drawing.Point(14, 33)
        Me.btneditspcm.Name = "btneditspcm"
        Me.btneditspcm.Size = New System.Drawing.Size(87, 22)
        Me.btneditspcm.TabIndex = 687
        Me.btneditspcm.Text = "定义商品尺码"
        Me.btneditspcm.UseVisualStyleBackColor = True
        '
        'btnprn_bjq
        '
        Me.btnprn_bjq.AutoSize = True
        Me.btnprn_bjq.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnprn_bjq.Location = New System.Drawing.Point(426, 63)
        Me.btnprn_bjq.Name = "btnprn_bjq"
        Me.btnprn_bjq.Size = New System.Drawing.Size(119, 31)
        Me.btnprn_bjq.TabIndex = 684
        Me.btnprn_bjq.Text = "打印条码标签"
        Me.btnprn_bjq.UseVisualStyleBackColor = True
        '
        'btncreat_yscm_txm
        '
        Me.btncreat_yscm_txm.AutoSize = True
        Me.btncreat_yscm_txm.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btncreat_yscm_txm.Location = New System.Drawing.Point(426, 29)
        Me.btncreat_yscm_txm.Name = "btncreat_yscm_txm"
        Me.btncreat_yscm_txm.Size = New System.Drawing.Size(197, 31)
        Me.btncreat_yscm_txm.TabIndex = 683
        Me.btncreat_yscm_txm.Text = "点击生成颜色尺码表里的款式编码" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.btncreat_yscm_txm.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label13.Location = New System.Drawing.Point(12, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(569, 12)
        Me.Label13.TabIndex = 682
        Me.Label13.Text = "选择此商品默认使用的颜色、尺码组: （选择了就不会列出所有的颜色尺码，只显示此组内的颜色、尺码）"
        '
        'btnsetcmz
        '
        Me.btnsetcmz.AutoSize = True
        Me.btnsetcmz.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsetcmz.Location = New System.Drawing.Point(107, 33)
        Me.btnsetcmz.Name = "btnsetcmz"
        Me.btnsetcmz.Size = New System.Drawing.Size(87, 22)
        Me.btnsetcmz.TabIndex = 681
        Me.btnsetcmz.Text = "选择尺码模板"
        Me.btnsetcmz.UseVisualStyleBackColor = True
        '
        'btnsetysz
        '
        Me.btnsetysz.AutoSize = True
        Me.btnsetysz.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsetysz.Location = New System.Drawing.Point(107, 61)
        Me.btnsetysz.Name = "btnsetysz"
        Me.btnsetysz.Size = New System.Drawing.Size(87, 22)
        Me.btnsetysz.TabIndex = 680
        Me.btnsetysz.Text = "选择颜色模板"
        Me.btnsetysz.UseVisualStyleBackColor = True
        '
        'btnTableSet_zjm
        '
        Me.btnTableSet_zjm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTableSet_zjm.AutoSize = True
        Me.btnTableSet_zjm.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnTableSet_zjm.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTableSet_zjm.Location = New System.Drawing.Point(548, 63)
        Me.btnTableSet_zjm.Name = "btnTableSet_zjm"
        Me.btnTableSet_zjm.Size = New System.Drawing.Size(75, 31)
        Me.btnTableSet_zjm.TabIndex = 679
        Me.btnTableSet_zjm.Text = "表格设置▼"
        Me.btnTableSet_zjm.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(3, 101)
        Me.Label17.Name = "Label17"
        Me.Label17.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.Label17.Size = New System.Drawing.Size(629, 14)
        Me.Label17.TabIndex = 98
        Me.Label17.Text = "表格中输入颜色尺码的【款式编码】 （在业务窗口输入【款式编码】可直接找到商品的颜色尺码,省去选择颜色尺码）"
        '
        'TabPage_kc
        '
        Me.TabPage_kc.Controls.Add(Me.Panel4)
        Me.TabPage_kc.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_kc.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage_kc.Name = "TabPage_kc"
        Me.TabPage_kc.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage_kc.Size = New System.Drawing.Size(630, 301)
        Me.TabPage_kc.TabIndex = 10
        Me.TabPage_kc.Text = "库存"
        Me.TabPage_kc.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.DgvYsCm)
        Me.Panel4.Controls.Add(Me.Panel10)
        Me.Panel4.Controls.Add(Me.Panel9)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(2, 2)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(626, 297)
        Me.Panel4.TabIndex = 5
        '
        'DgvYsCm
        '
        Me.DgvYsCm.AllowUserToAddRows = False
        Me.DgvYsCm.AllowUserToDeleteRows = False
        Me.DgvYsCm.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvYsCm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvYsCm.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DgvYsCm.Location = New System.Drawing.Point(0, 34)
        Me.DgvYsCm.Margin = New System.Windows.Forms.Padding(2)
        Me.DgvYsCm.Name = "DgvYsCm"
        Me.DgvYsCm.RowTemplate.Height = 27
        Me.DgvYsCm.Size = New System.Drawing.Size(624, 234)
        Me.DgvYsCm.TabIndex = 48
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.btnlook_all)
        Me.Panel10.Controls.Add(Me.BtnPrnyscm)
        Me.Panel10.Controls.Add(Me.BtnChg_kc)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel10.Location = New System.Drawing.Point(0, 268)
        Me.Panel10.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(624, 27)
        Me.Panel10.TabIndex = 47
        '
        'btnlook_all
        '
        Me.btnlook_all.AutoSize = True
        Me.btnlook_all.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnlook_all.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnlook_all.Location = New System.Drawing.Point(445, 0)
        Me.btnlook_all.Name = "btnlook_all"
        Me.btnlook_all.Size = New System.Drawing.Size(63, 27)
        Me.btnlook_all.TabIndex = 9
        Me.btnlook_all.Text = "放大查看"
        Me.btnlook_all.UseVisualStyleBackColor = True
        '
        'BtnPrnyscm
        '
        Me.BtnPrnyscm.AutoSize = True
        Me.BtnPrnyscm.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnPrnyscm.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrnyscm.Location = New System.Drawing.Point(508, 0)
        Me.BtnPrnyscm.Name = "BtnPrnyscm"
        Me.BtnPrnyscm.Size = New System.Drawing.Size(41, 27)
        Me.BtnPrnyscm.TabIndex = 7
        Me.BtnPrnyscm.Text = "打印"
        Me.BtnPrnyscm.UseVisualStyleBackColor = True
        '
        'BtnChg_kc
        '
        Me.BtnChg_kc.AutoSize = True
        Me.BtnChg_kc.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnChg_kc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnChg_kc.Location = New System.Drawing.Point(549, 0)
        Me.BtnChg_kc.Name = "BtnChg_kc"
        Me.BtnChg_kc.Size = New System.Drawing.Size(75, 27)
        Me.BtnChg_kc.TabIndex = 8
        Me.BtnChg_kc.Text = "&W 修改库存"
        Me.BtnChg_kc.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.btnTableSet_kc)
        Me.Panel9.Controls.Add(Me.cmbck)
        Me.Panel9.Controls.Add(Me.optdisp_row)
        Me.Panel9.Controls.Add(Me.optdisp_table)
        Me.Panel9.Controls.Add(Me.Label9)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(624, 34)
        Me.Panel9.TabIndex = 46
        '
        'btnTableSet_kc
        '
        Me.btnTableSet_kc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTableSet_kc.AutoSize = True
        Me.btnTableSet_kc.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnTableSet_kc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTableSet_kc.Location = New System.Drawing.Point(545, 4)
        Me.btnTableSet_kc.Name = "btnTableSet_kc"
        Me.btnTableSet_kc.Size = New System.Drawing.Size(75, 27)
        Me.btnTableSet_kc.TabIndex = 680
        Me.btnTableSet_kc.Text = "表格设置▼"
        Me.btnTableSet_kc.UseVisualStyleBackColor = True
        '
        'cmbck
        '
        Me.cmbck.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbck.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbck.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbck.FormattingEnabled = True
        Me.cmbck.Location = New System.Drawing.Point(324, 8)
        Me.cmbck.Name = "cmbck"
        Me.cmbck.Size = New System.Drawing.Size(106, 20)
        Me.cmbck.TabIndex = 46
        '
        'optdisp_row
        '
        Me.optdisp_row.AutoSize = True
        Me.optdisp_row.Location = New System.Drawing.Point(262, 11)
        Me.optdisp_row.Margin = New System.Windows.Forms.Padding(2)
        Me.optdisp_row.Name = "optdisp_row"
        Me.optdisp_row.Size = New System.Drawing.Size(47, 16)
        Me.optdisp_row.TabIndex = 45
        Me.optdisp_row.Text = "列表"
        Me.optdisp_row.UseVisualStyleBackColor = True
        '
        'optdisp_table
        '
        Me.optdisp_table.AutoSize = True
        Me.optdisp_table.Checked = True
        Me.optdisp_table.Location = New System.Drawing.Point(206, 11)
        Me.optdisp_table.Margin = New System.Windows.Forms.Padding(2)
        Me.optdisp_table.Name = "optdisp_table"
        Me.optdisp_table.Size = New System.Drawing.Size(47, 16)
        Me.optdisp_table.TabIndex = 44
        Me.optdisp_table.TabStop = True
        Me.optdisp_table.Text = "表格"
        Me.optdisp_table.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 13)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(197, 12)
        Me.Label9.TabIndex = 43
        Me.Label9.Text = "仅显示有库存的颜色尺码,显示方式:"
        '
        'TabPage_info
        '
        Me.TabPage_info.Controls.Add(Me.btnselectqtsx)
        Me.TabPage_info.Controls.Add(Me.btnselecthjh)
        Me.TabPage_info.Controls.Add(Me.Cmbhjh)
        Me.TabPage_info.Controls.Add(Me.Label8)
        Me.TabPage_info.Controls.Add(Me.txttotaljhsl)
        Me.TabPage_info.Controls.Add(Me.cmbqtsx)
        Me.TabPage_info.Controls.Add(Me.Label44)
        Me.TabPage_info.Controls.Add(Me.Label48)
        Me.TabPage_info.Controls.Add(Me.txttotalsalesl)
        Me.TabPage_info.Controls.Add(Me.Txtcbj)
        Me.TabPage_info.Controls.Add(Me.Label45)
        Me.TabPage_info.Controls.Add(Me.Label35)
        Me.TabPage_info.Controls.Add(Me.txtZhsalesj)
        Me.TabPage_info.Controls.Add(Me.Label42)
        Me.TabPage_info.Controls.Add(Me.Txtkcsx)
        Me.TabPage_info.Controls.Add(Me.txtZhjhsj)
        Me.TabPage_info.Controls.Add(Me.txtzhjhj)
        Me.TabPage_info.Controls.Add(Me.Label34)
        Me.TabPage_info.Controls.Add(Me.Label31)
        Me.TabPage_info.Controls.Add(Me.Label36)
        Me.TabPage_info.Controls.Add(Me.Label37)
        Me.TabPage_info.Controls.Add(Me.Txtkcxx)
        Me.TabPage_info.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_info.Name = "TabPage_info"
        Me.TabPage_info.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_info.Size = New System.Drawing.Size(630, 301)
        Me.TabPage_info.TabIndex = 0
        Me.TabPage_info.Text = "其它属性"
        Me.TabPage_info.UseVisualStyleBackColor = True
        '
        'btnselectqtsx
        '
        Me.btnselectqtsx.Image = My.Resources.Resources.放大镜
        Me.btnselectqtsx.Location = New System.Drawing.Point(166, 94)
        Me.btnselectqtsx.Name = "btnselectqtsx"
        Me.btnselectqtsx.Size = New System.Drawing.Size(23, 19)
        Me.btnselectqtsx.TabIndex = 641
        Me.btnselectqtsx.TabStop = False
        Me.btnselectqtsx.UseVisualStyleBackColor = True
        '
        'btnselecthjh
        '
        Me.btnselecthjh.Image = My.Resources.Resources.放大镜
        Me.btnselecthjh.Location = New System.Drawing.Point(166, 12)
        Me.btnselecthjh.Name = "btnselecthjh"
        Me.btnselecthjh.Size = New System.Drawing.Size(23, 19)
        Me.btnselecthjh.TabIndex = 640
        Me.btnselecthjh.TabStop = False
        Me.btnselecthjh.UseVisualStyleBackColor = True
        '
        'txttotaljhsl
        '
        Me.txttotaljhsl.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txttotaljhsl.Location = New System.Drawing.Point(311, 38)
        Me.txttotaljhsl.Name = "txttotaljhsl"
        Me.txttotaljhsl.ReadOnly = True
        Me.txttotaljhsl.Size = New System.Drawing.Size(71, 21)
        Me.txttotaljhsl.TabIndex = 7
        Me.txttotaljhsl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(224, 47)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(71, 12)
        Me.Label44.TabIndex = 81
        Me.Label44.Text = "总进货数量:"
        '
        'txttotalsalesl
        '
        Me.txttotalsalesl.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txttotalsalesl.Location = New System.Drawing.Point(311, 12)
        Me.txttotalsalesl.Name = "txttotalsalesl"
        Me.txttotalsalesl.ReadOnly = True
        Me.txttotalsalesl.Size = New System.Drawing.Size(71, 21)
        Me.txttotalsalesl.TabIndex = 6
        Me.txttotalsalesl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(224, 21)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(71, 12)
        Me.Label45.TabIndex = 79
        Me.Label45.Text = "总销售数量:"
        '
        'txtZhsalesj
        '
        Me.txtZhsalesj.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtZhsalesj.Location = New System.Drawing.Point(311, 91)
        Me.txtZhsalesj.Name = "txtZhsalesj"
        Me.txtZhsalesj.ReadOnly = True
        Me.txtZhsalesj.Size = New System.Drawing.Size(203, 21)
        Me.txtZhsalesj.TabIndex = 5
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(224, 100)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(83, 12)
        Me.Label42.TabIndex = 77
        Me.Label42.Text = "最后销售时间:"
        '
        'Txtkcsx
        '
        Me.Txtkcsx.Location = New System.Drawing.Point(88, 38)
        Me.Txtkcsx.Name = "Txtkcsx"
        Me.Txtkcsx.Size = New System.Drawing.Size(73, 21)
        Me.Txtkcsx.TabIndex = 0
        Me.Txtkcsx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtZhjhsj
        '
        Me.txtZhjhsj.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtZhjhsj.Location = New System.Drawing.Point(311, 65)
        Me.txtZhjhsj.Name = "txtZhjhsj"
        Me.txtZhjhsj.ReadOnly = True
        Me.txtZhjhsj.Size = New System.Drawing.Size(203, 21)
        Me.txtZhjhsj.TabIndex = 4
        '
        'txtzhjhj
        '
        Me.txtzhjhj.Location = New System.Drawing.Point(88, 122)
        Me.txtzhjhj.Name = "txtzhjhj"
        Me.txtzhjhj.Size = New System.Drawing.Size(73, 21)
        Me.txtzhjhj.TabIndex = 2
        Me.txtzhjhj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(224, 74)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(83, 12)
        Me.Label34.TabIndex = 75
        Me.Label34.Text = "最后进货时间:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(15, 130)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(71, 12)
        Me.Label31.TabIndex = 41
        Me.Label31.Text = "最后进货价:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(15, 73)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(59, 12)
        Me.Label36.TabIndex = 37
        Me.Label36.Text = "库存下限:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(15, 46)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(59, 12)
        Me.Label37.TabIndex = 35
        Me.Label37.Text = "库存上限:"
        '
        'Txtkcxx
        '
        Me.Txtkcxx.Location = New System.Drawing.Point(88, 64)
        Me.Txtkcxx.Name = "Txtkcxx"
        Me.Txtkcxx.Size = New System.Drawing.Size(73, 21)
        Me.Txtkcxx.TabIndex = 1
        Me.Txtkcxx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPage_pic
        '
        Me.TabPage_pic.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage_pic.Controls.Add(Me.btnpic_cls)
        Me.TabPage_pic.Controls.Add(Me.picsp)
        Me.TabPage_pic.Controls.Add(Me.btnpic_allscreen)
        Me.TabPage_pic.Controls.Add(Me.Label2)
        Me.TabPage_pic.Controls.Add(Me.txtpic_filename)
        Me.TabPage_pic.Controls.Add(Me.btnpic_select)
        Me.TabPage_pic.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_pic.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage_pic.Name = "TabPage_pic"
        Me.TabPage_pic.Size = New System.Drawing.Size(630, 301)
        Me.TabPage_pic.TabIndex = 8
        Me.TabPage_pic.Text = "图片"
        '
        'btnpic_cls
        '
        Me.btnpic_cls.AutoSize = True
        Me.btnpic_cls.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnpic_cls.Location = New System.Drawing.Point(176, 43)
        Me.btnpic_cls.Name = "btnpic_cls"
        Me.btnpic_cls.Size = New System.Drawing.Size(39, 23)
        Me.btnpic_cls.TabIndex = 31
        Me.btnpic_cls.TabStop = False
        Me.btnpic_cls.Text = "清除"
        Me.btnpic_cls.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnpic_cls.UseVisualStyleBackColor = True
        '
        'picsp
        '
        Me.picsp.BackColor = System.Drawing.Color.White
        Me.picsp.Dock = System.Windows.Forms.DockStyle.Right
        Me.picsp.Location = New System.Drawing.Point(290, 0)
        Me.picsp.Margin = New System.Windows.Forms.Padding(2)
        Me.picsp.Name = "picsp"
        Me.picsp.Size = New System.Drawing.Size(340, 301)
        Me.picsp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picsp.TabIndex = 29
        Me.picsp.TabStop = False
        '
        'btnpic_allscreen
        '
        Me.btnpic_allscreen.AutoSize = True
        Me.btnpic_allscreen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnpic_allscreen.Location = New System.Drawing.Point(215, 43)
        Me.btnpic_allscreen.Name = "btnpic_allscreen"
        Me.btnpic_allscreen.Size = New System.Drawing.Size(39, 23)
        Me.btnpic_allscreen.TabIndex = 30
        Me.btnpic_allscreen.TabStop = False
        Me.btnpic_allscreen.Text = "全屏"
        Me.btnpic_allscreen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnpic_allscreen.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 12)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "图片:"
        '
        'txtpic_filename
        '
        Me.txtpic_filename.Location = New System.Drawing.Point(50, 17)
        Me.txtpic_filename.Name = "txtpic_filename"
        Me.txtpic_filename.Size = New System.Drawing.Size(204, 21)
        Me.txtpic_filename.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtpic_filename, "敲回车键，读取商品")
        '
        'btnpic_select
        '
        Me.btnpic_select.AutoSize = True
        Me.btnpic_select.Image = My.Resources.Resources.放大镜
        Me.btnpic_select.Location = New System.Drawing.Point(257, 16)
        Me.btnpic_select.Name = "btnpic_select"
        Me.btnpic_select.Size = New System.Drawing.Size(26, 22)
        Me.btnpic_select.TabIndex = 28
        Me.btnpic_select.TabStop = False
        Me.btnpic_select.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnpic_select.UseVisualStyleBackColor = True
        '
        'TabPage_fdjgb
        '
        Me.TabPage_fdjgb.Controls.Add(Me.DGVStoreNamejg)
        Me.TabPage_fdjgb.Controls.Add(Me.Panel13)
        Me.TabPage_fdjgb.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_fdjgb.Name = "TabPage_fdjgb"
        Me.TabPage_fdjgb.Size = New System.Drawing.Size(630, 301)
        Me.TabPage_fdjgb.TabIndex = 7
        Me.TabPage_fdjgb.Text = "分店价格表"
        Me.TabPage_fdjgb.UseVisualStyleBackColor = True
        '
        'DGVStoreNamejg
        '
        Me.DGVStoreNamejg.AllowUserToAddRows = False
        Me.DGVStoreNamejg.AllowUserToDeleteRows = False
        Me.DGVStoreNamejg.AllowUserToOrderColumns = True
        Me.DGVStoreNamejg.AllowUserToResizeRows = False
        Me.DGVStoreNamejg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVStoreNamejg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVStoreNamejg.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGVStoreNamejg.Location = New System.Drawing.Point(0, 0)
        Me.DGVStoreNamejg.Name = "DGVStoreNamejg"
        Me.DGVStoreNamejg.ReadOnly = True
        Me.DGVStoreNamejg.RowHeadersVisible = False
        Me.DGVStoreNamejg.RowTemplate.Height = 23
        Me.DGVStoreNamejg.Size = New System.Drawing.Size(630, 248)
        Me.DGVStoreNamejg.TabIndex = 1
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.Btnhelp_FDJG_Use)
        Me.Panel13.Controls.Add(Me.Label46)
        Me.Panel13.Controls.Add(Me.Label43)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel13.Location = New System.Drawing.Point(0, 248)
        Me.Panel13.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(630, 53)
        Me.Panel13.TabIndex = 721
        '
        'Btnhelp_FDJG_Use
        '
        Me.Btnhelp_FDJG_Use.Image = My.Resources.Resources.问号
        Me.Btnhelp_FDJG_Use.Location = New System.Drawing.Point(10, 27)
        Me.Btnhelp_FDJG_Use.Name = "Btnhelp_FDJG_Use"
        Me.Btnhelp_FDJG_Use.Size = New System.Drawing.Size(20, 18)
        Me.Btnhelp_FDJG_Use.TabIndex = 720
        Me.Btnhelp_FDJG_Use.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnhelp_FDJG_Use.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.ForeColor = System.Drawing.Color.Blue
        Me.Label46.Location = New System.Drawing.Point(7, 10)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(521, 12)
        Me.Label46.TabIndex = 75
        Me.Label46.Text = "说明:要启用此功能，需要在【系统设置】-【零售业务设置】-【启用分店价格】  打上勾 才有" & _
            "效"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.ForeColor = System.Drawing.Color.Blue
        Me.Label43.Location = New System.Drawing.Point(39, 30)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(269, 12)
        Me.Label43.TabIndex = 74
        Me.Label43.Text = "如不是有效，则对应此门店的价格与折扣不会生效"
        '
        'TabPage_khjg
        '
        Me.TabPage_khjg.Controls.Add(Me.DGVkhjg)
        Me.TabPage_khjg.Controls.Add(Me.Panel8)
        Me.TabPage_khjg.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_khjg.Name = "TabPage_khjg"
        Me.TabPage_khjg.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_khjg.Size = New System.Drawing.Size(630, 301)
        Me.TabPage_khjg.TabIndex = 1
        Me.TabPage_khjg.Text = "客户价"
        Me.TabPage_khjg.UseVisualStyleBackColor = True
        '
        'DGVkhjg
        '
        Me.DGVkhjg.AllowUserToAddRows = False
        Me.DGVkhjg.AllowUserToDeleteRows = False
        Me.DGVkhjg.AllowUserToOrderColumns = True
        Me.DGVkhjg.AllowUserToResizeRows = False
        Me.DGVkhjg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVkhjg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVkhjg.Location = New System.Drawing.Point(3, 3)
        Me.DGVkhjg.Name = "DGVkhjg"
        Me.DGVkhjg.ReadOnly = True
        Me.DGVkhjg.RowHeadersVisible = False
        Me.DGVkhjg.RowTemplate.Height = 23
        Me.DGVkhjg.Size = New System.Drawing.Size(541, 295)
        Me.DGVkhjg.TabIndex = 1
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.btnlook_pf_history)
        Me.Panel8.Controls.Add(Me.Btnkhjg_add)
        Me.Panel8.Controls.Add(Me.Btnkhjg_chg)
        Me.Panel8.Controls.Add(Me.Btnkhjg_del)
        Me.Panel8.Controls.Add(Me.Btnkhjg_cls)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel8.Location = New System.Drawing.Point(544, 3)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(83, 295)
        Me.Panel8.TabIndex = 92
        '
        'btnlook_pf_history
        '
        Me.btnlook_pf_history.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnlook_pf_history.Location = New System.Drawing.Point(0, 0)
        Me.btnlook_pf_history.Name = "btnlook_pf_history"
        Me.btnlook_pf_history.Size = New System.Drawing.Size(83, 30)
        Me.btnlook_pf_history.TabIndex = 92
        Me.btnlook_pf_history.Text = "批销历史"
        Me.btnlook_pf_history.UseVisualStyleBackColor = True
        '
        'Btnkhjg_add
        '
        Me.Btnkhjg_add.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Btnkhjg_add.Location = New System.Drawing.Point(0, 175)
        Me.Btnkhjg_add.Name = "Btnkhjg_add"
        Me.Btnkhjg_add.Size = New System.Drawing.Size(83, 30)
        Me.Btnkhjg_add.TabIndex = 88
        Me.Btnkhjg_add.Text = "增加价格"
        Me.Btnkhjg_add.UseVisualStyleBackColor = True
        '
        'Btnkhjg_chg
        '
        Me.Btnkhjg_chg.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Btnkhjg_chg.Location = New System.Drawing.Point(0, 205)
        Me.Btnkhjg_chg.Name = "Btnkhjg_chg"
        Me.Btnkhjg_chg.Size = New System.Drawing.Size(83, 30)
        Me.Btnkhjg_chg.TabIndex = 89
        Me.Btnkhjg_chg.Text = "更改价格"
        Me.Btnkhjg_chg.UseVisualStyleBackColor = True
        '
        'Btnkhjg_del
        '
        Me.Btnkhjg_del.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Btnkhjg_del.Location = New System.Drawing.Point(0, 235)
        Me.Btnkhjg_del.Name = "Btnkhjg_del"
        Me.Btnkhjg_del.Size = New System.Drawing.Size(83, 30)
        Me.Btnkhjg_del.TabIndex = 90
        Me.Btnkhjg_del.Text = "删除"
        Me.Btnkhjg_del.UseVisualStyleBackColor = True
        '
        'Btnkhjg_cls
        '
        Me.Btnkhjg_cls.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Btnkhjg_cls.Location = New System.Drawing.Point(0, 265)
        Me.Btnkhjg_cls.Name = "Btnkhjg_cls"
        Me.Btnkhjg_cls.Size = New System.Drawing.Size(83, 30)
        Me.Btnkhjg_cls.TabIndex = 91
        Me.Btnkhjg_cls.Text = "全部删除"
        Me.Btnkhjg_cls.UseVisualStyleBackColor = True
        '
        'TabPage_gysjg
        '
        Me.TabPage_gysjg.Controls.Add(Me.DGVgysjg)
        Me.TabPage_gysjg.Controls.Add(Me.Panel7)
        Me.TabPage_gysjg.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_gysjg.Name = "TabPage_gysjg"
        Me.TabPage_gysjg.Size = New System.Drawing.Size(630, 301)
        Me.TabPage_gysjg.TabIndex = 2
        Me.TabPage_gysjg.Text = "供应商价"
        Me.TabPage_gysjg.UseVisualStyleBackColor = True
        '
        'DGVgysjg
        '
        Me.DGVgysjg.AllowUserToAddRows = False
        Me.DGVgysjg.AllowUserToDeleteRows = False
        Me.DGVgysjg.AllowUserToOrderColumns = True
        Me.DGVgysjg.AllowUserToResizeRows = False
        Me.DGVgysjg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVgysjg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVgysjg.Location = New System.Drawing.Point(0, 0)
        Me.DGVgysjg.Name = "DGVgysjg"
        Me.DGVgysjg.ReadOnly = True
        Me.DGVgysjg.RowHeadersVisible = False
        Me.DGVgysjg.RowTemplate.Height = 23
        Me.DGVgysjg.Size = New System.Drawing.Size(538, 301)
        Me.DGVgysjg.TabIndex = 92
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.btnlook_jh_history)
        Me.Panel7.Controls.Add(Me.Btngysjg_add)
        Me.Panel7.Controls.Add(Me.Btngysjg_chg)
        Me.Panel7.Controls.Add(Me.Btngysjg_del)
        Me.Panel7.Controls.Add(Me.Btngysjg_cls)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(538, 0)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(92, 301)
        Me.Panel7.TabIndex = 97
        '
        'btnlook_jh_history
        '
        Me.btnlook_jh_history.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnlook_jh_history.Location = New System.Drawing.Point(0, 0)
        Me.btnlook_jh_history.Name = "btnlook_jh_history"
        Me.btnlook_jh_history.Size = New System.Drawing.Size(92, 30)
        Me.btnlook_jh_history.TabIndex = 97
        Me.btnlook_jh_history.Text = "进货历史"
        Me.btnlook_jh_history.UseVisualStyleBackColor = True
        '
        'Btngysjg_add
        '
        Me.Btngysjg_add.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Btngysjg_add.Location = New System.Drawing.Point(0, 181)
        Me.Btngysjg_add.Name = "Btngysjg_add"
        Me.Btngysjg_add.Size = New System.Drawing.Size(92, 30)
        Me.Btngysjg_add.TabIndex = 93
        Me.Btngysjg_add.Text = "增加价格"
        Me.Btngysjg_add.UseVisualStyleBackColor = True
        '
        'Btngysjg_chg
        '
        Me.Btngysjg_chg.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Btngysjg_chg.Location = New System.Drawing.Point(0, 211)
        Me.Btngysjg_chg.Name = "Btngysjg_chg"
        Me.Btngysjg_chg.Size = New System.Drawing.Size(92, 30)
        Me.Btngysjg_chg.TabIndex = 94
        Me.Btngysjg_chg.Text = "更改价格"
        Me.Btngysjg_chg.UseVisualStyleBackColor = True
        '
        'Btngysjg_del
        '
        Me.Btngysjg_del.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Btngysjg_del.Location = New System.Drawing.Point(0, 241)
        Me.Btngysjg_del.Name = "Btngysjg_del"
        Me.Btngysjg_del.Size = New System.Drawing.Size(92, 30)
        Me.Btngysjg_del.TabIndex = 95
        Me.Btngysjg_del.Text = "删除"
        Me.Btngysjg_del.UseVisualStyleBackColor = True
        '
        'Btngysjg_cls
        '
        Me.Btngysjg_cls.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Btngysjg_cls.Location = New System.Drawing.Point(0, 271)
        Me.Btngysjg_cls.Name = "Btngysjg_cls"
        Me.Btngysjg_cls.Size = New System.Drawing.Size(92, 30)
        Me.Btngysjg_cls.TabIndex = 96
        Me.Btngysjg_cls.Text = "全部删除"
        Me.Btngysjg_cls.UseVisualStyleBackColor = True
        '
        'TabPage_hylbzk
        '
        Me.TabPage_hylbzk.Controls.Add(Me.DGVhylbzk)
        Me.TabPage_hylbzk.Controls.Add(Me.Panel14)
        Me.TabPage_hylbzk.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_hylbzk.Name = "TabPage_hylbzk"
        Me.TabPage_hylbzk.Size = New System.Drawing.Size(630, 301)
        Me.TabPage_hylbzk.TabIndex = 3
        Me.TabPage_hylbzk.Text = "会员类别折扣"
        Me.TabPage_hylbzk.UseVisualStyleBackColor = True
        '
        'DGVhylbzk
        '
        Me.DGVhylbzk.AllowUserToAddRows = False
        Me.DGVhylbzk.AllowUserToDeleteRows = False
        Me.DGVhylbzk.AllowUserToOrderColumns = True
        Me.DGVhylbzk.AllowUserToResizeRows = False
        Me.DGVhylbzk.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVhylbzk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVhylbzk.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGVhylbzk.Location = New System.Drawing.Point(0, 0)
        Me.DGVhylbzk.Name = "DGVhylbzk"
        Me.DGVhylbzk.ReadOnly = True
        Me.DGVhylbzk.RowHeadersVisible = False
        Me.DGVhylbzk.RowTemplate.Height = 23
        Me.DGVhylbzk.Size = New System.Drawing.Size(630, 246)
        Me.DGVhylbzk.TabIndex = 93
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.Label47)
        Me.Panel14.Controls.Add(Me.Label39)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel14.Location = New System.Drawing.Point(0, 246)
        Me.Panel14.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(630, 55)
        Me.Panel14.TabIndex = 96
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.ForeColor = System.Drawing.Color.Blue
        Me.Label47.Location = New System.Drawing.Point(10, 14)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(581, 12)
        Me.Label47.TabIndex = 95
        Me.Label47.Text = "说明:要启用此功能，需要在【系统设置】-【会员设置】-【会员计价方式】- 选择:【商品按会员类别" & _
            "打折】"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.Blue
        Me.Label39.Location = New System.Drawing.Point(38, 32)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(161, 12)
        Me.Label39.TabIndex = 94
        Me.Label39.Text = "点击表格中的""折扣""进行设置"
        '
        'TabPage_spjj
        '
        Me.TabPage_spjj.Controls.Add(Me.Txtspjj)
        Me.TabPage_spjj.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_spjj.Name = "TabPage_spjj"
        Me.TabPage_spjj.Size = New System.Drawing.Size(630, 301)
        Me.TabPage_spjj.TabIndex = 5
        Me.TabPage_spjj.Text = "简介"
        Me.TabPage_spjj.UseVisualStyleBackColor = True
        '
        'Txtspjj
        '
        Me.Txtspjj.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Txtspjj.Location = New System.Drawing.Point(0, 0)
        Me.Txtspjj.Name = "Txtspjj"
        Me.Txtspjj.Size = New System.Drawing.Size(630, 301)
        Me.Txtspjj.TabIndex = 0
        Me.Txtspjj.Text = ""
        '
        'Paninfo
        '
        Me.Paninfo.Controls.Add(Me.Panel6)
        Me.Paninfo.Dock = System.Windows.Forms.DockStyle.Right
        Me.Paninfo.Location = New System.Drawing.Point(220, 8)
        Me.Paninfo.MinimumSize = New System.Drawing.Size(638, 0)
        Me.Paninfo.Name = "Paninfo"
        Me.Paninfo.Size = New System.Drawing.Size(638, 510)
        Me.Paninfo.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.TabSP)
        Me.Panel6.Controls.Add(Me.Panel12)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(638, 510)
        Me.Panel6.TabIndex = 0
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.Panel1)
        Me.Panel12.Controls.Add(Me.Panel2)
        Me.Panel12.Controls.Add(Me.Panel3)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel12.Location = New System.Drawing.Point(0, 0)
        Me.Panel12.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(638, 183)
        Me.Panel12.TabIndex = 0
        '
        'PanBtn
        '
        Me.PanBtn.Controls.Add(Me.BtnAdd)
        Me.PanBtn.Controls.Add(Me.Label27)
        Me.PanBtn.Controls.Add(Me.BtnChg)
        Me.PanBtn.Controls.Add(Me.LbReadme_Zk)
        Me.PanBtn.Controls.Add(Me.BtnDel)
        Me.PanBtn.Controls.Add(Me.BtnCls)
        Me.PanBtn.Controls.Add(Me.BtnHelp)
        Me.PanBtn.Controls.Add(Me.btnDOC_Set)
        Me.PanBtn.Controls.Add(Me.Btnclose)
        Me.PanBtn.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanBtn.Location = New System.Drawing.Point(0, 518)
        Me.PanBtn.Name = "PanBtn"
        Me.PanBtn.Padding = New System.Windows.Forms.Padding(0, 5, 6, 6)
        Me.PanBtn.Size = New System.Drawing.Size(858, 45)
        Me.PanBtn.TabIndex = 1
        '
        'BtnAdd
        '
        Me.BtnAdd.AutoSize = True
        Me.BtnAdd.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnAdd.Location = New System.Drawing.Point(391, 5)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(87, 34)
        Me.BtnAdd.TabIndex = 0
        Me.BtnAdd.Text = "&A 保存为新品"
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'BtnChg
        '
        Me.BtnChg.AutoSize = True
        Me.BtnChg.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnChg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnChg.Location = New System.Drawing.Point(478, 5)
        Me.BtnChg.Name = "BtnChg"
        Me.BtnChg.Size = New System.Drawing.Size(75, 34)
        Me.BtnChg.TabIndex = 1
        Me.BtnChg.Text = "&S 保存更改"
        Me.BtnChg.UseVisualStyleBackColor = True
        '
        'BtnDel
        '
        Me.BtnDel.AutoSize = True
        Me.BtnDel.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnDel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDel.Location = New System.Drawing.Point(553, 5)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(56, 34)
        Me.BtnDel.TabIndex = 2
        Me.BtnDel.Text = "&D 删除"
        Me.BtnDel.UseVisualStyleBackColor = True
        '
        'BtnCls
        '
        Me.BtnCls.AutoSize = True
        Me.BtnCls.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnCls.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCls.Location = New System.Drawing.Point(609, 5)
        Me.BtnCls.Name = "BtnCls"
        Me.BtnCls.Size = New System.Drawing.Size(75, 34)
        Me.BtnCls.TabIndex = 3
        Me.BtnCls.Text = "&C 清空内容"
        Me.BtnCls.UseVisualStyleBackColor = True
        '
        'BtnHelp
        '
        Me.BtnHelp.AutoSize = True
        Me.BtnHelp.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnHelp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnHelp.Location = New System.Drawing.Point(684, 5)
        Me.BtnHelp.Name = "BtnHelp"
        Me.BtnHelp.Size = New System.Drawing.Size(56, 34)
        Me.BtnHelp.TabIndex = 4
        Me.BtnHelp.Text = "&H 帮助"
        Me.BtnHelp.UseVisualStyleBackColor = True
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(796, 5)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(56, 34)
        Me.Btnclose.TabIndex = 5
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Save_xx_ToolStripMenuItem, Me.光标模式更改零售价方式ToolStripMenuItem, Me.ToolStripMenuItem1, Me.点击获取商品新的编号ToolStripMenuItem, Me.当商品名称为空时选择类别自动生成新的商品编号ToolStripMenuItem, Me.bh_Add_1_ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(365, 120)
        '
        'Save_xx_ToolStripMenuItem
        '
        Me.Save_xx_ToolStripMenuItem.Name = "Save_xx_ToolStripMenuItem"
        Me.Save_xx_ToolStripMenuItem.Size = New System.Drawing.Size(364, 22)
        Me.Save_xx_ToolStripMenuItem.Text = "商品保存后，保留界面内容"
        '
        '光标模式更改零售价方式ToolStripMenuItem
        '
        Me.光标模式更改零售价方式ToolStripMenuItem.Name = "光标模式更改零售价方式ToolStripMenuItem"
        Me.光标模式更改零售价方式ToolStripMenuItem.Size = New System.Drawing.Size(364, 22)
        Me.光标模式更改零售价方式ToolStripMenuItem.Text = "光标模式:更改零售价方式"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(361, 6)
        '
        '点击获取商品新的编号ToolStripMenuItem
        '
        Me.点击获取商品新的编号ToolStripMenuItem.Name = "点击获取商品新的编号ToolStripMenuItem"
        Me.点击获取商品新的编号ToolStripMenuItem.Size = New System.Drawing.Size(364, 22)
        Me.点击获取商品新的编号ToolStripMenuItem.Text = "点击:获取商品新的编号"
        '
        '当商品名称为空时选择类别自动生成新的商品编号ToolStripMenuItem
        '
        Me.当商品名称为空时选择类别自动生成新的商品编号ToolStripMenuItem.Name = "当商品名称为空时选择类别自动生成新的商品编号ToolStripMenuItem"
        Me.当商品名称为空时选择类别自动生成新的商品编号ToolStripMenuItem.Size = New System.Drawing.Size(364, 22)
        Me.当商品名称为空时选择类别自动生成新的商品编号ToolStripMenuItem.Text = "当商品名称为空时，选择类别，自动生成新的商品编号"
        '
        'bh_Add_1_ToolStripMenuItem
        '
        Me.bh_Add_1_ToolStripMenuItem.Name = "bh_Add_1_ToolStripMenuItem"
        Me.bh_Add_1_ToolStripMenuItem.Size = New System.Drawing.Size(364, 22)
        Me.bh_Add_1_ToolStripMenuItem.Text = "商品保存后，商品编号自动递加1"
        '
        'Timelivdog
        '
        Me.Timelivdog.Enabled = True
        Me.Timelivdog.Interval = 300000
        '
        'FrmDOC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btnclose
        Me.ClientSize = New System.Drawing.Size(858, 563)
        Me.Controls.Add(Me.PanLeft)
        Me.Controls.Add(Me.Paninfo)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.PanBtn)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmDOC"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "商品档案"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.PanLeft.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DGVfzb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabSP.ResumeLayout(False)
        Me.TabPage_yscm_zjm.ResumeLayout(False)
        CType(Me.DGVyscmzjm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.TabPage_kc.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.DgvYsCm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.TabPage_info.ResumeLayout(False)
        Me.TabPage_info.PerformLayout()
        Me.TabPage_pic.ResumeLayout(False)
        Me.TabPage_pic.PerformLayout()
        CType(Me.picsp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_fdjgb.ResumeLayout(False)
        CType(Me.DGVStoreNamejg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.TabPage_khjg.ResumeLayout(False)
        CType(Me.DGVkhjg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.TabPage_gysjg.ResumeLayout(False)
        CType(Me.DGVgysjg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.TabPage_hylbzk.ResumeLayout(False)
        CType(Me.DGVhylbzk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.TabPage_spjj.ResumeLayout(False)
        Me.Paninfo.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.PanBtn.ResumeLayout(False)
        Me.PanBtn.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
