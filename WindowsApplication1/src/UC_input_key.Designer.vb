Partial Class UC_input_key
    Inherits System.Windows.Forms.UserControl

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Pandj = New System.Windows.Forms.Panel()
        Me.txtdj = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ChkDefault_dj = New System.Windows.Forms.CheckBox()
        Me.退货数量超过可退数提醒ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.退货数量超过可退数ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.退货数量超过可退数不提醒ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Line退货数量超过可退数ToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.商品备注不录入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Line商品备注ToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.商品备注要求录入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品备注ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbhjh = New System.Windows.Forms.ComboBox()
        Me.Panbz = New System.Windows.Forms.Panel()
        Me.txtbz = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ChkDefault_bz = New System.Windows.Forms.CheckBox()
        Me.ChkDefault_hjh = New System.Windows.Forms.CheckBox()
        Me.Panbtn = New System.Windows.Forms.Panel()
        Me.btnSet_sp_find = New System.Windows.Forms.Button()
        Me.Btnok = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panhjh = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ChkDefault_zk = New System.Windows.Forms.CheckBox()
        Me.PanZk = New System.Windows.Forms.Panel()
        Me.txtzk = New System.Windows.Forms.TextBox()
        Me.货架号不录入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.货架号要求录入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.录入相同商品的处理方式ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.进行提示并选择处理方式ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.新增一行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.数量累加在相同商品上ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.用新录入的数量覆盖相同商品的数量ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.跳过相同的商品不添加商品ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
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
        Me.Line存放的货架号ToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.存放的货架号ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbthsl = New System.Windows.Forms.Label()
        Me.Pansp = New System.Windows.Forms.Panel()
        Me.lbspxx = New System.Windows.Forms.Label()
        Me.TxtSpbh = New System.Windows.Forms.TextBox()
        Me.BtnSelect_spbh = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Txtsl = New System.Windows.Forms.TextBox()
        Me.lbslname = New System.Windows.Forms.Label()
        Me.lbthsl_DispText = New System.Windows.Forms.Label()
        Me.ChkDefault_sl = New System.Windows.Forms.CheckBox()
        Me.Panrow1 = New System.Windows.Forms.Panel()
        Me.Panthsl = New System.Windows.Forms.Panel()
        Me.Pansl = New System.Windows.Forms.Panel()
        Me.PanKhao = New System.Windows.Forms.Panel()
        Me.txtkhao = New System.Windows.Forms.TextBox()
        Me.BtnSelect_Khao = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Paninputmode = New System.Windows.Forms.Panel()
        Me.btnmode_khao = New System.Windows.Forms.Button()
        Me.btnmode_simp = New System.Windows.Forms.Button()
        Me.Panrow2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Pandj.SuspendLayout()
        Me.Panbz.SuspendLayout()
        Me.Panbtn.SuspendLayout()
        Me.Panhjh.SuspendLayout()
        Me.PanZk.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Pansp.SuspendLayout()
        Me.Panrow1.SuspendLayout()
        Me.Panthsl.SuspendLayout()
        Me.Pansl.SuspendLayout()
        Me.PanKhao.SuspendLayout()
        Me.Paninputmode.SuspendLayout()
        Me.Panrow2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pandj
        '
        Me.Pandj.BackColor = System.Drawing.Color.Transparent
        Me.Pandj.Controls.Add(Me.txtdj)
        Me.Pandj.Controls.Add(Me.Label2)
        Me.Pandj.Dock = System.Windows.Forms.DockStyle.Left
        Me.Pandj.Location = New System.Drawing.Point(1018, 0)
        Me.Pandj.Margin = New System.Windows.Forms.Padding(4)
        Me.Pandj.Name = "Pandj"
        Me.Pandj.Size = New System.Drawing.Size(161, 58)
        Me.Pandj.TabIndex = 676
        '
        'txtdj
        '
        Me.txtdj.Location = New System.Drawing.Point(59, 10)
        Me.txtdj.Margin = New System.Windows.Forms.Padding(4)
        Me.txtdj.Name = "txtdj"
        Me.txtdj.Size = New System.Drawing.Size(87, 25)
        Me.txtdj.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 20)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 15)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "单价:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ChkDefault_dj
        '
        Me.ChkDefault_dj.AutoSize = True
        Me.ChkDefault_dj.Location = New System.Drawing.Point(1100, 6)
        Me.ChkDefault_dj.Margin = New System.Windows.Forms.Padding(4)
        Me.ChkDefault_dj.Name = "ChkDefault_dj"
        Me.ChkDefault_dj.Size = New System.Drawing.Size(59, 19)
        Me.ChkDefault_dj.TabIndex = 1
        Me.ChkDefault_dj.Text = "锁定"
        Me.ChkDefault_dj.UseVisualStyleBackColor = True
        Me.ChkDefault_dj.Visible = False
        '
        '退货数量超过可退数提醒ToolStripMenuItem
        '
        Me.退货数量超过可退数提醒ToolStripMenuItem.Name = "退货数量超过可退数提醒ToolStripMenuItem"
        Me.退货数量超过可退数提醒ToolStripMenuItem.Size = New System.Drawing.Size(152, 24)
        Me.退货数量超过可退数提醒ToolStripMenuItem.Text = "提醒"
        '
        '退货数量超过可退数ToolStripMenuItem
        '
        Me.退货数量超过可退数ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.退货数量超过可退数提醒ToolStripMenuItem, Me.退货数量超过可退数不提醒ToolStripMenuItem})
        Me.退货数量超过可退数ToolStripMenuItem.Name = "退货数量超过可退数ToolStripMenuItem"
        Me.退货数量超过可退数ToolStripMenuItem.Size = New System.Drawing.Size(243, 24)
        Me.退货数量超过可退数ToolStripMenuItem.Text = "退货数量超过可退数"
        '
        '退货数量超过可退数不提醒ToolStripMenuItem
        '
        Me.退货数量超过可退数不提醒ToolStripMenuItem.Name = "退货数量超过可退数不提醒ToolStripMenuItem"
        Me.退货数量超过可退数不提醒ToolStripMenuItem.Size = New System.Drawing.Size(152, 24)
        Me.退货数量超过可退数不提醒ToolStripMenuItem.Text = "不提醒"
        '
        'Line退货数量超过可退数ToolStripMenuItem
        '
        Me.Line退货数量超过可退数ToolStripMenuItem.Name = "Line退货数量超过可退数ToolStripMenuItem"
        Me.Line退货数量超过可退数ToolStripMenuItem.Size = New System.Drawing.Size(240, 6)
        '
        '商品备注不录入ToolStripMenuItem
        '
        Me.商品备注不录入ToolStripMenuItem.Name = "商品备注不录入ToolStripMenuItem"
        Me.商品备注不录入ToolStripMenuItem.Size = New System.Drawing.Size(152, 24)
        Me.商品备注不录入ToolStripMenuItem.Text = "不录入"
        '
        'Line商品备注ToolStripMenuItem
        '
        Me.Line商品备注ToolStripMenuItem.Name = "Line商品备注ToolStripMenuItem"
        Me.Line商品备注ToolStripMenuItem.Size = New System.Drawing.Size(240, 6)
        '
        '商品备注要求录入ToolStripMenuItem
        '
        Me.商品备注要求录入ToolStripMenuItem.Name = "商品备注要求录入ToolStripMenuItem"
        Me.商品备注要求录入ToolStripMenuItem.Size = New System.Drawing.Size(152, 24)
        Me.商品备注要求录入ToolStripMenuItem.Text = "要求录入"
        '
        '商品备注ToolStripMenuItem
        '
        Me.商品备注ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.商品备注要求录入ToolStripMenuItem, Me.商品备注不录入ToolStripMenuItem})
        Me.商品备注ToolStripMenuItem.Name = "商品备注ToolStripMenuItem"
        Me.商品备注ToolStripMenuItem.Size = New System.Drawing.Size(243, 24)
        Me.商品备注ToolStripMenuItem.Text = "商品备注"
        '
        'cmbhjh
        '
        Me.cmbhjh.FormattingEnabled = True
        Me.cmbhjh.Location = New System.Drawing.Point(73, 4)
        Me.cmbhjh.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbhjh.Name = "cmbhjh"
        Me.cmbhjh.Size = New System.Drawing.Size(161, 23)
        Me.cmbhjh.TabIndex = 0
        '
        'Panbz
        '
        Me.Panbz.BackColor = System.Drawing.Color.Transparent
        Me.Panbz.Controls.Add(Me.txtbz)
        Me.Panbz.Controls.Add(Me.Label7)
        Me.Panbz.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panbz.Location = New System.Drawing.Point(348, 0)
        Me.Panbz.Margin = New System.Windows.Forms.Padding(4)
        Me.Panbz.Name = "Panbz"
        Me.Panbz.Size = New System.Drawing.Size(262, 32)
        Me.Panbz.TabIndex = 680
        '
        'txtbz
        '
        Me.txtbz.BackColor = System.Drawing.SystemColors.Window
        Me.txtbz.Location = New System.Drawing.Point(75, 3)
        Me.txtbz.Margin = New System.Windows.Forms.Padding(4)
        Me.txtbz.Name = "txtbz"
        Me.txtbz.Size = New System.Drawing.Size(160, 25)
        Me.txtbz.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(19, 13)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 15)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "备注:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ChkDefault_bz
        '
        Me.ChkDefault_bz.AutoSize = True
        Me.ChkDefault_bz.Location = New System.Drawing.Point(982, 31)
        Me.ChkDefault_bz.Margin = New System.Windows.Forms.Padding(4)
        Me.ChkDefault_bz.Name = "ChkDefault_bz"
        Me.ChkDefault_bz.Size = New System.Drawing.Size(59, 19)
        Me.ChkDefault_bz.TabIndex = 1
        Me.ChkDefault_bz.Text = "锁定"
        Me.ChkDefault_bz.UseVisualStyleBackColor = True
        Me.ChkDefault_bz.Visible = False
        '
        'ChkDefault_hjh
        '
        Me.ChkDefault_hjh.AutoSize = True
        Me.ChkDefault_hjh.Location = New System.Drawing.Point(1020, 4)
        Me.ChkDefault_hjh.Margin = New System.Windows.Forms.Padding(4)
        Me.ChkDefault_hjh.Name = "ChkDefault_hjh"
        Me.ChkDefault_hjh.Size = New System.Drawing.Size(59, 19)
        Me.ChkDefault_hjh.TabIndex = 1
        Me.ChkDefault_hjh.Text = "锁定"
        Me.ChkDefault_hjh.UseVisualStyleBackColor = True
        Me.ChkDefault_hjh.Visible = False
        '
        'Panbtn
        '
        Me.Panbtn.BackColor = System.Drawing.Color.Transparent
        Me.Panbtn.Controls.Add(Me.btnSet_sp_find)
        Me.Panbtn.Controls.Add(Me.Btnok)
        Me.Panbtn.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panbtn.Location = New System.Drawing.Point(1340, 0)
        Me.Panbtn.Margin = New System.Windows.Forms.Padding(4)
        Me.Panbtn.Name = "Panbtn"
        Me.Panbtn.Size = New System.Drawing.Size(120, 58)
        Me.Panbtn.TabIndex = 681
        '
        'btnSet_sp_find
        '
        Me.btnSet_sp_find.Font = New System.Drawing.Font("宋体", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnSet_sp_find.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSet_sp_find.Location = New System.Drawing.Point(84, 22)
        Me.btnSet_sp_find.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSet_sp_find.Name = "btnSet_sp_find"
        Me.btnSet_sp_find.Size = New System.Drawing.Size(25, 22)
        Me.btnSet_sp_find.TabIndex = 671
        Me.btnSet_sp_find.Text = "▼"
        Me.btnSet_sp_find.UseVisualStyleBackColor = True
        '
        'Btnok
        '
        Me.Btnok.AutoSize = True
        Me.Btnok.Location = New System.Drawing.Point(8, 5)
        Me.Btnok.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnok.Name = "Btnok"
        Me.Btnok.Size = New System.Drawing.Size(76, 39)
        Me.Btnok.TabIndex = 0
        Me.Btnok.Text = "&A 增加"
        Me.Btnok.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 12)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 15)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "货架号:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panhjh
        '
        Me.Panhjh.BackColor = System.Drawing.Color.Transparent
        Me.Panhjh.Controls.Add(Me.cmbhjh)
        Me.Panhjh.Controls.Add(Me.Label6)
        Me.Panhjh.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panhjh.Location = New System.Drawing.Point(100, 0)
        Me.Panhjh.Margin = New System.Windows.Forms.Padding(4)
        Me.Panhjh.Name = "Panhjh"
        Me.Panhjh.Size = New System.Drawing.Size(248, 32)
        Me.Panhjh.TabIndex = 679
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 20)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 15)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "折扣:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ChkDefault_zk
        '
        Me.ChkDefault_zk.AutoSize = True
        Me.ChkDefault_zk.Location = New System.Drawing.Point(837, 6)
        Me.ChkDefault_zk.Margin = New System.Windows.Forms.Padding(4)
        Me.ChkDefault_zk.Name = "ChkDefault_zk"
        Me.ChkDefault_zk.Size = New System.Drawing.Size(59, 19)
        Me.ChkDefault_zk.TabIndex = 1
        Me.ChkDefault_zk.Text = "锁定"
        Me.ChkDefault_zk.UseVisualStyleBackColor = True
        Me.ChkDefault_zk.Visible = False
        '
        'PanZk
        '
        Me.PanZk.BackColor = System.Drawing.Color.Transparent
        Me.PanZk.Controls.Add(Me.txtzk)
        Me.PanZk.Controls.Add(Me.Label5)
        Me.PanZk.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanZk.Location = New System.Drawing.Point(1179, 0)
        Me.PanZk.Margin = New System.Windows.Forms.Padding(4)
        Me.PanZk.Name = "PanZk"
        Me.PanZk.Size = New System.Drawing.Size(161, 58)
        Me.PanZk.TabIndex = 677
        '
        'txtzk
        '
        Me.txtzk.Location = New System.Drawing.Point(59, 10)
        Me.txtzk.Margin = New System.Windows.Forms.Padding(4)
        Me.txtzk.Name = "txtzk"
        Me.txtzk.Size = New System.Drawing.Size(76, 25)
        Me.txtzk.TabIndex = 0
        '
        '货架号不录入ToolStripMenuItem
        '
        Me.货架号不录入ToolStripMenuItem.Name = "货架号不录入ToolStripMenuItem"
        Me.货架号不录入ToolStripMenuItem.Size = New System.Drawing.Size(152, 24)
        Me.货架号不录入ToolStripMenuItem.Text = "不录入"
        '
        '货架号要求录入ToolStripMenuItem
        '
        Me.货架号要求录入ToolStripMenuItem.Name = "货架号要求录入ToolStripMenuItem"
        Me.货架号要求录入ToolStripMenuItem.Size = New System.Drawing.Size(152, 24)
        Me.货架号要求录入ToolStripMenuItem.Text = "要求录入"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.录入相同商品的处理方式ToolStripMenuItem, Me.ToolStripMenuItem3, Me.导入ToolStripMenuItem, Me.ToolStripMenuItem1, Me.添加新商品档案ToolStripMenuItem, Me.查看商品ToolStripMenuItem, Me.删除商品ToolStripMenuItem, Me.LineAddNewspToolStripMenuItem, Me.商品录入时的筛选设置ToolStripMenuItem, Me.Line单价取值ToolStripMenuItem, Me.单价取值ToolStripMenuItem, Me.Line折扣ToolStripMenuItem, Me.折扣ToolStripMenuItem, Me.Line存放的货架号ToolStripMenuItem, Me.存放的货架号ToolStripMenuItem, Me.Line退货数量超过可退数ToolStripMenuItem, Me.退货数量超过可退数ToolStripMenuItem, Me.Line商品备注ToolStripMenuItem, Me.商品备注ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(244, 316)
        '
        '录入相同商品的处理方式ToolStripMenuItem
        '
        Me.录入相同商品的处理方式ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.进行提示并选择处理方式ToolStripMenuItem, Me.新增一行ToolStripMenuItem, Me.数量累加在相同商品上ToolStripMenuItem, Me.用新录入的数量覆盖相同商品的数量ToolStripMenuItem, Me.跳过相同的商品不添加商品ToolStripMenuItem})
        Me.录入相同商品的处理方式ToolStripMenuItem.Name = "录入相同商品的处理方式ToolStripMenuItem"
        Me.录入相同商品的处理方式ToolStripMenuItem.Size = New System.Drawing.Size(243, 24)
        Me.录入相同商品的处理方式ToolStripMenuItem.Text = "录入相同商品的处理方式"
        '
        '进行提示并选择处理方式ToolStripMenuItem
        '
        Me.进行提示并选择处理方式ToolStripMenuItem.Name = "进行提示并选择处理方式ToolStripMenuItem"
        Me.进行提示并选择处理方式ToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.进行提示并选择处理方式ToolStripMenuItem.Text = "进行提示并选择处理方式"
        '
        '新增一行ToolStripMenuItem
        '
        Me.新增一行ToolStripMenuItem.Name = "新增一行ToolStripMenuItem"
        Me.新增一行ToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.新增一行ToolStripMenuItem.Text = "新增一行"
        '
        '数量累加在相同商品上ToolStripMenuItem
        '
        Me.数量累加在相同商品上ToolStripMenuItem.Name = "数量累加在相同商品上ToolStripMenuItem"
        Me.数量累加在相同商品上ToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.数量累加在相同商品上ToolStripMenuItem.Text = "数量累加在相同商品上"
        '
        '用新录入的数量覆盖相同商品的数量ToolStripMenuItem
        '
        Me.用新录入的数量覆盖相同商品的数量ToolStripMenuItem.Name = "用新录入的数量覆盖相同商品的数量ToolStripMenuItem"
        Me.用新录入的数量覆盖相同商品的数量ToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.用新录入的数量覆盖相同商品的数量ToolStripMenuItem.Text = "用新录入的数量覆盖相同商品的数量"
        '
        '跳过相同的商品不添加商品ToolStripMenuItem
        '
        Me.跳过相同的商品不添加商品ToolStripMenuItem.Name = "跳过相同的商品不添加商品ToolStripMenuItem"
        Me.跳过相同的商品不添加商品ToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.跳过相同的商品不添加商品ToolStripMenuItem.Text = "跳过相同的商品，不添加商品"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(240, 6)
        '
        '导入ToolStripMenuItem
        '
        Me.导入ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.从txt文件导入ToolStripMenuItem, Me.从Excel文件导入ToolStripMenuItem, Me.ToolStripMenuItem2, Me.从进货单导入ToolStripMenuItem, Me.从批发单导入ToolStripMenuItem, Me.从盘点单导入ToolStripMenuItem, Me.从报损单导入ToolStripMenuItem, Me.从报溢单导入ToolStripMenuItem, Me.从转仓单导入ToolStripMenuItem, Me.从调拨单导入ToolStripMenuItem, Me.ToolStripMenuItem4, Me.按条件筛选导入商品ToolStripMenuItem})
        Me.导入ToolStripMenuItem.Name = "导入ToolStripMenuItem"
        Me.导入ToolStripMenuItem.Size = New System.Drawing.Size(243, 24)
        Me.导入ToolStripMenuItem.Text = "导入"
        '
        '从txt文件导入ToolStripMenuItem
        '
        Me.从txt文件导入ToolStripMenuItem.Name = "从txt文件导入ToolStripMenuItem"
        Me.从txt文件导入ToolStripMenuItem.Size = New System.Drawing.Size(213, 24)
        Me.从txt文件导入ToolStripMenuItem.Text = "从txt文件导入"
        '
        '从Excel文件导入ToolStripMenuItem
        '
        Me.从Excel文件导入ToolStripMenuItem.Name = "从Excel文件导入ToolStripMenuItem"
        Me.从Excel文件导入ToolStripMenuItem.Size = New System.Drawing.Size(213, 24)
        Me.从Excel文件导入ToolStripMenuItem.Text = "从Excel文件导入"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(210, 6)
        '
        '从进货单导入ToolStripMenuItem
        '
        Me.从进货单导入ToolStripMenuItem.Name = "从进货单导入ToolStripMenuItem"
        Me.从进货单导入ToolStripMenuItem.Size = New System.Drawing.Size(213, 24)
        Me.从进货单导入ToolStripMenuItem.Text = "从进货单导入"
        '
        '从批发单导入ToolStripMenuItem
        '
        Me.从批发单导入ToolStripMenuItem.Name = "从批发单导入ToolStripMenuItem"
        Me.从批发单导入ToolStripMenuItem.Size = New System.Drawing.Size(213, 24)
        Me.从批发单导入ToolStripMenuItem.Text = "从批发单导入"
        '
        '从盘点单导入ToolStripMenuItem
        '
        Me.从盘点单导入ToolStripMenuItem.Name = "从盘点单导入ToolStripMenuItem"
        Me.从盘点单导入ToolStripMenuItem.Size = New System.Drawing.Size(213, 24)
        Me.从盘点单导入ToolStripMenuItem.Text = "从盘点单导入"
        '
        '从报损单导入ToolStripMenuItem
        '
        Me.从报损单导入ToolStripMenuItem.Name = "从报损单导入ToolStripMenuItem"
        Me.从报损单导入ToolStripMenuItem.Size = New System.Drawing.Size(213, 24)
        Me.从报损单导入ToolStripMenuItem.Text = "从报损单导入"
        '
        '从报溢单导入ToolStripMenuItem
        '
        Me.从报溢单导入ToolStripMenuItem.Name = "从报溢单导入ToolStripMenuItem"
        Me.从报溢单导入ToolStripMenuItem.Size = New System.Drawing.Size(213, 24)
        Me.从报溢单导入ToolStripMenuItem.Text = "从报溢单导入"
        '
        '从转仓单导入ToolStripMenuItem
        '
        Me.从转仓单导入ToolStripMenuItem.Name = "从转仓单导入ToolStripMenuItem"
        Me.从转仓单导入ToolStripMenuItem.Size = New System.Drawing.Size(213, 24)
        Me.从转仓单导入ToolStripMenuItem.Text = "从转仓单导入"
        '
        '从调拨单导入ToolStripMenuItem
        '
        Me.从调拨单导入ToolStripMenuItem.Name = "从调拨单导入ToolStripMenuItem"
        Me.从调拨单导入ToolStripMenuItem.Size = New System.Drawing.Size(213, 24)
        Me.从调拨单导入ToolStripMenuItem.Text = "从调拨单导入"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(210, 6)
        '
        '按条件筛选导入商品ToolStripMenuItem
        '
        Me.按条件筛选导入商品ToolStripMenuItem.Name = "按条件筛选导入商品ToolStripMenuItem"
        Me.按条件筛选导入商品ToolStripMenuItem.Size = New System.Drawing.Size(213, 24)
        Me.按条件筛选导入商品ToolStripMenuItem.Text = "按条件筛选导入商品"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(240, 6)
        '
        '添加新商品档案ToolStripMenuItem
        '
        Me.添加新商品档案ToolStripMenuItem.Name = "添加新商品档案ToolStripMenuItem"
        Me.添加新商品档案ToolStripMenuItem.Size = New System.Drawing.Size(243, 24)
        Me.添加新商品档案ToolStripMenuItem.Text = "添加新商品档案"
        '
        '查看商品ToolStripMenuItem
        '
        Me.查看商品ToolStripMenuItem.Name = "查看商品ToolStripMenuItem"
        Me.查看商品ToolStripMenuItem.Size = New System.Drawing.Size(243, 24)
        Me.查看商品ToolStripMenuItem.Text = "查看商品"
        '
        '删除商品ToolStripMenuItem
        '
        Me.删除商品ToolStripMenuItem.Name = "删除商品ToolStripMenuItem"
        Me.删除商品ToolStripMenuItem.Size = New System.Drawing.Size(243, 24)
        Me.删除商品ToolStripMenuItem.Text = "删除商品"
        '
        'LineAddNewspToolStripMenuItem
        '
        Me.LineAddNewspToolStripMenuItem.Name = "LineAddNewspToolStripMenuItem"
        Me.LineAddNewspToolStripMenuItem.Size = New System.Drawing.Size(240, 6)
        '
        '商品录入时的筛选设置ToolStripMenuItem
        '
        Me.商品录入时的筛选设置ToolStripMenuItem.Name = "商品录入时的筛选设置ToolStripMenuItem"
        Me.商品录入时的筛选设置ToolStripMenuItem.Size = New System.Drawing.Size(243, 24)
        Me.商品录入时的筛选设置ToolStripMenuItem.Text = "设置商品的筛选条件"
        '
        'Line单价取值ToolStripMenuItem
        '
        Me.Line单价取值ToolStripMenuItem.Name = "Line单价取值ToolStripMenuItem"
        Me.Line单价取值ToolStripMenuItem.Size = New System.Drawing.Size(240, 6)
        '
        '单价取值ToolStripMenuItem
        '
        Me.单价取值ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.零售价ToolStripMenuItem, Me.批发价ToolStripMenuItem, Me.进货价ToolStripMenuItem, Me.最后进货价ToolStripMenuItem, Me.会员价ToolStripMenuItem, Me.吊牌价ToolStripMenuItem, Me.按客户信息中设定的定价方式ToolStripMenuItem, Me.优先使用记忆的上次进货单价ToolStripMenuItem})
        Me.单价取值ToolStripMenuItem.Name = "单价取值ToolStripMenuItem"
        Me.单价取值ToolStripMenuItem.Size = New System.Drawing.Size(243, 24)
        Me.单价取值ToolStripMenuItem.Text = "单价取值"
        '
        '零售价ToolStripMenuItem
        '
        Me.零售价ToolStripMenuItem.Name = "零售价ToolStripMenuItem"
        Me.零售价ToolStripMenuItem.Size = New System.Drawing.Size(273, 24)
        Me.零售价ToolStripMenuItem.Text = "零售价"
        '
        '批发价ToolStripMenuItem
        '
        Me.批发价ToolStripMenuItem.Name = "批发价ToolStripMenuItem"
        Me.批发价ToolStripMenuItem.Size = New System.Drawing.Size(273, 24)
        Me.批发价ToolStripMenuItem.Text = "批发价"
        '
        '进货价ToolStripMenuItem
        '
        Me.进货价ToolStripMenuItem.Name = "进货价ToolStripMenuItem"
        Me.进货价ToolStripMenuItem.Size = New System.Drawing.Size(273, 24)
        Me.进货价ToolStripMenuItem.Text = "进货价"
        '
        '最后进货价ToolStripMenuItem
        '
        Me.最后进货价ToolStripMenuItem.Name = "最后进货价ToolStripMenuItem"
        Me.最后进货价ToolStripMenuItem.Size = New System.Drawing.Size(273, 24)
        Me.最后进货价ToolStripMenuItem.Text = "最后进货价"
        '
        '会员价ToolStripMenuItem
        '
        Me.会员价ToolStripMenuItem.Name = "会员价ToolStripMenuItem"
        Me.会员价ToolStripMenuItem.Size = New System.Drawing.Size(273, 24)
        Me.会员价ToolStripMenuItem.Text = "会员价"
        '
        '吊牌价ToolStripMenuItem
        '
        Me.吊牌价ToolStripMenuItem.Name = "吊牌价ToolStripMenuItem"
        Me.吊牌价ToolStripMenuItem.Size = New System.Drawing.Size(273, 24)
        Me.吊牌价ToolStripMenuItem.Text = "吊牌价"
        '
        '按客户信息中设定的定价方式ToolStripMenuItem
        '
        Me.按客户信息中设定的定价方式ToolStripMenuItem.Name = "按客户信息中设定的定价方式ToolStripMenuItem"
        Me.按客户信息中设定的定价方式ToolStripMenuItem.Size = New System.Drawing.Size(273, 24)
        Me.按客户信息中设定的定价方式ToolStripMenuItem.Text = "按客户信息中设定的定价方式"
        '
        '优先使用记忆的上次进货单价ToolStripMenuItem
        '
        Me.优先使用记忆的上次进货单价ToolStripMenuItem.Name = "优先使用记忆的上次进货单价ToolStripMenuItem"
        Me.优先使用记忆的上次进货单价ToolStripMenuItem.Size = New System.Drawing.Size(273, 24)
        Me.优先使用记忆的上次进货单价ToolStripMenuItem.Text = "优先使用记忆的上次进货单价"
        '
        'Line折扣ToolStripMenuItem
        '
        Me.Line折扣ToolStripMenuItem.Name = "Line折扣ToolStripMenuItem"
        Me.Line折扣ToolStripMenuItem.Size = New System.Drawing.Size(240, 6)
        '
        '折扣ToolStripMenuItem
        '
        Me.折扣ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.折扣要求录入ToolStripMenuItem, Me.折扣不录入ToolStripMenuItem})
        Me.折扣ToolStripMenuItem.Name = "折扣ToolStripMenuItem"
        Me.折扣ToolStripMenuItem.Size = New System.Drawing.Size(243, 24)
        Me.折扣ToolStripMenuItem.Text = "折扣"
        '
        '折扣要求录入ToolStripMenuItem
        '
        Me.折扣要求录入ToolStripMenuItem.Name = "折扣要求录入ToolStripMenuItem"
        Me.折扣要求录入ToolStripMenuItem.Size = New System.Drawing.Size(152, 24)
        Me.折扣要求录入ToolStripMenuItem.Text = "要求录入"
        '
        '折扣不录入ToolStripMenuItem
        '
        Me.折扣不录入ToolStripMenuItem.Name = "折扣不录入ToolStripMenuItem"
        Me.折扣不录入ToolStripMenuItem.Size = New System.Drawing.Size(152, 24)
        Me.折扣不录入ToolStripMenuItem.Text = "不录入"
        '
        'Line存放的货架号ToolStripMenuItem
        '
        Me.Line存放的货架号ToolStripMenuItem.Name = "Line存放的货架号ToolStripMenuItem"
        Me.Line存放的货架号ToolStripMenuItem.Size = New System.Drawing.Size(240, 6)
        '
        '存放的货架号ToolStripMenuItem
        '
        Me.存放的货架号ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.货架号要求录入ToolStripMenuItem, Me.货架号不录入ToolStripMenuItem})
        Me.存放的货架号ToolStripMenuItem.Name = "存放的货架号ToolStripMenuItem"
        Me.存放的货架号ToolStripMenuItem.Size = New System.Drawing.Size(243, 24)
        Me.存放的货架号ToolStripMenuItem.Text = "存放的货架号"
        '
        'lbthsl
        '
        Me.lbthsl.AutoSize = True
        Me.lbthsl.ForeColor = System.Drawing.Color.Yellow
        Me.lbthsl.Location = New System.Drawing.Point(167, 33)
        Me.lbthsl.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbthsl.Name = "lbthsl"
        Me.lbthsl.Size = New System.Drawing.Size(55, 15)
        Me.lbthsl.TabIndex = 19
        Me.lbthsl.Text = "Label7"
        Me.lbthsl.Visible = False
        '
        'Pansp
        '
        Me.Pansp.BackColor = System.Drawing.Color.Transparent
        Me.Pansp.Controls.Add(Me.lbspxx)
        Me.Pansp.Controls.Add(Me.TxtSpbh)
        Me.Pansp.Controls.Add(Me.BtnSelect_spbh)
        Me.Pansp.Controls.Add(Me.Label11)
        Me.Pansp.Dock = System.Windows.Forms.DockStyle.Left
        Me.Pansp.Location = New System.Drawing.Point(430, 0)
        Me.Pansp.Margin = New System.Windows.Forms.Padding(4)
        Me.Pansp.Name = "Pansp"
        Me.Pansp.Size = New System.Drawing.Size(405, 58)
        Me.Pansp.TabIndex = 675
        '
        'lbspxx
        '
        Me.lbspxx.AutoSize = True
        Me.lbspxx.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbspxx.ForeColor = System.Drawing.Color.Blue
        Me.lbspxx.Location = New System.Drawing.Point(171, 39)
        Me.lbspxx.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbspxx.Name = "lbspxx"
        Me.lbspxx.Size = New System.Drawing.Size(75, 15)
        Me.lbspxx.TabIndex = 16
        Me.lbspxx.Text = "盘点数量:"
        Me.lbspxx.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtSpbh
        '
        Me.TxtSpbh.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSpbh.Location = New System.Drawing.Point(174, 10)
        Me.TxtSpbh.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtSpbh.Name = "TxtSpbh"
        Me.TxtSpbh.Size = New System.Drawing.Size(160, 25)
        Me.TxtSpbh.TabIndex = 0
        '
        'BtnSelect_spbh
        '
        Me.BtnSelect_spbh.AutoSize = True
        Me.BtnSelect_spbh.Image = My.Resources.Resources.放大镜
        Me.BtnSelect_spbh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelect_spbh.Location = New System.Drawing.Point(335, 10)
        Me.BtnSelect_spbh.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSelect_spbh.Name = "BtnSelect_spbh"
        Me.BtnSelect_spbh.Size = New System.Drawing.Size(57, 26)
        Me.BtnSelect_spbh.TabIndex = 1
        Me.BtnSelect_spbh.Text = "   F3"
        Me.BtnSelect_spbh.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(11, 20)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(153, 15)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "编号\条码\品名(F1):"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Txtsl
        '
        Me.Txtsl.Location = New System.Drawing.Point(97, 10)
        Me.Txtsl.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtsl.Name = "Txtsl"
        Me.Txtsl.Size = New System.Drawing.Size(72, 25)
        Me.Txtsl.TabIndex = 2
        '
        'lbslname
        '
        Me.lbslname.Location = New System.Drawing.Point(6, 20)
        Me.lbslname.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbslname.Name = "lbslname"
        Me.lbslname.Size = New System.Drawing.Size(87, 15)
        Me.lbslname.TabIndex = 15
        Me.lbslname.Text = "盘点数量:"
        Me.lbslname.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbthsl_DispText
        '
        Me.lbthsl_DispText.AutoSize = True
        Me.lbthsl_DispText.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbthsl_DispText.ForeColor = System.Drawing.Color.Yellow
        Me.lbthsl_DispText.Location = New System.Drawing.Point(8, 16)
        Me.lbthsl_DispText.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbthsl_DispText.Name = "lbthsl_DispText"
        Me.lbthsl_DispText.Size = New System.Drawing.Size(206, 17)
        Me.lbthsl_DispText.TabIndex = 18
        Me.lbthsl_DispText.Text = "Label7jjj ddddddddddss"
        Me.lbthsl_DispText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkDefault_sl
        '
        Me.ChkDefault_sl.AutoSize = True
        Me.ChkDefault_sl.Location = New System.Drawing.Point(759, 4)
        Me.ChkDefault_sl.Margin = New System.Windows.Forms.Padding(4)
        Me.ChkDefault_sl.Name = "ChkDefault_sl"
        Me.ChkDefault_sl.Size = New System.Drawing.Size(59, 19)
        Me.ChkDefault_sl.TabIndex = 3
        Me.ChkDefault_sl.Text = "锁定"
        Me.ChkDefault_sl.UseVisualStyleBackColor = True
        Me.ChkDefault_sl.Visible = False
        '
        'Panrow1
        '
        Me.Panrow1.BackColor = System.Drawing.Color.Transparent
        Me.Panrow1.Controls.Add(Me.Panthsl)
        Me.Panrow1.Controls.Add(Me.Panbtn)
        Me.Panrow1.Controls.Add(Me.PanZk)
        Me.Panrow1.Controls.Add(Me.Pandj)
        Me.Panrow1.Controls.Add(Me.Pansl)
        Me.Panrow1.Controls.Add(Me.Pansp)
        Me.Panrow1.Controls.Add(Me.PanKhao)
        Me.Panrow1.Controls.Add(Me.Paninputmode)
        Me.Panrow1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panrow1.Location = New System.Drawing.Point(0, 0)
        Me.Panrow1.Name = "Panrow1"
        Me.Panrow1.Size = New System.Drawing.Size(1805, 58)
        Me.Panrow1.TabIndex = 684
        '
        'Panthsl
        '
        Me.Panthsl.BackColor = System.Drawing.Color.Transparent
        Me.Panthsl.Controls.Add(Me.lbthsl_DispText)
        Me.Panthsl.Controls.Add(Me.lbthsl)
        Me.Panthsl.Location = New System.Drawing.Point(1477, 5)
        Me.Panthsl.Margin = New System.Windows.Forms.Padding(4)
        Me.Panthsl.Name = "Panthsl"
        Me.Panthsl.Size = New System.Drawing.Size(73, 58)
        Me.Panthsl.TabIndex = 682
        '
        'Pansl
        '
        Me.Pansl.Controls.Add(Me.Txtsl)
        Me.Pansl.Controls.Add(Me.lbslname)
        Me.Pansl.Dock = System.Windows.Forms.DockStyle.Left
        Me.Pansl.Location = New System.Drawing.Point(835, 0)
        Me.Pansl.Name = "Pansl"
        Me.Pansl.Size = New System.Drawing.Size(183, 58)
        Me.Pansl.TabIndex = 685
        '
        'PanKhao
        '
        Me.PanKhao.Controls.Add(Me.txtkhao)
        Me.PanKhao.Controls.Add(Me.BtnSelect_Khao)
        Me.PanKhao.Controls.Add(Me.Label3)
        Me.PanKhao.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanKhao.Location = New System.Drawing.Point(100, 0)
        Me.PanKhao.Name = "PanKhao"
        Me.PanKhao.Size = New System.Drawing.Size(330, 58)
        Me.PanKhao.TabIndex = 684
        '
        'txtkhao
        '
        Me.txtkhao.BackColor = System.Drawing.SystemColors.Window
        Me.txtkhao.Location = New System.Drawing.Point(101, 10)
        Me.txtkhao.Margin = New System.Windows.Forms.Padding(4)
        Me.txtkhao.Name = "txtkhao"
        Me.txtkhao.Size = New System.Drawing.Size(160, 25)
        Me.txtkhao.TabIndex = 17
        '
        'BtnSelect_Khao
        '
        Me.BtnSelect_Khao.AutoSize = True
        Me.BtnSelect_Khao.Image = My.Resources.Resources.放大镜
        Me.BtnSelect_Khao.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelect_Khao.Location = New System.Drawing.Point(262, 10)
        Me.BtnSelect_Khao.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSelect_Khao.Name = "BtnSelect_Khao"
        Me.BtnSelect_Khao.Size = New System.Drawing.Size(57, 26)
        Me.BtnSelect_Khao.TabIndex = 18
        Me.BtnSelect_Khao.Text = "   F3"
        Me.BtnSelect_Khao.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 20)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 15)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "款号(F1):"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Paninputmode
        '
        Me.Paninputmode.Controls.Add(Me.btnmode_khao)
        Me.Paninputmode.Controls.Add(Me.btnmode_simp)
        Me.Paninputmode.Dock = System.Windows.Forms.DockStyle.Left
        Me.Paninputmode.Location = New System.Drawing.Point(0, 0)
        Me.Paninputmode.Margin = New System.Windows.Forms.Padding(0)
        Me.Paninputmode.Name = "Paninputmode"
        Me.Paninputmode.Size = New System.Drawing.Size(100, 58)
        Me.Paninputmode.TabIndex = 683
        '
        'btnmode_khao
        '
        Me.btnmode_khao.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnmode_khao.Location = New System.Drawing.Point(0, 28)
        Me.btnmode_khao.Margin = New System.Windows.Forms.Padding(0)
        Me.btnmode_khao.Name = "btnmode_khao"
        Me.btnmode_khao.Size = New System.Drawing.Size(100, 28)
        Me.btnmode_khao.TabIndex = 0
        Me.btnmode_khao.Text = "按款号输入"
        Me.btnmode_khao.UseVisualStyleBackColor = True
        '
        'btnmode_simp
        '
        Me.btnmode_simp.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnmode_simp.Location = New System.Drawing.Point(0, 0)
        Me.btnmode_simp.Margin = New System.Windows.Forms.Padding(0)
        Me.btnmode_simp.Name = "btnmode_simp"
        Me.btnmode_simp.Size = New System.Drawing.Size(100, 28)
        Me.btnmode_simp.TabIndex = 1
        Me.btnmode_simp.Text = "按单品输入"
        Me.btnmode_simp.UseVisualStyleBackColor = True
        '
        'Panrow2
        '
        Me.Panrow2.BackColor = System.Drawing.Color.Transparent
        Me.Panrow2.Controls.Add(Me.ChkDefault_sl)
        Me.Panrow2.Controls.Add(Me.ChkDefault_dj)
        Me.Panrow2.Controls.Add(Me.ChkDefault_zk)
        Me.Panrow2.Controls.Add(Me.ChkDefault_bz)
        Me.Panrow2.Controls.Add(Me.ChkDefault_hjh)
        Me.Panrow2.Controls.Add(Me.Panbz)
        Me.Panrow2.Controls.Add(Me.Panhjh)
        Me.Panrow2.Controls.Add(Me.Panel1)
        Me.Panrow2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panrow2.Location = New System.Drawing.Point(0, 58)
        Me.Panrow2.Name = "Panrow2"
        Me.Panrow2.Size = New System.Drawing.Size(1805, 32)
        Me.Panrow2.TabIndex = 685
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(100, 32)
        Me.Panel1.TabIndex = 683
        '
        'UC_input_key
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.Panrow2)
        Me.Controls.Add(Me.Panrow1)
        Me.Name = "UC_input_key"
        Me.Size = New System.Drawing.Size(1805, 129)
        Me.Pandj.ResumeLayout(False)
        Me.Pandj.PerformLayout()
        Me.Panbz.ResumeLayout(False)
        Me.Panbz.PerformLayout()
        Me.Panbtn.ResumeLayout(False)
        Me.Panbtn.PerformLayout()
        Me.Panhjh.ResumeLayout(False)
        Me.Panhjh.PerformLayout()
        Me.PanZk.ResumeLayout(False)
        Me.PanZk.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Pansp.ResumeLayout(False)
        Me.Pansp.PerformLayout()
        Me.Panrow1.ResumeLayout(False)
        Me.Panthsl.ResumeLayout(False)
        Me.Panthsl.PerformLayout()
        Me.Pansl.ResumeLayout(False)
        Me.Pansl.PerformLayout()
        Me.PanKhao.ResumeLayout(False)
        Me.PanKhao.PerformLayout()
        Me.Paninputmode.ResumeLayout(False)
        Me.Panrow2.ResumeLayout(False)
        Me.Panrow2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
