Partial Class frmselect_ys_cm_sl_dj_zk
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Btnok = New System.Windows.Forms.Button()
        Me.btnSet_sp_find = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.从txt文件导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.从Excel文件导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.从进货单导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.从批发单导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.从盘点单导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.从报损单导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.从报溢单导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.从转仓单导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.从调拨单导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.按条件筛选导入商品ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.添加新商品档案ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.查看商品ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.删除商品ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LineAddNewspToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.商品录入时的筛选设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Line单价取值ToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.单价取值ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.零售价ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.批发价ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.进货价ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.最后进货价ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.会员价ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.吊牌价ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.按客户信息中设定的定价方式ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.优先使用记忆的上次进货单价ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Line折扣ToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.折扣ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.折扣要求录入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.折扣不录入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Line商品备注ToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.商品备注ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品备注要求录入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品备注不录入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanZk = New System.Windows.Forms.Panel()
        Me.txtzk = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Pandj = New System.Windows.Forms.Panel()
        Me.lbje = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtdj = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panbz = New System.Windows.Forms.Panel()
        Me.txtbz = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panbh = New System.Windows.Forms.Panel()
        Me.Txtspbh = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbreadme_select = New System.Windows.Forms.Label()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.btndisp_kcsl = New System.Windows.Forms.Button()
        Me.btnTableSet = New System.Windows.Forms.Button()
        Me.lbreadme_sp = New System.Windows.Forms.Label()
        Me.Pansp = New System.Windows.Forms.Panel()
        Me.Txtcbj = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cmbhjh = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Chktjsp_flag = New System.Windows.Forms.CheckBox()
        Me.Chkfdsp_flag = New System.Windows.Forms.CheckBox()
        Me.Chkjfsp_flag = New System.Windows.Forms.CheckBox()
        Me.Txtfdl = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Txtzdlszk = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Txtlszk = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Txtdpj = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Txtjhj = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Txtpfj = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Txthyj = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Txtlsj = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbjj = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtTxm = New System.Windows.Forms.TextBox()
        Me.cmbpp = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.CmbDw = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Cmbcd = New System.Windows.Forms.ComboBox()
        Me.BtnLb_GEt = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CmbLb = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Txtspmc = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbcmz = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Pancmz = New System.Windows.Forms.Panel()
        Me.btnsetcmz = New System.Windows.Forms.Button()
        Me.btnsetysz = New System.Windows.Forms.Button()
        Me.cmbysz = New System.Windows.Forms.ComboBox()
        Me.dgvyscm = New WindowsApplication1.ClassmeYsCm()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.PanZk.SuspendLayout()
        Me.Pandj.SuspendLayout()
        Me.Panbz.SuspendLayout()
        Me.Panbh.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Pansp.SuspendLayout()
        Me.Pancmz.SuspendLayout()
        CType(Me.dgvyscm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 17)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "F1 商品编号:"
        '
        'Btnok
        '
        Me.Btnok.AutoSize = True
        Me.Btnok.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btnok.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btnok.Location = New System.Drawing.Point(514, 4)
        Me.Btnok.Name = "Btnok"
        Me.Btnok.Size = New System.Drawing.Size(83, 50)
        Me.Btnok.TabIndex = 0
        Me.Btnok.Text = "F5 确认"
        Me.Btnok.UseVisualStyleBackColor = True
        '
        'btnSet_sp_find
        '
        Me.btnSet_sp_find.AutoSize = True
        Me.btnSet_sp_find.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnSet_sp_find.Font = New System.Drawing.Font("宋体", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnSet_sp_find.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSet_sp_find.Location = New System.Drawing.Point(158, 4)
        Me.btnSet_sp_find.Name = "btnSet_sp_find"
        Me.btnSet_sp_find.Size = New System.Drawing.Size(25, 50)
        Me.btnSet_sp_find.TabIndex = 5
        Me.btnSet_sp_find.Text = "▼"
        Me.btnSet_sp_find.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.导入ToolStripMenuItem, Me.ToolStripMenuItem1, Me.添加新商品档案ToolStripMenuItem, Me.查看商品ToolStripMenuItem, Me.删除商品ToolStripMenuItem, Me.LineAddNewspToolStripMenuItem, Me.商品录入时的筛选设置ToolStripMenuItem, Me.Line单价取值ToolStripMenuItem, Me.单价取值ToolStripMenuItem, Me.Line折扣ToolStripMenuItem, Me.折扣ToolStripMenuItem, Me.Line商品备注ToolStripMenuItem, Me.商品备注ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(185, 210)
        '
        '导入ToolStripMenuItem
        '
        Me.导入ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.从txt文件导入ToolStripMenuItem, Me.从Excel文件导入ToolStripMenuItem, Me.ToolStripMenuItem2, Me.从进货单导入ToolStripMenuItem, Me.从批发单导入ToolStripMenuItem, Me.从盘点单导入ToolStripMenuItem, Me.从报损单导入ToolStripMenuItem, Me.从报溢单导入ToolStripMenuItem, Me.从转仓单导入ToolStripMenuItem, Me.从调拨单导入ToolStripMenuItem, Me.ToolStripMenuItem4, Me.按条件筛选导入商品ToolStripMenuItem})
        Me.导入ToolStripMenuItem.Name = "导入ToolStripMenuItem"
        Me.导入ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.导入ToolStripMenuItem.Text = "导入"
        '
        '从txt文件导入ToolStripMenuItem
        '
        Me.从txt文件导入ToolStripMenuItem.Name = "从txt文件导入ToolStripMenuItem"
        Me.从txt文件导入ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.从txt文件导入ToolStripMenuItem.Text = "从txt文件导入"
        '
        '从Excel文件导入ToolStripMenuItem
        '
        Me.从Excel文件导入ToolStripMenuItem.Name = "从Excel文件导入ToolStripMenuItem"
        Me.从Excel文件导入ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.从Excel文件导入ToolStripMenuItem.Text = "从Excel文件导入"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(181, 6)
        '
        '从进货单导入ToolStripMenuItem
        '
        Me.从进货单导入ToolStripMenuItem.Name = "从进货单导入ToolStripMenuItem"
        Me.从进货单导入ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.从进货单导入ToolStripMenuItem.Text = "从进货单导入"
        '
        '从批发单导入ToolStripMenuItem
        '
        Me.从批发单导入ToolStripMenuItem.Name = "从批发单导入ToolStripMenuItem"
        Me.从批发单导入ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.从批发单导入ToolStripMenuItem.Text = "从批发单导入"
        '
        '从盘点单导入ToolStripMenuItem
        '
        Me.从盘点单导入ToolStripMenuItem.Name = "从盘点单导入ToolStripMenuItem"
        Me.从盘点单导入ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.从盘点单导入ToolStripMenuItem.Text = "从盘点单导入"
        '
        '从报损单导入ToolStripMenuItem
        '
        Me.从报损单导入ToolStripMenuItem.Name = "从报损单导入ToolStripMenuItem"
        Me.从报损单导入ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.从报损单导入ToolStripMenuItem.Text = "从报损单导入"
        '
        '从报溢单导入ToolStripMenuItem
        '
        Me.从报溢单导入ToolStripMenuItem.Name = "从报溢单导入ToolStripMenuItem"
        Me.从报溢单导入ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.从报溢单导入ToolStripMenuItem.Text = "从报溢单导入"
        '
        '从转仓单导入ToolStripMenuItem
        '
        Me.从转仓单导入ToolStripMenuItem.Name = "从转仓单导入ToolStripMenuItem"
        Me.从转仓单导入ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.从转仓单导入ToolStripMenuItem.Text = "从转仓单导入"
        '
        '从调拨单导入ToolStripMenuItem
        '
        Me.从调拨单导入ToolStripMenuItem.Name = "从调拨单导入ToolStripMenuItem"
        Me.从调拨单导入ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.从调拨单导入ToolStripMenuItem.Text = "从调拨单导入"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(181, 6)
        '
        '按条件筛选导入商品ToolStripMenuItem
        '
        Me.按条件筛选导入商品ToolStripMenuItem.Name = "按条件筛选导入商品ToolStripMenuItem"
        Me.按条件筛选导入商品ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.按条件筛选导入商品ToolStripMenuItem.Text = "按条件筛选导入商品"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(181, 6)
        '
        '添加新商品档案ToolStripMenuItem
        '
        Me.添加新商品档案ToolStripMenuItem.Name = "添加新商品档案ToolStripMenuItem"
        Me.添加新商品档案ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.添加新商品档案ToolStripMenuItem.Text = "添加新商品档案"
        '
        '查看商品ToolStripMenuItem
        '
        Me.查看商品ToolStripMenuItem.Name = "查看商品ToolStripMenuItem"
        Me.查看商品ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.查看商品ToolStripMenuItem.Text = "查看商品"
        '
        '删除商品ToolStripMenuItem
        '
        Me.删除商品ToolStripMenuItem.Name = "删除商品ToolStripMenuItem"
        Me.删除商品ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.删除商品ToolStripMenuItem.Text = "删除商品"
        '
        'LineAddNewspToolStripMenuItem
        '
        Me.LineAddNewspToolStripMenuItem.Name = "LineAddNewspToolStripMenuItem"
        Me.LineAddNewspToolStripMenuItem.Size = New System.Drawing.Size(181, 6)
        '
        '商品录入时的筛选设置ToolStripMenuItem
        '
        Me.商品录入时的筛选设置ToolStripMenuItem.Name = "商品录入时的筛选设置ToolStripMenuItem"
        Me.商品录入时的筛选设置ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.商品录入时的筛选设置ToolStripMenuItem.Text = "设置商品的筛选条件"
        '
        'Line单价取值ToolStripMenuItem
        '
        Me.Line单价取值ToolStripMenuItem.Name = "Line单价取值ToolStripMenuItem"
        Me.Line单价取值ToolStripMenuItem.Size = New System.Drawing.Size(181, 6)
        '
        '单价取值ToolStripMenuItem
        '
        Me.单价取值ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.零售价ToolStripMenuItem, Me.批发价ToolStripMenuItem, Me.进货价ToolStripMenuItem, Me.最后进货价ToolStripMenuItem, Me.会员价ToolStripMenuItem, Me.吊牌价ToolStripMenuItem, Me.按客户信息中设定的定价方式ToolStripMenuItem, Me.优先使用记忆的上次进货单价ToolStripMenuItem})
        Me.单价取值ToolStripMenuItem.Name = "单价取值ToolStripMenuItem"
        Me.单价取值ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.单价取值ToolStripMenuItem.Text = "单价取值"
        '
        '零售价ToolStripMenuItem
        '
        Me.零售价ToolStripMenuItem.Name = "零售价ToolStripMenuItem"
        Me.零售价ToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.零售价ToolStripMenuItem.Text = "零售价"
        '
        '批发价ToolStripMenuItem
        '
        Me.批发价ToolStripMenuItem.Name = "批发价ToolStripMenuItem"
        Me.批发价ToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.批发价ToolStripMenuItem.Text = "批发价"
        '
        '进货价ToolStripMenuItem
        '
        Me.进货价ToolStripMenuItem.Name = "进货价ToolStripMenuItem"
        Me.进货价ToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.进货价ToolStripMenuItem.Text = "进货价"
        '
        '最后进货价ToolStripMenuItem
        '
        Me.最后进货价ToolStripMenuItem.Name = "最后进货价ToolStripMenuItem"
        Me.最后进货价ToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.最后进货价ToolStripMenuItem.Text = "最后进货价"
        '
        '会员价ToolStripMenuItem
        '
        Me.会员价ToolStripMenuItem.Name = "会员价ToolStripMenuItem"
        Me.会员价ToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.会员价ToolStripMenuItem.Text = "会员价"
        '
        '吊牌价ToolStripMenuItem
        '
        Me.吊牌价ToolStripMenuItem.Name = "吊牌价ToolStripMenuItem"
        Me.吊牌价ToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.吊牌价ToolStripMenuItem.Text = "吊牌价"
        '
        '按客户信息中设定的定价方式ToolStripMenuItem
        '
        Me.按客户信息中设定的定价方式ToolStripMenuItem.Name = "按客户信息中设定的定价方式ToolStripMenuItem"
        Me.按客户信息中设定的定价方式ToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.按客户信息中设定的定价方式ToolStripMenuItem.Text = "按客户信息中设定的定价方式"
        '
        '优先使用记忆的上次进货单价ToolStripMenuItem
        '
        Me.优先使用记忆的上次进货单价ToolStripMenuItem.Name = "优先使用记忆的上次进货单价ToolStripMenuItem"
        Me.优先使用记忆的上次进货单价ToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.优先使用记忆的上次进货单价ToolStripMenuItem.Text = "优先使用记忆的上次进货单价"
        '
        'Line折扣ToolStripMenuItem
        '
        Me.Line折扣ToolStripMenuItem.Name = "Line折扣ToolStripMenuItem"
        Me.Line折扣ToolStripMenuItem.Size = New System.Drawing.Size(181, 6)
        '
        '折扣ToolStripMenuItem
        '
        Me.折扣ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.折扣要求录入ToolStripMenuItem, Me.折扣不录入ToolStripMenuItem})
        Me.折扣ToolStripMenuItem.Name = "折扣ToolStripMenuItem"
        Me.折扣ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.折扣ToolStripMenuItem.Text = "折扣"
        '
        '折扣要求录入ToolStripMenuItem
        '
        Me.折扣要求录入ToolStripMenuItem.Name = "折扣要求录入ToolStripMenuItem"
        Me.折扣要求录入ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.折扣要求录入ToolStripMenuItem.Text = "要求录入"
        '
        '折扣不录入ToolStripMenuItem
        '
        Me.折扣不录入ToolStripMenuItem.Name = "折扣不录入ToolStripMenuItem"
        Me.折扣不录入ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.折扣不录入ToolStripMenuItem.Text = "不录入"
        '
        'Line商品备注ToolStripMenuItem
        '
        Me.Line商品备注ToolStripMenuItem.Name = "Line商品备注ToolStripMenuItem"
        Me.Line商品备注ToolStripMenuItem.Size = New System.Drawing.Size(181, 6)
        '
        '商品备注ToolStripMenuItem
        '
        Me.商品备注ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.商品备注要求录入ToolStripMenuItem, Me.商品备注不录入ToolStripMenuItem})
        Me.商品备注ToolStripMenuItem.Name = "商品备注ToolStripMenuItem"
        Me.商品备注ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.商品备注ToolStripMenuItem.Text = "商品备注"
        '
        '商品备注要求录入ToolStripMenuItem
        '
        Me.商品备注要求录入ToolStripMenuItem.Name = "商品备注要求录入ToolStripMenuItem"
        Me.商品备注要求录入ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.商品备注要求录入ToolStripMenuItem.Text = "要求录入"
        '
        '商品备注不录入ToolStripMenuItem
        '
        Me.商品备注不录入ToolStripMenuItem.Name = "商品备注不录入ToolStripMenuItem"
        Me.商品备注不录入ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.商品备注不录入ToolStripMenuItem.Text = "不录入"
        '
        'PanZk
        '
        Me.PanZk.BackColor = System.Drawing.Color.Transparent
        Me.PanZk.Controls.Add(Me.txtzk)
        Me.PanZk.Controls.Add(Me.Label5)
        Me.PanZk.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanZk.Location = New System.Drawing.Point(0, 442)
        Me.PanZk.Name = "PanZk"
        Me.PanZk.Size = New System.Drawing.Size(686, 32)
        Me.PanZk.TabIndex = 3
        '
        'txtzk
        '
        Me.txtzk.Location = New System.Drawing.Point(74, 6)
        Me.txtzk.Name = "txtzk"
        Me.txtzk.Size = New System.Drawing.Size(66, 21)
        Me.txtzk.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(27, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 12)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "折扣:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Pandj
        '
        Me.Pandj.BackColor = System.Drawing.Color.Transparent
        Me.Pandj.Controls.Add(Me.lbje)
        Me.Pandj.Controls.Add(Me.Label2)
        Me.Pandj.Controls.Add(Me.txtdj)
        Me.Pandj.Controls.Add(Me.Label3)
        Me.Pandj.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Pandj.Location = New System.Drawing.Point(0, 398)
        Me.Pandj.Name = "Pandj"
        Me.Pandj.Size = New System.Drawing.Size(686, 44)
        Me.Pandj.TabIndex = 2
        '
        'lbje
        '
        Me.lbje.AutoSize = True
        Me.lbje.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbje.Location = New System.Drawing.Point(224, 25)
        Me.lbje.Name = "lbje"
        Me.lbje.Size = New System.Drawing.Size(33, 12)
        Me.lbje.TabIndex = 20
        Me.lbje.Text = "0.00"
        Me.lbje.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(184, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 12)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "金额:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtdj
        '
        Me.txtdj.Location = New System.Drawing.Point(74, 16)
        Me.txtdj.Name = "txtdj"
        Me.txtdj.Size = New System.Drawing.Size(66, 21)
        Me.txtdj.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 12)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "F3 单价:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panbz
        '
        Me.Panbz.BackColor = System.Drawing.Color.Transparent
        Me.Panbz.Controls.Add(Me.txtbz)
        Me.Panbz.Controls.Add(Me.Label7)
        Me.Panbz.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panbz.Location = New System.Drawing.Point(0, 474)
        Me.Panbz.Name = "Panbz"
        Me.Panbz.Size = New System.Drawing.Size(686, 32)
        Me.Panbz.TabIndex = 4
        '
        'txtbz
        '
        Me.txtbz.BackColor = System.Drawing.SystemColors.Window
        Me.txtbz.Location = New System.Drawing.Point(74, 6)
        Me.txtbz.Name = "txtbz"
        Me.txtbz.Size = New System.Drawing.Size(121, 21)
        Me.txtbz.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(27, 14)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 12)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "备注:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panbh
        '
        Me.Panbh.Controls.Add(Me.Txtspbh)
        Me.Panbh.Controls.Add(Me.Label1)
        Me.Panbh.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panbh.Location = New System.Drawing.Point(0, 0)
        Me.Panbh.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panbh.Name = "Panbh"
        Me.Panbh.Size = New System.Drawing.Size(686, 36)
        Me.Panbh.TabIndex = 0
        '
        'Txtspbh
        '
        Me.Txtspbh.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Txtspbh.Location = New System.Drawing.Point(105, 10)
        Me.Txtspbh.Name = "Txtspbh"
        Me.Txtspbh.ReadOnly = True
        Me.Txtspbh.Size = New System.Drawing.Size(208, 21)
        Me.Txtspbh.TabIndex = 2
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.Btnok)
        Me.Panel2.Controls.Add(Me.btnSet_sp_find)
        Me.Panel2.Controls.Add(Me.btnclose)
        Me.Panel2.Controls.Add(Me.btndisp_kcsl)
        Me.Panel2.Controls.Add(Me.btnTableSet)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 506)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(2, 4, 4, 4)
        Me.Panel2.Size = New System.Drawing.Size(686, 58)
        Me.Panel2.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbreadme_select)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(183, 4)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(331, 50)
        Me.Panel1.TabIndex = 677
        '
        'lbreadme_select
        '
        Me.lbreadme_select.AutoSize = True
        Me.lbreadme_select.ForeColor = System.Drawing.Color.Blue
        Me.lbreadme_select.Location = New System.Drawing.Point(10, 7)
        Me.lbreadme_select.Name = "lbreadme_select"
        Me.lbreadme_select.Size = New System.Drawing.Size(197, 36)
        Me.lbreadme_select.TabIndex = 676
        Me.lbreadme_select.Text = "选择方法:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1、键盘上下左右方向键选中,敲回车" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2、鼠标双击选中的表格单元格"
        '
        'btnclose
        '
        Me.btnclose.AutoSize = True
        Me.btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnclose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnclose.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnclose.Location = New System.Drawing.Point(597, 4)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(85, 50)
        Me.btnclose.TabIndex = 1
        Me.btnclose.Text = "Esc 取消"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'btndisp_kcsl
        '
        Me.btndisp_kcsl.AutoSize = True
        Me.btndisp_kcsl.Dock = System.Windows.Forms.DockStyle.Left
        Me.btndisp_kcsl.Location = New System.Drawing.Point(77, 4)
        Me.btndisp_kcsl.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btndisp_kcsl.Name = "btndisp_kcsl"
        Me.btndisp_kcsl.Size = New System.Drawing.Size(81, 50)
        Me.btndisp_kcsl.TabIndex = 4
        Me.btndisp_kcsl.Text = "显示库存 F8"
        Me.btndisp_kcsl.UseVisualStyleBackColor = True
        '
        'btnTableSet
        '
        Me.btnTableSet.AutoSize = True
        Me.btnTableSet.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnTableSet.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnTableSet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTableSet.Location = New System.Drawing.Point(2, 4)
        Me.btnTableSet.Name = "btnTableSet"
        Me.btnTableSet.Size = New System.Drawing.Size(75, 50)
        Me.btnTableSet.TabIndex = 678
        Me.btnTableSet.Text = "表格设置▼"
        Me.btnTableSet.UseVisualStyleBackColor = True
        '
        'lbreadme_sp
        '
        Me.lbreadme_sp.AutoSize = True
        Me.lbreadme_sp.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbreadme_sp.ForeColor = System.Drawing.Color.Blue
        Me.lbreadme_sp.Location = New System.Drawing.Point(340, 147)
        Me.lbreadme_sp.Name = "lbreadme_sp"
        Me.lbreadme_sp.Size = New System.Drawing.Size(148, 12)
        Me.lbreadme_sp.TabIndex = 677
        Me.lbreadme_sp.Text = "不存在的商品会自动新增"
        '
        'Pansp
        '
        Me.Pansp.Controls.Add(Me.lbreadme_sp)
        Me.Pansp.Controls.Add(Me.Txtcbj)
        Me.Pansp.Controls.Add(Me.Label35)
        Me.Pansp.Controls.Add(Me.cmbhjh)
        Me.Pansp.Controls.Add(Me.Label15)
        Me.Pansp.Controls.Add(Me.Chktjsp_flag)
        Me.Pansp.Controls.Add(Me.Chkfdsp_flag)
        Me.Pansp.Controls.Add(Me.Chkjfsp_flag)
        Me.Pansp.Controls.Add(Me.Txtfdl)
        Me.Pansp.Controls.Add(Me.Label28)
        Me.Pansp.Controls.Add(Me.Txtzdlszk)
        Me.Pansp.Controls.Add(Me.Label30)
        Me.Pansp.Controls.Add(Me.Txtlszk)
        Me.Pansp.Controls.Add(Me.Label32)
        Me.Pansp.Controls.Add(Me.Txtdpj)
        Me.Pansp.Controls.Add(Me.Label20)
        Me.Pansp.Controls.Add(Me.Txtjhj)
        Me.Pansp.Controls.Add(Me.Label22)
        Me.Pansp.Controls.Add(Me.Txtpfj)
        Me.Pansp.Controls.Add(Me.Label16)
        Me.Pansp.Controls.Add(Me.Txthyj)
        Me.Pansp.Controls.Add(Me.Label13)
        Me.Pansp.Controls.Add(Me.Txtlsj)
        Me.Pansp.Controls.Add(Me.Label14)
        Me.Pansp.Controls.Add(Me.cmbjj)
        Me.Pansp.Controls.Add(Me.Label4)
        Me.Pansp.Controls.Add(Me.Label10)
        Me.Pansp.Controls.Add(Me.TxtTxm)
        Me.Pansp.Controls.Add(Me.cmbpp)
        Me.Pansp.Controls.Add(Me.Label23)
        Me.Pansp.Controls.Add(Me.CmbDw)
        Me.Pansp.Controls.Add(Me.Label11)
        Me.Pansp.Controls.Add(Me.Cmbcd)
        Me.Pansp.Controls.Add(Me.BtnLb_GEt)
        Me.Pansp.Controls.Add(Me.Label8)
        Me.Pansp.Controls.Add(Me.CmbLb)
        Me.Pansp.Controls.Add(Me.Label9)
        Me.Pansp.Controls.Add(Me.Txtspmc)
        Me.Pansp.Controls.Add(Me.Label12)
        Me.Pansp.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pansp.Location = New System.Drawing.Point(0, 36)
        Me.Pansp.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Pansp.Name = "Pansp"
        Me.Pansp.Size = New System.Drawing.Size(686, 164)
        Me.Pansp.TabIndex = 0
        '
        'Txtcbj
        '
        Me.Txtcbj.Location = New System.Drawing.Point(404, 114)
        Me.Txtcbj.Name = "Txtcbj"
        Me.Txtcbj.Size = New System.Drawing.Size(71, 21)
        Me.Txtcbj.TabIndex = 13
        Me.Txtcbj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(340, 122)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(59, 12)
        Me.Label35.TabIndex = 675
        Me.Label35.Text = "成本单价:"
        '
        'cmbhjh
        '
        Me.cmbhjh.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbhjh.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbhjh.FormattingEnabled = True
        Me.cmbhjh.Location = New System.Drawing.Point(88, 140)
        Me.cmbhjh.Name = "cmbhjh"
        Me.cmbhjh.Size = New System.Drawing.Size(76, 20)
        Me.cmbhjh.TabIndex = 6
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(46, 146)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 12)
        Me.Label15.TabIndex = 673
        Me.Label15.Text = "货架:"
        '
        'Chktjsp_flag
        '
        Me.Chktjsp_flag.AutoSize = True
        Me.Chktjsp_flag.Location = New System.Drawing.Point(554, 147)
        Me.Chktjsp_flag.Name = "Chktjsp_flag"
        Me.Chktjsp_flag.Size = New System.Drawing.Size(72, 16)
        Me.Chktjsp_flag.TabIndex = 20
        Me.Chktjsp_flag.Text = "特价商品"
        Me.Chktjsp_flag.UseVisualStyleBackColor = True
        '
        'Chkfdsp_flag
        '
        Me.Chkfdsp_flag.AutoSize = True
        Me.Chkfdsp_flag.Location = New System.Drawing.Point(554, 112)
        Me.Chkfdsp_flag.Name = "Chkfdsp_flag"
        Me.Chkfdsp_flag.Size = New System.Drawing.Size(72, 16)
        Me.Chkfdsp_flag.TabIndex = 18
        Me.Chkfdsp_flag.Text = "返点商品"
        Me.Chkfdsp_flag.UseVisualStyleBackColor = True
        '
        'Chkjfsp_flag
        '
        Me.Chkjfsp_flag.AutoSize = True
        Me.Chkjfsp_flag.Location = New System.Drawing.Point(554, 130)
        Me.Chkjfsp_flag.Name = "Chkjfsp_flag"
        Me.Chkjfsp_flag.Size = New System.Drawing.Size(72, 16)
        Me.Chkjfsp_flag.TabIndex = 19
        Me.Chkjfsp_flag.Text = "积分商品"
        Me.Chkjfsp_flag.UseVisualStyleBackColor = True
        '
        'Txtfdl
        '
        Me.Txtfdl.Location = New System.Drawing.Point(554, 87)
        Me.Txtfdl.Name = "Txtfdl"
        Me.Txtfdl.Size = New System.Drawing.Size(76, 21)
        Me.Txtfdl.TabIndex = 17
        Me.Txtfdl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(502, 94)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(47, 12)
        Me.Label28.TabIndex = 668
        Me.Label28.Text = "返点率:"
        '
        'Txtzdlszk
        '
        Me.Txtzdlszk.Location = New System.Drawing.Point(554, 61)
        Me.Txtzdlszk.Name = "Txtzdlszk"
        Me.Txtzdlszk.Size = New System.Drawing.Size(76, 21)
        Me.Txtzdlszk.TabIndex = 16
        Me.Txtzdlszk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(490, 67)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(59, 12)
        Me.Label30.TabIndex = 667
        Me.Label30.Text = "最低折扣:"
        '
        'Txtlszk
        '
        Me.Txtlszk.Location = New System.Drawing.Point(404, 61)
        Me.Txtlszk.Name = "Txtlszk"
        Me.Txtlszk.Size = New System.Drawing.Size(71, 21)
        Me.Txtlszk.TabIndex = 11
        Me.Txtlszk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(340, 68)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(59, 12)
        Me.Label32.TabIndex = 666
        Me.Label32.Text = "零售折扣:"
        '
        'Txtdpj
        '
        Me.Txtdpj.Location = New System.Drawing.Point(404, 8)
        Me.Txtdpj.Name = "Txtdpj"
        Me.Txtdpj.Size = New System.Drawing.Size(71, 21)
        Me.Txtdpj.TabIndex = 9
        Me.Txtdpj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(352, 17)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(47, 12)
        Me.Label20.TabIndex = 665
        Me.Label20.Text = "吊牌价:"
        '
        'Txtjhj
        '
        Me.Txtjhj.Location = New System.Drawing.Point(554, 34)
        Me.Txtjhj.Name = "Txtjhj"
        Me.Txtjhj.Size = New System.Drawing.Size(76, 21)
        Me.Txtjhj.TabIndex = 15
        Me.Txtjhj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(502, 42)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(47, 12)
        Me.Label22.TabIndex = 664
        Me.Label22.Text = "进货价:"
        '
        'Txtpfj
        '
        Me.Txtpfj.Location = New System.Drawing.Point(554, 8)
        Me.Txtpfj.Name = "Txtpfj"
        Me.Txtpfj.Size = New System.Drawing.Size(76, 21)
        Me.Txtpfj.TabIndex = 14
        Me.Txtpfj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(502, 17)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(47, 12)
        Me.Label16.TabIndex = 663
        Me.Label16.Text = "批发价:"
        '
        'Txthyj
        '
        Me.Txthyj.Location = New System.Drawing.Point(404, 87)
        Me.Txthyj.Name = "Txthyj"
        Me.Txthyj.Size = New System.Drawing.Size(71, 21)
        Me.Txthyj.TabIndex = 12
        Me.Txthyj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(352, 95)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 12)
        Me.Label13.TabIndex = 662
        Me.Label13.Text = "会员价:"
        '
        'Txtlsj
        '
        Me.Txtlsj.Location = New System.Drawing.Point(404, 34)
        Me.Txtlsj.Name = "Txtlsj"
        Me.Txtlsj.Size = New System.Drawing.Size(71, 21)
        Me.Txtlsj.TabIndex = 10
        Me.Txtlsj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(352, 43)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(47, 12)
        Me.Label14.TabIndex = 658
        Me.Label14.Text = "零售价:"
        '
        'cmbjj
        '
        Me.cmbjj.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbjj.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbjj.FormattingEnabled = True
        Me.cmbjj.Location = New System.Drawing.Point(88, 114)
        Me.cmbjj.Name = "cmbjj"
        Me.cmbjj.Size = New System.Drawing.Size(76, 20)
        Me.cmbjj.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(46, 121)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 12)
        Me.Label4.TabIndex = 652
        Me.Label4.Text = "季节:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(16, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 12)
        Me.Label10.TabIndex = 642
        Me.Label10.Text = "F2 条形码:"
        '
        'TxtTxm
        '
        Me.TxtTxm.Location = New System.Drawing.Point(88, 8)
        Me.TxtTxm.Name = "TxtTxm"
        Me.TxtTxm.Size = New System.Drawing.Size(225, 21)
        Me.TxtTxm.TabIndex = 0
        '
        'cmbpp
        '
        Me.cmbpp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbpp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbpp.FormattingEnabled = True
        Me.cmbpp.Location = New System.Drawing.Point(237, 114)
        Me.cmbpp.Name = "cmbpp"
        Me.cmbpp.Size = New System.Drawing.Size(76, 20)
        Me.cmbpp.TabIndex = 8
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(197, 121)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(35, 12)
        Me.Label23.TabIndex = 650
        Me.Label23.Text = "品牌:"
        '
        'CmbDw
        '
        Me.CmbDw.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbDw.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbDw.FormattingEnabled = True
        Me.CmbDw.Location = New System.Drawing.Point(88, 89)
        Me.CmbDw.Name = "CmbDw"
        Me.CmbDw.Size = New System.Drawing.Size(76, 20)
        Me.CmbDw.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(40, 95)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 12)
        Me.Label11.TabIndex = 648
        Me.Label11.Text = "*单位:"
        '
        'Cmbcd
        '
        Me.Cmbcd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.Cmbcd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Cmbcd.FormattingEnabled = True
        Me.Cmbcd.Location = New System.Drawing.Point(237, 89)
        Me.Cmbcd.Name = "Cmbcd"
        Me.Cmbcd.Size = New System.Drawing.Size(76, 20)
        Me.Cmbcd.TabIndex = 7
        '
        'BtnLb_GEt
        '
        Me.BtnLb_GEt.Image = Global.WindowsApplication1.My.Resources.Resources.放大镜
        Me.BtnLb_GEt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnLb_GEt.Location = New System.Drawing.Point(273, 62)
        Me.BtnLb_GEt.Name = "BtnLb_GEt"
        Me.BtnLb_GEt.Size = New System.Drawing.Size(39, 21)
        Me.BtnLb_GEt.TabIndex = 3
        Me.BtnLb_GEt.TabStop = False
        Me.BtnLb_GEt.Text = "F4"
        Me.BtnLb_GEt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnLb_GEt.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(197, 94)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 12)
        Me.Label8.TabIndex = 649
        Me.Label8.Text = "产地:"
        '
        'CmbLb
        '
        Me.CmbLb.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbLb.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbLb.FormattingEnabled = True
        Me.CmbLb.Location = New System.Drawing.Point(88, 63)
        Me.CmbLb.Name = "CmbLb"
        Me.CmbLb.Size = New System.Drawing.Size(176, 20)
        Me.CmbLb.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(17, 45)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 12)
        Me.Label9.TabIndex = 651
        Me.Label9.Text = "*商品名称:"
        '
        'Txtspmc
        '
        Me.Txtspmc.Location = New System.Drawing.Point(88, 36)
        Me.Txtspmc.Name = "Txtspmc"
        Me.Txtspmc.Size = New System.Drawing.Size(225, 21)
        Me.Txtspmc.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(17, 71)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 12)
        Me.Label12.TabIndex = 641
        Me.Label12.Text = "*商品类别:"
        '
        'cmbcmz
        '
        Me.cmbcmz.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbcmz.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbcmz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcmz.FormattingEnabled = True
        Me.cmbcmz.Location = New System.Drawing.Point(139, 11)
        Me.cmbcmz.Name = "cmbcmz"
        Me.cmbcmz.Size = New System.Drawing.Size(131, 20)
        Me.cmbcmz.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(129, 12)
        Me.Label6.TabIndex = 679
        Me.Label6.Text = "选择尺码组、颜色组:"
        '
        'Pancmz
        '
        Me.Pancmz.Controls.Add(Me.btnsetcmz)
        Me.Pancmz.Controls.Add(Me.btnsetysz)
        Me.Pancmz.Controls.Add(Me.cmbysz)
        Me.Pancmz.Controls.Add(Me.cmbcmz)
        Me.Pancmz.Controls.Add(Me.Label6)
        Me.Pancmz.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pancmz.Location = New System.Drawing.Point(0, 200)
        Me.Pancmz.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Pancmz.Name = "Pancmz"
        Me.Pancmz.Size = New System.Drawing.Size(686, 38)
        Me.Pancmz.TabIndex = 6
        Me.Pancmz.Visible = False
        '
        'btnsetcmz
        '
        Me.btnsetcmz.AutoSize = True
        Me.btnsetcmz.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsetcmz.Location = New System.Drawing.Point(415, 9)
        Me.btnsetcmz.Name = "btnsetcmz"
        Me.btnsetcmz.Size = New System.Drawing.Size(75, 22)
        Me.btnsetcmz.TabIndex = 2
        Me.btnsetcmz.Text = "定义尺码组"
        Me.btnsetcmz.UseVisualStyleBackColor = True
        '
        'btnsetysz
        '
        Me.btnsetysz.AutoSize = True
        Me.btnsetysz.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsetysz.Location = New System.Drawing.Point(493, 9)
        Me.btnsetysz.Name = "btnsetysz"
        Me.btnsetysz.Size = New System.Drawing.Size(75, 22)
        Me.btnsetysz.TabIndex = 3
        Me.btnsetysz.Text = "定义颜色组"
        Me.btnsetysz.UseVisualStyleBackColor = True
        '
        'cmbysz
        '
        Me.cmbysz.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbysz.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbysz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbysz.FormattingEnabled = True
        Me.cmbysz.Location = New System.Drawing.Point(274, 11)
        Me.cmbysz.Name = "cmbysz"
        Me.cmbysz.Size = New System.Drawing.Size(131, 20)
        Me.cmbysz.TabIndex = 1
        '
        'dgvyscm
        '
        Me.dgvyscm.AllowUserToAddRows = False
        Me.dgvyscm.AllowUserToDeleteRows = False
        Me.dgvyscm.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvyscm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvyscm.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvyscm.Location = New System.Drawing.Point(0, 238)
        Me.dgvyscm.Margin = New System.Windows.Forms.Padding(2)
        Me.dgvyscm.Name = "dgvyscm"
        Me.dgvyscm.RowTemplate.Height = 27
        Me.dgvyscm.Size = New System.Drawing.Size(686, 160)
        Me.dgvyscm.TabIndex = 1
        '
        'frmselect_ys_cm_sl_dj_zk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnclose
        Me.ClientSize = New System.Drawing.Size(686, 564)
        Me.Controls.Add(Me.dgvyscm)
        Me.Controls.Add(Me.Pancmz)
        Me.Controls.Add(Me.Pansp)
        Me.Controls.Add(Me.Pandj)
        Me.Controls.Add(Me.PanZk)
        Me.Controls.Add(Me.Panbh)
        Me.Controls.Add(Me.Panbz)
        Me.Controls.Add(Me.Panel2)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "frmselect_ys_cm_sl_dj_zk"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "录入"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.PanZk.ResumeLayout(False)
        Me.PanZk.PerformLayout()
        Me.Pandj.ResumeLayout(False)
        Me.Pandj.PerformLayout()
        Me.Panbz.ResumeLayout(False)
        Me.Panbz.PerformLayout()
        Me.Panbh.ResumeLayout(False)
        Me.Panbh.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Pansp.ResumeLayout(False)
        Me.Pansp.PerformLayout()
        Me.Pancmz.ResumeLayout(False)
        Me.Pancmz.PerformLayout()
        CType(Me.dgvyscm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
