Partial Class frmpf
    Inherits System.Windows.Forms.Form

    '注意:   以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmpf))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dtpskqx = New System.Windows.Forms.DateTimePicker()
        Me.Panmain = New System.Windows.Forms.Panel()
        Me.lbcjtzd = New System.Windows.Forms.Label()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.lbfkrq = New System.Windows.Forms.Label()
        Me.cmbjsfs = New System.Windows.Forms.ComboBox()
        Me.BtnHelp = New System.Windows.Forms.Button()
        Me.BtnDgvSet = New System.Windows.Forms.Button()
        Me.BtnPrn = New System.Windows.Forms.Button()
        Me.BtnLook = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.pan_maininfo = New System.Windows.Forms.Panel()
        Me.dgvxsjr = New System.Windows.Forms.DataGridView()
        Me.chkdisp_xsjr = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Uc_kh1 = New WindowsApplication1.Uc_kh()
        Me.DTPrq = New System.Windows.Forms.DateTimePicker()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtjqbh = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.cmbJgType = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbkh_qkxx = New System.Windows.Forms.Label()
        Me.cmbdjbz = New System.Windows.Forms.ComboBox()
        Me.cmbywy = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txthjje = New System.Windows.Forms.TextBox()
        Me.txthjsl = New System.Windows.Forms.TextBox()
        Me.txtdrlsh = New System.Windows.Forms.TextBox()
        Me.Txtkhlsh = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtyszk = New System.Windows.Forms.TextBox()
        Me.txtqlje = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtysje = New System.Windows.Forms.TextBox()
        Me.lbysje = New System.Windows.Forms.Label()
        Me.txtgh = New System.Windows.Forms.TextBox()
        Me.txtStoreName = New System.Windows.Forms.TextBox()
        Me.Txtdjbh = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbyszk = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbck = New System.Windows.Forms.ComboBox()
        Me.Lbck = New System.Windows.Forms.Label()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnTool = New System.Windows.Forms.Button()
        Me.Btndelrow = New System.Windows.Forms.Button()
        Me.Btncls = New System.Windows.Forms.Button()
        Me.btnFind_dj = New System.Windows.Forms.Button()
        Me.btnnextdj = New System.Windows.Forms.Button()
        Me.btnupdj = New System.Windows.Forms.Button()
        Me.Pan_btn = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip_tool = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.调整折扣ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.调整数量ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.相同商品进行合并ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip_Look = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.查看单据利润ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.查看本单的操作记录ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.查看本单的结算记录ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip_sp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.查看商品ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.复制商品编号ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.复制条形码ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.复制商品名称ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip_xsjr = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.查看客户ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanInput_sp = New System.Windows.Forms.Panel()
        Me.TxtSpbh = New System.Windows.Forms.TextBox()
        Me.BtnSelect_spbh = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblock_readme = New System.Windows.Forms.Label()
        Me.Panmain.SuspendLayout()
        Me.pan_maininfo.SuspendLayout()
        CType(Me.dgvxsjr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Pan_btn.SuspendLayout()
        Me.ContextMenuStrip_tool.SuspendLayout()
        Me.ContextMenuStrip_Look.SuspendLayout()
        Me.ContextMenuStrip_sp.SuspendLayout()
        Me.ContextMenuStrip_xsjr.SuspendLayout()
        Me.PanInput_sp.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Silver
        Me.Panel2.Location = New System.Drawing.Point(787, 1)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(2, 179)
        Me.Panel2.TabIndex = 707
        '
        'dtpskqx
        '
        Me.dtpskqx.Location = New System.Drawing.Point(385, 110)
        Me.dtpskqx.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpskqx.Name = "dtpskqx"
        Me.dtpskqx.Size = New System.Drawing.Size(178, 25)
        Me.dtpskqx.TabIndex = 5
        '
        'Panmain
        '
        Me.Panmain.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panmain.Controls.Add(Me.lblock_readme)
        Me.Panmain.Controls.Add(Me.lbcjtzd)
        Me.Panmain.Controls.Add(Me.LBmain)
        Me.Panmain.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panmain.Location = New System.Drawing.Point(0, 0)
        Me.Panmain.Margin = New System.Windows.Forms.Padding(4)
        Me.Panmain.Name = "Panmain"
        Me.Panmain.Size = New System.Drawing.Size(1368, 58)
        Me.Panmain.TabIndex = 672
        '
        'lbcjtzd
        '
        Me.lbcjtzd.AutoSize = True
        Me.lbcjtzd.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbcjtzd.ForeColor = System.Drawing.Color.Black
        Me.lbcjtzd.Location = New System.Drawing.Point(195, 30)
        Me.lbcjtzd.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbcjtzd.Name = "lbcjtzd"
        Me.lbcjtzd.Size = New System.Drawing.Size(380, 17)
        Me.lbcjtzd.TabIndex = 2
        Me.lbcjtzd.Text = "只影响客户的应收款(减少),不影响商品库存数"
        Me.lbcjtzd.Visible = False
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.ForeColor = System.Drawing.Color.Black
        Me.LBmain.Location = New System.Drawing.Point(16, 19)
        Me.LBmain.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(90, 25)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "批发单"
        '
        'lbfkrq
        '
        Me.lbfkrq.AutoSize = True
        Me.lbfkrq.Location = New System.Drawing.Point(296, 119)
        Me.lbfkrq.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbfkrq.Name = "lbfkrq"
        Me.lbfkrq.Size = New System.Drawing.Size(75, 15)
        Me.lbfkrq.TabIndex = 706
        Me.lbfkrq.Text = "收款期限:"
        '
        'cmbjsfs
        '
        Me.cmbjsfs.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbjsfs.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbjsfs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbjsfs.FormattingEnabled = True
        Me.cmbjsfs.Location = New System.Drawing.Point(115, 112)
        Me.cmbjsfs.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbjsfs.Name = "cmbjsfs"
        Me.cmbjsfs.Size = New System.Drawing.Size(135, 23)
        Me.cmbjsfs.TabIndex = 8
        '
        'BtnHelp
        '
        Me.BtnHelp.AutoSize = True
        Me.BtnHelp.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnHelp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnHelp.Location = New System.Drawing.Point(853, 0)
        Me.BtnHelp.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnHelp.Name = "BtnHelp"
        Me.BtnHelp.Size = New System.Drawing.Size(80, 38)
        Me.BtnHelp.TabIndex = 10
        Me.BtnHelp.Text = "&H 帮助"
        Me.BtnHelp.UseVisualStyleBackColor = True
        '
        'BtnDgvSet
        '
        Me.BtnDgvSet.AutoSize = True
        Me.BtnDgvSet.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnDgvSet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDgvSet.Location = New System.Drawing.Point(773, 0)
        Me.BtnDgvSet.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnDgvSet.Name = "BtnDgvSet"
        Me.BtnDgvSet.Size = New System.Drawing.Size(80, 38)
        Me.BtnDgvSet.TabIndex = 9
        Me.BtnDgvSet.Text = "表格设置"
        Me.BtnDgvSet.UseVisualStyleBackColor = True
        '
        'BtnPrn
        '
        Me.BtnPrn.AutoSize = True
        Me.BtnPrn.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnPrn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrn.Location = New System.Drawing.Point(665, 0)
        Me.BtnPrn.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnPrn.Name = "BtnPrn"
        Me.BtnPrn.Size = New System.Drawing.Size(108, 38)
        Me.BtnPrn.TabIndex = 8
        Me.BtnPrn.Text = "&P 打印、导出"
        Me.BtnPrn.UseVisualStyleBackColor = True
        '
        'BtnLook
        '
        Me.BtnLook.AutoSize = True
        Me.BtnLook.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnLook.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnLook.Location = New System.Drawing.Point(80, 0)
        Me.BtnLook.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnLook.Name = "BtnLook"
        Me.BtnLook.Size = New System.Drawing.Size(80, 38)
        Me.BtnLook.TabIndex = 1
        Me.BtnLook.Text = "&L 查看▼"
        Me.BtnLook.UseVisualStyleBackColor = True
        '
        'BtnSave
        '
        Me.BtnSave.AutoSize = True
        Me.BtnSave.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSave.Location = New System.Drawing.Point(0, 0)
        Me.BtnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(80, 38)
        Me.BtnSave.TabIndex = 0
        Me.BtnSave.Text = "&S 保存"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'pan_maininfo
        '
        Me.pan_maininfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pan_maininfo.Controls.Add(Me.dgvxsjr)
        Me.pan_maininfo.Controls.Add(Me.chkdisp_xsjr)
        Me.pan_maininfo.Controls.Add(Me.Panel3)
        Me.pan_maininfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pan_maininfo.Location = New System.Drawing.Point(0, 112)
        Me.pan_maininfo.Margin = New System.Windows.Forms.Padding(4)
        Me.pan_maininfo.Name = "pan_maininfo"
        Me.pan_maininfo.Size = New System.Drawing.Size(1368, 179)
        Me.pan_maininfo.TabIndex = 0
        '
        'dgvxsjr
        '
        Me.dgvxsjr.AllowUserToAddRows = False
        Me.dgvxsjr.AllowUserToDeleteRows = False
        Me.dgvxsjr.AllowUserToOrderColumns = True
        Me.dgvxsjr.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvxsjr.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvxsjr.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvxsjr.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvxsjr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvxsjr.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgvxsjr.Location = New System.Drawing.Point(1043, 19)
        Me.dgvxsjr.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvxsjr.Name = "dgvxsjr"
        Me.dgvxsjr.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvxsjr.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvxsjr.RowHeadersVisible = False
        Me.dgvxsjr.RowTemplate.Height = 23
        Me.dgvxsjr.Size = New System.Drawing.Size(325, 160)
        Me.dgvxsjr.StandardTab = True
        Me.dgvxsjr.TabIndex = 731
        '
        'chkdisp_xsjr
        '
        Me.chkdisp_xsjr.AutoSize = True
        Me.chkdisp_xsjr.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkdisp_xsjr.Location = New System.Drawing.Point(1043, 0)
        Me.chkdisp_xsjr.Name = "chkdisp_xsjr"
        Me.chkdisp_xsjr.Size = New System.Drawing.Size(325, 19)
        Me.chkdisp_xsjr.TabIndex = 730
        Me.chkdisp_xsjr.Text = "显示商品销售历史"
        Me.chkdisp_xsjr.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Uc_kh1)
        Me.Panel3.Controls.Add(Me.DTPrq)
        Me.Panel3.Controls.Add(Me.Label29)
        Me.Panel3.Controls.Add(Me.txtjqbh)
        Me.Panel3.Controls.Add(Me.lbfkrq)
        Me.Panel3.Controls.Add(Me.Panel2)
        Me.Panel3.Controls.Add(Me.dtpskqx)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Panel9)
        Me.Panel3.Controls.Add(Me.cmbJgType)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.lbkh_qkxx)
        Me.Panel3.Controls.Add(Me.cmbdjbz)
        Me.Panel3.Controls.Add(Me.cmbywy)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.cmbjsfs)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.txthjje)
        Me.Panel3.Controls.Add(Me.txthjsl)
        Me.Panel3.Controls.Add(Me.txtdrlsh)
        Me.Panel3.Controls.Add(Me.Txtkhlsh)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.txtyszk)
        Me.Panel3.Controls.Add(Me.txtqlje)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.txtysje)
        Me.Panel3.Controls.Add(Me.lbysje)
        Me.Panel3.Controls.Add(Me.txtgh)
        Me.Panel3.Controls.Add(Me.txtStoreName)
        Me.Panel3.Controls.Add(Me.Txtdjbh)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.lbyszk)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.cmbck)
        Me.Panel3.Controls.Add(Me.Lbck)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1043, 179)
        Me.Panel3.TabIndex = 729
        '
        'Uc_kh1
        '
        Me.Uc_kh1.BackColor = System.Drawing.Color.Transparent
        Me.Uc_kh1.Location = New System.Drawing.Point(52, 8)
        Me.Uc_kh1.Name = "Uc_kh1"
        Me.Uc_kh1.Size = New System.Drawing.Size(510, 29)
        Me.Uc_kh1.TabIndex = 0
        '
        'DTPrq
        '
        Me.DTPrq.Location = New System.Drawing.Point(385, 76)
        Me.DTPrq.Margin = New System.Windows.Forms.Padding(4)
        Me.DTPrq.Name = "DTPrq"
        Me.DTPrq.Size = New System.Drawing.Size(178, 25)
        Me.DTPrq.TabIndex = 4
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(296, 86)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(75, 15)
        Me.Label29.TabIndex = 652
        Me.Label29.Text = "制单日期:"
        '
        'txtjqbh
        '
        Me.txtjqbh.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtjqbh.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtjqbh.Location = New System.Drawing.Point(906, 122)
        Me.txtjqbh.Margin = New System.Windows.Forms.Padding(4)
        Me.txtjqbh.Name = "txtjqbh"
        Me.txtjqbh.ReadOnly = True
        Me.txtjqbh.Size = New System.Drawing.Size(117, 18)
        Me.txtjqbh.TabIndex = 728
        Me.txtjqbh.Text = "344"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(817, 123)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 15)
        Me.Label7.TabIndex = 727
        Me.Label7.Text = "机器编号:"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Silver
        Me.Panel9.Location = New System.Drawing.Point(574, 1)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(2, 179)
        Me.Panel9.TabIndex = 685
        '
        'cmbJgType
        '
        Me.cmbJgType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbJgType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbJgType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJgType.FormattingEnabled = True
        Me.cmbJgType.Location = New System.Drawing.Point(115, 49)
        Me.cmbJgType.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbJgType.Name = "cmbJgType"
        Me.cmbJgType.Size = New System.Drawing.Size(135, 23)
        Me.cmbJgType.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.cmbJgType, "记忆价格:保存为正式单据（或是审核过帐）后，商品对应此客户的单价会记忆下来，" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "           " &
        "        在下次对此客户销售时会优先使用这个记忆单价" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "注:0单价不会被记忆")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(29, 57)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 15)
        Me.Label4.TabIndex = 712
        Me.Label4.Text = "单价记忆:"
        '
        'lbkh_qkxx
        '
        Me.lbkh_qkxx.AutoSize = True
        Me.lbkh_qkxx.Location = New System.Drawing.Point(296, 41)
        Me.lbkh_qkxx.Name = "lbkh_qkxx"
        Me.lbkh_qkxx.Size = New System.Drawing.Size(108, 15)
        Me.lbkh_qkxx.TabIndex = 710
        Me.lbkh_qkxx.Text = "欠款:100.00元"
        '
        'cmbdjbz
        '
        Me.cmbdjbz.FormattingEnabled = True
        Me.cmbdjbz.Location = New System.Drawing.Point(385, 145)
        Me.cmbdjbz.Name = "cmbdjbz"
        Me.cmbdjbz.Size = New System.Drawing.Size(178, 23)
        Me.cmbdjbz.TabIndex = 10
        '
        'cmbywy
        '
        Me.cmbywy.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbywy.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbywy.FormattingEnabled = True
        Me.cmbywy.Location = New System.Drawing.Point(115, 145)
        Me.cmbywy.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbywy.Name = "cmbywy"
        Me.cmbywy.Size = New System.Drawing.Size(135, 23)
        Me.cmbywy.TabIndex = 9
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(45, 154)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 15)
        Me.Label13.TabIndex = 709
        Me.Label13.Text = "业务员:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(29, 121)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(75, 15)
        Me.Label17.TabIndex = 705
        Me.Label17.Text = "结算方式:"
        '
        'txthjje
        '
        Me.txthjje.Location = New System.Drawing.Point(676, 39)
        Me.txthjje.Margin = New System.Windows.Forms.Padding(4)
        Me.txthjje.Name = "txthjje"
        Me.txthjje.ReadOnly = True
        Me.txthjje.Size = New System.Drawing.Size(96, 25)
        Me.txthjje.TabIndex = 697
        Me.txthjje.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txthjsl
        '
        Me.txthjsl.Location = New System.Drawing.Point(676, 6)
        Me.txthjsl.Margin = New System.Windows.Forms.Padding(4)
        Me.txthjsl.Name = "txthjsl"
        Me.txthjsl.ReadOnly = True
        Me.txthjsl.Size = New System.Drawing.Size(96, 25)
        Me.txthjsl.TabIndex = 696
        Me.txthjsl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtdrlsh
        '
        Me.txtdrlsh.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtdrlsh.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtdrlsh.Location = New System.Drawing.Point(906, 67)
        Me.txtdrlsh.Margin = New System.Windows.Forms.Padding(4)
        Me.txtdrlsh.Name = "txtdrlsh"
        Me.txtdrlsh.ReadOnly = True
        Me.txtdrlsh.Size = New System.Drawing.Size(117, 18)
        Me.txtdrlsh.TabIndex = 695
        Me.txtdrlsh.TabStop = False
        Me.txtdrlsh.Text = "344"
        '
        'Txtkhlsh
        '
        Me.Txtkhlsh.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Txtkhlsh.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txtkhlsh.Location = New System.Drawing.Point(906, 39)
        Me.Txtkhlsh.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtkhlsh.Name = "Txtkhlsh"
        Me.Txtkhlsh.ReadOnly = True
        Me.Txtkhlsh.Size = New System.Drawing.Size(117, 18)
        Me.Txtkhlsh.TabIndex = 693
        Me.Txtkhlsh.TabStop = False
        Me.Txtkhlsh.Text = "344"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(801, 68)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 15)
        Me.Label1.TabIndex = 694
        Me.Label1.Text = "当日流水号:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(801, 40)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 15)
        Me.Label9.TabIndex = 692
        Me.Label9.Text = "客户流水号:"
        '
        'txtyszk
        '
        Me.txtyszk.Location = New System.Drawing.Point(676, 141)
        Me.txtyszk.Margin = New System.Windows.Forms.Padding(4)
        Me.txtyszk.Name = "txtyszk"
        Me.txtyszk.ReadOnly = True
        Me.txtyszk.Size = New System.Drawing.Size(96, 25)
        Me.txtyszk.TabIndex = 690
        Me.txtyszk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtqlje
        '
        Me.txtqlje.Location = New System.Drawing.Point(676, 107)
        Me.txtqlje.Margin = New System.Windows.Forms.Padding(4)
        Me.txtqlje.Name = "txtqlje"
        Me.txtqlje.Size = New System.Drawing.Size(96, 25)
        Me.txtqlje.TabIndex = 11
        Me.txtqlje.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(590, 114)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(75, 15)
        Me.Label16.TabIndex = 689
        Me.Label16.Text = "去零金额:"
        '
        'txtysje
        '
        Me.txtysje.Location = New System.Drawing.Point(676, 73)
        Me.txtysje.Margin = New System.Windows.Forms.Padding(4)
        Me.txtysje.Name = "txtysje"
        Me.txtysje.Size = New System.Drawing.Size(96, 25)
        Me.txtysje.TabIndex = 10
        Me.txtysje.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbysje
        '
        Me.lbysje.AutoSize = True
        Me.lbysje.Location = New System.Drawing.Point(590, 80)
        Me.lbysje.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbysje.Name = "lbysje"
        Me.lbysje.Size = New System.Drawing.Size(75, 15)
        Me.lbysje.TabIndex = 687
        Me.lbysje.Text = "已收金额:"
        '
        'txtgh
        '
        Me.txtgh.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtgh.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtgh.Location = New System.Drawing.Point(906, 148)
        Me.txtgh.Margin = New System.Windows.Forms.Padding(4)
        Me.txtgh.Name = "txtgh"
        Me.txtgh.ReadOnly = True
        Me.txtgh.Size = New System.Drawing.Size(117, 18)
        Me.txtgh.TabIndex = 681
        Me.txtgh.TabStop = False
        Me.txtgh.Text = "344"
        '
        'txtStoreName
        '
        Me.txtStoreName.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtStoreName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStoreName.Location = New System.Drawing.Point(906, 96)
        Me.txtStoreName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStoreName.Name = "txtStoreName"
        Me.txtStoreName.ReadOnly = True
        Me.txtStoreName.Size = New System.Drawing.Size(117, 18)
        Me.txtStoreName.TabIndex = 679
        Me.txtStoreName.TabStop = False
        Me.txtStoreName.Text = "344"
        '
        'Txtdjbh
        '
        Me.Txtdjbh.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Txtdjbh.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txtdjbh.Location = New System.Drawing.Point(906, 10)
        Me.Txtdjbh.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtdjbh.Name = "Txtdjbh"
        Me.Txtdjbh.ReadOnly = True
        Me.Txtdjbh.Size = New System.Drawing.Size(117, 18)
        Me.Txtdjbh.TabIndex = 623
        Me.Txtdjbh.TabStop = False
        Me.Txtdjbh.Text = "344"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(817, 149)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 15)
        Me.Label12.TabIndex = 680
        Me.Label12.Text = "制单工号:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(817, 96)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 15)
        Me.Label6.TabIndex = 678
        Me.Label6.Text = "门店名称:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(817, 12)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(75, 15)
        Me.Label10.TabIndex = 625
        Me.Label10.Text = "单据编号:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(590, 47)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 15)
        Me.Label3.TabIndex = 658
        Me.Label3.Text = "合计金额:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(590, 15)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 15)
        Me.Label2.TabIndex = 655
        Me.Label2.Text = "合计数量:"
        '
        'lbyszk
        '
        Me.lbyszk.AutoSize = True
        Me.lbyszk.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbyszk.Location = New System.Drawing.Point(590, 147)
        Me.lbyszk.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbyszk.Name = "lbyszk"
        Me.lbyszk.Size = New System.Drawing.Size(75, 15)
        Me.lbyszk.TabIndex = 660
        Me.lbyszk.Text = "应收金额:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(296, 151)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(75, 15)
        Me.Label11.TabIndex = 666
        Me.Label11.Text = "单据备注:"
        '
        'cmbck
        '
        Me.cmbck.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbck.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbck.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbck.FormattingEnabled = True
        Me.cmbck.Location = New System.Drawing.Point(115, 80)
        Me.cmbck.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbck.Name = "cmbck"
        Me.cmbck.Size = New System.Drawing.Size(135, 23)
        Me.cmbck.TabIndex = 7
        '
        'Lbck
        '
        Me.Lbck.AutoSize = True
        Me.Lbck.Location = New System.Drawing.Point(29, 89)
        Me.Lbck.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbck.Name = "Lbck"
        Me.Lbck.Size = New System.Drawing.Size(75, 15)
        Me.Lbck.TabIndex = 649
        Me.Lbck.Text = "出货仓库:"
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(933, 0)
        Me.Btnclose.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(80, 38)
        Me.Btnclose.TabIndex = 11
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToOrderColumns = True
        Me.DGV.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGV.Location = New System.Drawing.Point(0, 349)
        Me.DGV.Margin = New System.Windows.Forms.Padding(4)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowTemplate.Height = 23
        Me.DGV.Size = New System.Drawing.Size(1368, 359)
        Me.DGV.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Btnclose)
        Me.Panel1.Controls.Add(Me.BtnHelp)
        Me.Panel1.Controls.Add(Me.BtnDgvSet)
        Me.Panel1.Controls.Add(Me.BtnPrn)
        Me.Panel1.Controls.Add(Me.btnTool)
        Me.Panel1.Controls.Add(Me.Btndelrow)
        Me.Panel1.Controls.Add(Me.Btncls)
        Me.Panel1.Controls.Add(Me.btnFind_dj)
        Me.Panel1.Controls.Add(Me.btnnextdj)
        Me.Panel1.Controls.Add(Me.btnupdj)
        Me.Panel1.Controls.Add(Me.BtnLook)
        Me.Panel1.Controls.Add(Me.BtnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(6, 6)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1352, 38)
        Me.Panel1.TabIndex = 0
        '
        'btnTool
        '
        Me.btnTool.AutoSize = True
        Me.btnTool.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnTool.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTool.Location = New System.Drawing.Point(585, 0)
        Me.btnTool.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTool.Name = "btnTool"
        Me.btnTool.Size = New System.Drawing.Size(80, 38)
        Me.btnTool.TabIndex = 7
        Me.btnTool.Text = "&T 工具▼"
        Me.btnTool.UseVisualStyleBackColor = True
        '
        'Btndelrow
        '
        Me.Btndelrow.AutoSize = True
        Me.Btndelrow.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btndelrow.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btndelrow.Location = New System.Drawing.Point(499, 0)
        Me.Btndelrow.Margin = New System.Windows.Forms.Padding(4)
        Me.Btndelrow.Name = "Btndelrow"
        Me.Btndelrow.Size = New System.Drawing.Size(86, 38)
        Me.Btndelrow.TabIndex = 6
        Me.Btndelrow.Text = "F7 删除行"
        Me.Btndelrow.UseVisualStyleBackColor = True
        '
        'Btncls
        '
        Me.Btncls.AutoSize = True
        Me.Btncls.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btncls.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btncls.Location = New System.Drawing.Point(419, 0)
        Me.Btncls.Margin = New System.Windows.Forms.Padding(4)
        Me.Btncls.Name = "Btncls"
        Me.Btncls.Size = New System.Drawing.Size(80, 38)
        Me.Btncls.TabIndex = 5
        Me.Btncls.Text = "F4 清空"
        Me.Btncls.UseVisualStyleBackColor = True
        '
        'btnFind_dj
        '
        Me.btnFind_dj.AutoSize = True
        Me.btnFind_dj.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnFind_dj.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFind_dj.Location = New System.Drawing.Point(318, 0)
        Me.btnFind_dj.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFind_dj.Name = "btnFind_dj"
        Me.btnFind_dj.Size = New System.Drawing.Size(101, 38)
        Me.btnFind_dj.TabIndex = 4
        Me.btnFind_dj.Text = "F5 查找单据"
        Me.btnFind_dj.UseVisualStyleBackColor = True
        '
        'btnnextdj
        '
        Me.btnnextdj.AutoSize = True
        Me.btnnextdj.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnnextdj.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnnextdj.Location = New System.Drawing.Point(239, 0)
        Me.btnnextdj.Margin = New System.Windows.Forms.Padding(4)
        Me.btnnextdj.Name = "btnnextdj"
        Me.btnnextdj.Size = New System.Drawing.Size(79, 38)
        Me.btnnextdj.TabIndex = 3
        Me.btnnextdj.Text = "F11 下单"
        Me.btnnextdj.UseVisualStyleBackColor = True
        '
        'btnupdj
        '
        Me.btnupdj.AutoSize = True
        Me.btnupdj.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnupdj.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnupdj.Location = New System.Drawing.Point(160, 0)
        Me.btnupdj.Margin = New System.Windows.Forms.Padding(4)
        Me.btnupdj.Name = "btnupdj"
        Me.btnupdj.Size = New System.Drawing.Size(79, 38)
        Me.btnupdj.TabIndex = 2
        Me.btnupdj.Text = "F10 上单"
        Me.btnupdj.UseVisualStyleBackColor = True
        '
        'Pan_btn
        '
        Me.Pan_btn.BackColor = System.Drawing.Color.Silver
        Me.Pan_btn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pan_btn.Controls.Add(Me.Panel1)
        Me.Pan_btn.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_btn.Location = New System.Drawing.Point(0, 58)
        Me.Pan_btn.Margin = New System.Windows.Forms.Padding(4)
        Me.Pan_btn.Name = "Pan_btn"
        Me.Pan_btn.Padding = New System.Windows.Forms.Padding(6)
        Me.Pan_btn.Size = New System.Drawing.Size(1368, 54)
        Me.Pan_btn.TabIndex = 3
        '
        'ContextMenuStrip_tool
        '
        Me.ContextMenuStrip_tool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.调整折扣ToolStripMenuItem, Me.调整数量ToolStripMenuItem, Me.相同商品进行合并ToolStripMenuItem})
        Me.ContextMenuStrip_tool.Name = "ContextMenuStrip_tool"
        Me.ContextMenuStrip_tool.Size = New System.Drawing.Size(199, 76)
        '
        '调整折扣ToolStripMenuItem
        '
        Me.调整折扣ToolStripMenuItem.Name = "调整折扣ToolStripMenuItem"
        Me.调整折扣ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.调整折扣ToolStripMenuItem.Text = "调整折扣"
        '
        '调整数量ToolStripMenuItem
        '
        Me.调整数量ToolStripMenuItem.Name = "调整数量ToolStripMenuItem"
        Me.调整数量ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.调整数量ToolStripMenuItem.Text = "调整数量"
        '
        '相同商品进行合并ToolStripMenuItem
        '
        Me.相同商品进行合并ToolStripMenuItem.Name = "相同商品进行合并ToolStripMenuItem"
        Me.相同商品进行合并ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.相同商品进行合并ToolStripMenuItem.Text = "相同商品进行合并"
        '
        'ContextMenuStrip_Look
        '
        Me.ContextMenuStrip_Look.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.查看单据利润ToolStripMenuItem, Me.ToolStripSeparator3, Me.查看本单的操作记录ToolStripMenuItem, Me.查看本单的结算记录ToolStripMenuItem})
        Me.ContextMenuStrip_Look.Name = "ContextMenuStrip_Look"
        Me.ContextMenuStrip_Look.Size = New System.Drawing.Size(214, 82)
        '
        '查看单据利润ToolStripMenuItem
        '
        Me.查看单据利润ToolStripMenuItem.Name = "查看单据利润ToolStripMenuItem"
        Me.查看单据利润ToolStripMenuItem.Size = New System.Drawing.Size(213, 24)
        Me.查看单据利润ToolStripMenuItem.Text = "查看单据利润"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(210, 6)
        '
        '查看本单的操作记录ToolStripMenuItem
        '
        Me.查看本单的操作记录ToolStripMenuItem.Name = "查看本单的操作记录ToolStripMenuItem"
        Me.查看本单的操作记录ToolStripMenuItem.Size = New System.Drawing.Size(213, 24)
        Me.查看本单的操作记录ToolStripMenuItem.Text = "查看本单的操作记录"
        '
        '查看本单的结算记录ToolStripMenuItem
        '
        Me.查看本单的结算记录ToolStripMenuItem.Name = "查看本单的结算记录ToolStripMenuItem"
        Me.查看本单的结算记录ToolStripMenuItem.Size = New System.Drawing.Size(213, 24)
        Me.查看本单的结算记录ToolStripMenuItem.Text = "查看本单的结算记录"
        '
        'ContextMenuStrip_sp
        '
        Me.ContextMenuStrip_sp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.查看商品ToolStripMenuItem, Me.复制商品编号ToolStripMenuItem, Me.复制条形码ToolStripMenuItem, Me.复制商品名称ToolStripMenuItem})
        Me.ContextMenuStrip_sp.Name = "ContextMenuStrip_xsjr"
        Me.ContextMenuStrip_sp.Size = New System.Drawing.Size(169, 100)
        '
        '查看商品ToolStripMenuItem
        '
        Me.查看商品ToolStripMenuItem.Name = "查看商品ToolStripMenuItem"
        Me.查看商品ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.查看商品ToolStripMenuItem.Text = "查看商品"
        '
        '复制商品编号ToolStripMenuItem
        '
        Me.复制商品编号ToolStripMenuItem.Name = "复制商品编号ToolStripMenuItem"
        Me.复制商品编号ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.复制商品编号ToolStripMenuItem.Text = "复制商品编号"
        '
        '复制条形码ToolStripMenuItem
        '
        Me.复制条形码ToolStripMenuItem.Name = "复制条形码ToolStripMenuItem"
        Me.复制条形码ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.复制条形码ToolStripMenuItem.Text = "复制条形码"
        '
        '复制商品名称ToolStripMenuItem
        '
        Me.复制商品名称ToolStripMenuItem.Name = "复制商品名称ToolStripMenuItem"
        Me.复制商品名称ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.复制商品名称ToolStripMenuItem.Text = "复制商品名称"
        '
        'ContextMenuStrip_xsjr
        '
        Me.ContextMenuStrip_xsjr.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.查看客户ToolStripMenuItem})
        Me.ContextMenuStrip_xsjr.Name = "ContextMenuStrip_xsjr"
        Me.ContextMenuStrip_xsjr.Size = New System.Drawing.Size(139, 28)
        '
        '查看客户ToolStripMenuItem
        '
        Me.查看客户ToolStripMenuItem.Name = "查看客户ToolStripMenuItem"
        Me.查看客户ToolStripMenuItem.Size = New System.Drawing.Size(138, 24)
        Me.查看客户ToolStripMenuItem.Text = "查看客户"
        '
        'PanInput_sp
        '
        Me.PanInput_sp.BackColor = System.Drawing.Color.DarkTurquoise
        Me.PanInput_sp.Controls.Add(Me.TxtSpbh)
        Me.PanInput_sp.Controls.Add(Me.BtnSelect_spbh)
        Me.PanInput_sp.Controls.Add(Me.Label5)
        Me.PanInput_sp.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanInput_sp.Location = New System.Drawing.Point(0, 291)
        Me.PanInput_sp.Margin = New System.Windows.Forms.Padding(4)
        Me.PanInput_sp.Name = "PanInput_sp"
        Me.PanInput_sp.Size = New System.Drawing.Size(1368, 58)
        Me.PanInput_sp.TabIndex = 677
        '
        'TxtSpbh
        '
        Me.TxtSpbh.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSpbh.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtSpbh.Location = New System.Drawing.Point(240, 18)
        Me.TxtSpbh.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtSpbh.Name = "TxtSpbh"
        Me.TxtSpbh.Size = New System.Drawing.Size(187, 28)
        Me.TxtSpbh.TabIndex = 0
        '
        'BtnSelect_spbh
        '
        Me.BtnSelect_spbh.AutoSize = True
        Me.BtnSelect_spbh.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnSelect_spbh.Image = My.Resources.Resources.放大镜
        Me.BtnSelect_spbh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelect_spbh.Location = New System.Drawing.Point(435, 17)
        Me.BtnSelect_spbh.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSelect_spbh.Name = "BtnSelect_spbh"
        Me.BtnSelect_spbh.Size = New System.Drawing.Size(64, 29)
        Me.BtnSelect_spbh.TabIndex = 1
        Me.BtnSelect_spbh.Text = "  F3"
        Me.BtnSelect_spbh.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(22, 27)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(206, 19)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "编号\条码\品名(F1):"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblock_readme
        '
        Me.lblock_readme.AutoSize = True
        Me.lblock_readme.BackColor = System.Drawing.Color.Red
        Me.lblock_readme.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblock_readme.ForeColor = System.Drawing.Color.White
        Me.lblock_readme.Location = New System.Drawing.Point(195, 8)
        Me.lblock_readme.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblock_readme.Name = "lblock_readme"
        Me.lblock_readme.Size = New System.Drawing.Size(494, 17)
        Me.lblock_readme.TabIndex = 735
        Me.lblock_readme.Text = "当前工号的权限不允许修改删除不是自已门店录入的业务单据"
        Me.lblock_readme.Visible = False
        '
        'frmpf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btnclose
        Me.ClientSize = New System.Drawing.Size(1368, 708)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.PanInput_sp)
        Me.Controls.Add(Me.pan_maininfo)
        Me.Controls.Add(Me.Pan_btn)
        Me.Controls.Add(Me.Panmain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmpf"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panmain.ResumeLayout(False)
        Me.Panmain.PerformLayout()
        Me.pan_maininfo.ResumeLayout(False)
        Me.pan_maininfo.PerformLayout()
        CType(Me.dgvxsjr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Pan_btn.ResumeLayout(False)
        Me.ContextMenuStrip_tool.ResumeLayout(False)
        Me.ContextMenuStrip_Look.ResumeLayout(False)
        Me.ContextMenuStrip_sp.ResumeLayout(False)
        Me.ContextMenuStrip_xsjr.ResumeLayout(False)
        Me.PanInput_sp.ResumeLayout(False)
        Me.PanInput_sp.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
