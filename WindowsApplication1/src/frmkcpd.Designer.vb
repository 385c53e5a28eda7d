Partial Class frmkcpd
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Txtdjbh = New System.Windows.Forms.TextBox()
        Me.cmbck = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.DTPrq = New System.Windows.Forms.DateTimePicker()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Pan_btn = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.BtnHelp = New System.Windows.Forms.Button()
        Me.BtnDgvSet = New System.Windows.Forms.Button()
        Me.BtnPrn = New System.Windows.Forms.Button()
        Me.btnTool = New System.Windows.Forms.Button()
        Me.Btndelrow = New System.Windows.Forms.Button()
        Me.Btncls = New System.Windows.Forms.Button()
        Me.btnFind_dj = New System.Windows.Forms.Button()
        Me.BtnLook = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pan_maininfo = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtjqbh = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbdjbz = New System.Windows.Forms.ComboBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.txtgh = New System.Windows.Forms.TextBox()
        Me.txtStoreName = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.LBhjje = New System.Windows.Forms.Label()
        Me.LBhjsl = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LBykhjsl = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LBpdqhjje = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LBpdqhjsl = New System.Windows.Forms.Label()
        Me.Lbykhjje = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip_tool = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.调整数量ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.显示所有行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.只显示有盈亏的行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.清除商品的盘点标记ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.导入当前仓库中未被盘点过的商品并置数量为0ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.批量导入商品ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip_Look = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.查看上一张单据ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.查看下一张单据ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.查看本单的操作记录ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip_sp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.查看商品ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.复制商品编号ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.复制条形码ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.复制商品名称ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanInput_sp = New System.Windows.Forms.Panel()
        Me.TxtSpbh = New System.Windows.Forms.TextBox()
        Me.BtnSelect_spbh = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblock_readme = New System.Windows.Forms.Label()
        Me.Panel5.SuspendLayout()
        Me.Pan_btn.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pan_maininfo.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_tool.SuspendLayout()
        Me.ContextMenuStrip_Look.SuspendLayout()
        Me.ContextMenuStrip_sp.SuspendLayout()
        Me.PanInput_sp.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel5.Controls.Add(Me.lblock_readme)
        Me.Panel5.Controls.Add(Me.LBmain)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1344, 58)
        Me.Panel5.TabIndex = 96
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
        Me.LBmain.Text = "库存盘点"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(514, 12)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(75, 15)
        Me.Label10.TabIndex = 625
        Me.Label10.Text = "盘点单号:"
        '
        'Txtdjbh
        '
        Me.Txtdjbh.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Txtdjbh.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txtdjbh.Location = New System.Drawing.Point(598, 10)
        Me.Txtdjbh.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtdjbh.Name = "Txtdjbh"
        Me.Txtdjbh.ReadOnly = True
        Me.Txtdjbh.Size = New System.Drawing.Size(139, 18)
        Me.Txtdjbh.TabIndex = 623
        Me.Txtdjbh.TabStop = False
        Me.Txtdjbh.Text = "344"
        '
        'cmbck
        '
        Me.cmbck.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbck.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbck.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbck.FormattingEnabled = True
        Me.cmbck.Location = New System.Drawing.Point(107, 14)
        Me.cmbck.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbck.Name = "cmbck"
        Me.cmbck.Size = New System.Drawing.Size(213, 23)
        Me.cmbck.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(17, 20)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(75, 15)
        Me.Label15.TabIndex = 649
        Me.Label15.Text = "盘点仓库:"
        '
        'DTPrq
        '
        Me.DTPrq.Location = New System.Drawing.Point(107, 47)
        Me.DTPrq.Margin = New System.Windows.Forms.Padding(4)
        Me.DTPrq.Name = "DTPrq"
        Me.DTPrq.Size = New System.Drawing.Size(211, 25)
        Me.DTPrq.TabIndex = 1
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(17, 56)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(75, 15)
        Me.Label29.TabIndex = 652
        Me.Label29.Text = "盘点日期:"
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
        Me.Pan_btn.Size = New System.Drawing.Size(1344, 54)
        Me.Pan_btn.TabIndex = 3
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
        Me.Panel1.Controls.Add(Me.BtnLook)
        Me.Panel1.Controls.Add(Me.BtnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(6)
        Me.Panel1.Size = New System.Drawing.Size(1077, 50)
        Me.Panel1.TabIndex = 0
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(845, 6)
        Me.Btnclose.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(90, 38)
        Me.Btnclose.TabIndex = 9
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'BtnHelp
        '
        Me.BtnHelp.AutoSize = True
        Me.BtnHelp.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnHelp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnHelp.Location = New System.Drawing.Point(755, 6)
        Me.BtnHelp.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnHelp.Name = "BtnHelp"
        Me.BtnHelp.Size = New System.Drawing.Size(90, 38)
        Me.BtnHelp.TabIndex = 8
        Me.BtnHelp.Text = "&H 帮助"
        Me.BtnHelp.UseVisualStyleBackColor = True
        '
        'BtnDgvSet
        '
        Me.BtnDgvSet.AutoSize = True
        Me.BtnDgvSet.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnDgvSet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDgvSet.Location = New System.Drawing.Point(665, 6)
        Me.BtnDgvSet.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnDgvSet.Name = "BtnDgvSet"
        Me.BtnDgvSet.Size = New System.Drawing.Size(90, 38)
        Me.BtnDgvSet.TabIndex = 7
        Me.BtnDgvSet.Text = "表格设置"
        Me.BtnDgvSet.UseVisualStyleBackColor = True
        '
        'BtnPrn
        '
        Me.BtnPrn.AutoSize = True
        Me.BtnPrn.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnPrn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrn.Location = New System.Drawing.Point(557, 6)
        Me.BtnPrn.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnPrn.Name = "BtnPrn"
        Me.BtnPrn.Size = New System.Drawing.Size(108, 38)
        Me.BtnPrn.TabIndex = 6
        Me.BtnPrn.Text = "&P 打印、导出"
        Me.BtnPrn.UseVisualStyleBackColor = True
        '
        'btnTool
        '
        Me.btnTool.AutoSize = True
        Me.btnTool.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnTool.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTool.Location = New System.Drawing.Point(467, 6)
        Me.btnTool.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTool.Name = "btnTool"
        Me.btnTool.Size = New System.Drawing.Size(90, 38)
        Me.btnTool.TabIndex = 5
        Me.btnTool.Text = "&T 工具▼"
        Me.btnTool.UseVisualStyleBackColor = True
        '
        'Btndelrow
        '
        Me.Btndelrow.AutoSize = True
        Me.Btndelrow.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btndelrow.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btndelrow.Location = New System.Drawing.Point(377, 6)
        Me.Btndelrow.Margin = New System.Windows.Forms.Padding(4)
        Me.Btndelrow.Name = "Btndelrow"
        Me.Btndelrow.Size = New System.Drawing.Size(90, 38)
        Me.Btndelrow.TabIndex = 4
        Me.Btndelrow.Text = "F7 删除行"
        Me.Btndelrow.UseVisualStyleBackColor = True
        '
        'Btncls
        '
        Me.Btncls.AutoSize = True
        Me.Btncls.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btncls.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btncls.Location = New System.Drawing.Point(287, 6)
        Me.Btncls.Margin = New System.Windows.Forms.Padding(4)
        Me.Btncls.Name = "Btncls"
        Me.Btncls.Size = New System.Drawing.Size(90, 38)
        Me.Btncls.TabIndex = 3
        Me.Btncls.Text = "F4 清空"
        Me.Btncls.UseVisualStyleBackColor = True
        '
        'btnFind_dj
        '
        Me.btnFind_dj.AutoSize = True
        Me.btnFind_dj.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnFind_dj.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFind_dj.Location = New System.Drawing.Point(186, 6)
        Me.btnFind_dj.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFind_dj.Name = "btnFind_dj"
        Me.btnFind_dj.Size = New System.Drawing.Size(101, 38)
        Me.btnFind_dj.TabIndex = 2
        Me.btnFind_dj.Text = "F5 查找单据"
        Me.btnFind_dj.UseVisualStyleBackColor = True
        '
        'BtnLook
        '
        Me.BtnLook.AutoSize = True
        Me.BtnLook.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnLook.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnLook.Location = New System.Drawing.Point(96, 6)
        Me.BtnLook.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnLook.Name = "BtnLook"
        Me.BtnLook.Size = New System.Drawing.Size(90, 38)
        Me.BtnLook.TabIndex = 1
        Me.BtnLook.Text = "&L 查看▼"
        Me.BtnLook.UseVisualStyleBackColor = True
        '
        'BtnSave
        '
        Me.BtnSave.AutoSize = True
        Me.BtnSave.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSave.Location = New System.Drawing.Point(6, 6)
        Me.BtnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(90, 38)
        Me.BtnSave.TabIndex = 0
        Me.BtnSave.Text = "&S 保存"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(745, 37)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 15)
        Me.Label2.TabIndex = 655
        Me.Label2.Text = "盘点数量合计:"
        '
        'pan_maininfo
        '
        Me.pan_maininfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pan_maininfo.Controls.Add(Me.Label4)
        Me.pan_maininfo.Controls.Add(Me.txtjqbh)
        Me.pan_maininfo.Controls.Add(Me.Label7)
        Me.pan_maininfo.Controls.Add(Me.cmbdjbz)
        Me.pan_maininfo.Controls.Add(Me.Panel9)
        Me.pan_maininfo.Controls.Add(Me.txtgh)
        Me.pan_maininfo.Controls.Add(Me.txtStoreName)
        Me.pan_maininfo.Controls.Add(Me.Txtdjbh)
        Me.pan_maininfo.Controls.Add(Me.Panel3)
        Me.pan_maininfo.Controls.Add(Me.Label12)
        Me.pan_maininfo.Controls.Add(Me.Panel8)
        Me.pan_maininfo.Controls.Add(Me.Label6)
        Me.pan_maininfo.Controls.Add(Me.Panel2)
        Me.pan_maininfo.Controls.Add(Me.Panel7)
        Me.pan_maininfo.Controls.Add(Me.Label10)
        Me.pan_maininfo.Controls.Add(Me.LBhjje)
        Me.pan_maininfo.Controls.Add(Me.LBhjsl)
        Me.pan_maininfo.Controls.Add(Me.Label3)
        Me.pan_maininfo.Controls.Add(Me.LBykhjsl)
        Me.pan_maininfo.Controls.Add(Me.Label2)
        Me.pan_maininfo.Controls.Add(Me.Label5)
        Me.pan_maininfo.Controls.Add(Me.LBpdqhjje)
        Me.pan_maininfo.Controls.Add(Me.Label13)
        Me.pan_maininfo.Controls.Add(Me.LBpdqhjsl)
        Me.pan_maininfo.Controls.Add(Me.Lbykhjje)
        Me.pan_maininfo.Controls.Add(Me.Label1)
        Me.pan_maininfo.Controls.Add(Me.Label8)
        Me.pan_maininfo.Controls.Add(Me.Label11)
        Me.pan_maininfo.Controls.Add(Me.DTPrq)
        Me.pan_maininfo.Controls.Add(Me.Label29)
        Me.pan_maininfo.Controls.Add(Me.cmbck)
        Me.pan_maininfo.Controls.Add(Me.Label9)
        Me.pan_maininfo.Controls.Add(Me.Label15)
        Me.pan_maininfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pan_maininfo.Location = New System.Drawing.Point(0, 112)
        Me.pan_maininfo.Margin = New System.Windows.Forms.Padding(4)
        Me.pan_maininfo.Name = "pan_maininfo"
        Me.pan_maininfo.Size = New System.Drawing.Size(1344, 151)
        Me.pan_maininfo.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(154, 131)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(202, 15)
        Me.Label4.TabIndex = 726
        Me.Label4.Text = "字体颜色为红色，说明是盘亏"
        '
        'txtjqbh
        '
        Me.txtjqbh.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtjqbh.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtjqbh.Location = New System.Drawing.Point(598, 36)
        Me.txtjqbh.Margin = New System.Windows.Forms.Padding(4)
        Me.txtjqbh.Name = "txtjqbh"
        Me.txtjqbh.ReadOnly = True
        Me.txtjqbh.Size = New System.Drawing.Size(139, 18)
        Me.txtjqbh.TabIndex = 724
        Me.txtjqbh.Text = "344"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(514, 37)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 15)
        Me.Label7.TabIndex = 723
        Me.Label7.Text = "机器编号:"
        '
        'cmbdjbz
        '
        Me.cmbdjbz.FormattingEnabled = True
        Me.cmbdjbz.Location = New System.Drawing.Point(107, 81)
        Me.cmbdjbz.Name = "cmbdjbz"
        Me.cmbdjbz.Size = New System.Drawing.Size(331, 23)
        Me.cmbdjbz.TabIndex = 2
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Silver
        Me.Panel9.Location = New System.Drawing.Point(481, 0)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(4, 174)
        Me.Panel9.TabIndex = 685
        '
        'txtgh
        '
        Me.txtgh.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtgh.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtgh.Location = New System.Drawing.Point(598, 59)
        Me.txtgh.Margin = New System.Windows.Forms.Padding(4)
        Me.txtgh.Name = "txtgh"
        Me.txtgh.ReadOnly = True
        Me.txtgh.Size = New System.Drawing.Size(139, 18)
        Me.txtgh.TabIndex = 681
        Me.txtgh.TabStop = False
        Me.txtgh.Text = "344"
        '
        'txtStoreName
        '
        Me.txtStoreName.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtStoreName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStoreName.Location = New System.Drawing.Point(829, 10)
        Me.txtStoreName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStoreName.Name = "txtStoreName"
        Me.txtStoreName.ReadOnly = True
        Me.txtStoreName.Size = New System.Drawing.Size(139, 18)
        Me.txtStoreName.TabIndex = 679
        Me.txtStoreName.TabStop = False
        Me.txtStoreName.Text = "344"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(517, 85)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(181, 2)
        Me.Panel3.TabIndex = 684
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(514, 60)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 15)
        Me.Label12.TabIndex = 680
        Me.Label12.Text = "制单工号:"
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Location = New System.Drawing.Point(517, 140)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(181, 2)
        Me.Panel8.TabIndex = 683
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(745, 12)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 15)
        Me.Label6.TabIndex = 678
        Me.Label6.Text = "门店名称:"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(748, 85)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(181, 2)
        Me.Panel2.TabIndex = 674
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Location = New System.Drawing.Point(748, 140)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(181, 2)
        Me.Panel7.TabIndex = 675
        '
        'LBhjje
        '
        Me.LBhjje.AutoSize = True
        Me.LBhjje.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBhjje.Location = New System.Drawing.Point(858, 60)
        Me.LBhjje.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBhjje.Name = "LBhjje"
        Me.LBhjje.Size = New System.Drawing.Size(39, 15)
        Me.LBhjje.TabIndex = 670
        Me.LBhjje.Text = "0.00"
        '
        'LBhjsl
        '
        Me.LBhjsl.AutoSize = True
        Me.LBhjsl.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBhjsl.Location = New System.Drawing.Point(858, 37)
        Me.LBhjsl.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBhjsl.Name = "LBhjsl"
        Me.LBhjsl.Size = New System.Drawing.Size(39, 15)
        Me.LBhjsl.TabIndex = 669
        Me.LBhjsl.Text = "0.00"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(745, 60)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 15)
        Me.Label3.TabIndex = 658
        Me.Label3.Text = "盘点金额合计:"
        '
        'LBykhjsl
        '
        Me.LBykhjsl.AutoSize = True
        Me.LBykhjsl.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBykhjsl.Location = New System.Drawing.Point(628, 96)
        Me.LBykhjsl.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBykhjsl.Name = "LBykhjsl"
        Me.LBykhjsl.Size = New System.Drawing.Size(39, 15)
        Me.LBykhjsl.TabIndex = 673
        Me.LBykhjsl.Text = "0.00"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(107, 110)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(300, 15)
        Me.Label5.TabIndex = 676
        Me.Label5.Text = "说明:背景颜色为红色的是已经盘点过的商品"
        '
        'LBpdqhjje
        '
        Me.LBpdqhjje.AutoSize = True
        Me.LBpdqhjje.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBpdqhjje.Location = New System.Drawing.Point(874, 114)
        Me.LBpdqhjje.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBpdqhjje.Name = "LBpdqhjje"
        Me.LBpdqhjje.Size = New System.Drawing.Size(39, 15)
        Me.LBpdqhjje.TabIndex = 668
        Me.LBpdqhjje.Text = "0.00"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label13.Location = New System.Drawing.Point(514, 96)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(105, 15)
        Me.Label13.TabIndex = 672
        Me.Label13.Text = "盈亏数量合计:"
        '
        'LBpdqhjsl
        '
        Me.LBpdqhjsl.AutoSize = True
        Me.LBpdqhjsl.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBpdqhjsl.Location = New System.Drawing.Point(874, 93)
        Me.LBpdqhjsl.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBpdqhjsl.Name = "LBpdqhjsl"
        Me.LBpdqhjsl.Size = New System.Drawing.Size(39, 15)
        Me.LBpdqhjsl.TabIndex = 667
        Me.LBpdqhjsl.Text = "0.00"
        '
        'Lbykhjje
        '
        Me.Lbykhjje.AutoSize = True
        Me.Lbykhjje.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lbykhjje.Location = New System.Drawing.Point(628, 119)
        Me.Lbykhjje.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbykhjje.Name = "Lbykhjje"
        Me.Lbykhjje.Size = New System.Drawing.Size(39, 15)
        Me.Lbykhjje.TabIndex = 671
        Me.Lbykhjje.Text = "0.00"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(745, 117)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 15)
        Me.Label1.TabIndex = 662
        Me.Label1.Text = "盘点前金额合计:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(745, 96)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 15)
        Me.Label8.TabIndex = 660
        Me.Label8.Text = "盘点前数量合计:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(17, 91)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(75, 15)
        Me.Label11.TabIndex = 666
        Me.Label11.Text = "单据备注:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(514, 117)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(105, 15)
        Me.Label9.TabIndex = 664
        Me.Label9.Text = "盈亏金额合计:"
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToOrderColumns = True
        Me.DGV.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGV.Location = New System.Drawing.Point(0, 321)
        Me.DGV.Margin = New System.Windows.Forms.Padding(4)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowTemplate.Height = 23
        Me.DGV.Size = New System.Drawing.Size(1344, 414)
        Me.DGV.TabIndex = 2
        '
        'ContextMenuStrip_tool
        '
        Me.ContextMenuStrip_tool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.调整数量ToolStripMenuItem, Me.显示所有行ToolStripMenuItem, Me.只显示有盈亏的行ToolStripMenuItem, Me.ToolStripSeparator3, Me.清除商品的盘点标记ToolStripMenuItem, Me.导入当前仓库中未被盘点过的商品并置数量为0ToolStripMenuItem, Me.批量导入商品ToolStripMenuItem})
        Me.ContextMenuStrip_tool.Name = "ContextMenuStrip_tool"
        Me.ContextMenuStrip_tool.Size = New System.Drawing.Size(403, 154)
        '
        '调整数量ToolStripMenuItem
        '
        Me.调整数量ToolStripMenuItem.Name = "调整数量ToolStripMenuItem"
        Me.调整数量ToolStripMenuItem.Size = New System.Drawing.Size(402, 24)
        Me.调整数量ToolStripMenuItem.Text = "调整数量"
        '
        '显示所有行ToolStripMenuItem
        '
        Me.显示所有行ToolStripMenuItem.Name = "显示所有行ToolStripMenuItem"
        Me.显示所有行ToolStripMenuItem.Size = New System.Drawing.Size(402, 24)
        Me.显示所有行ToolStripMenuItem.Text = "显示所有行"
        '
        '只显示有盈亏的行ToolStripMenuItem
        '
        Me.只显示有盈亏的行ToolStripMenuItem.Name = "只显示有盈亏的行ToolStripMenuItem"
        Me.只显示有盈亏的行ToolStripMenuItem.Size = New System.Drawing.Size(402, 24)
        Me.只显示有盈亏的行ToolStripMenuItem.Text = "只显示有盈亏的行"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(399, 6)
        '
        '清除商品的盘点标记ToolStripMenuItem
        '
        Me.清除商品的盘点标记ToolStripMenuItem.Name = "清除商品的盘点标记ToolStripMenuItem"
        Me.清除商品的盘点标记ToolStripMenuItem.Size = New System.Drawing.Size(402, 24)
        Me.清除商品的盘点标记ToolStripMenuItem.Text = "清除商品的盘点标记"
        '
        '导入当前仓库中未被盘点过的商品并置数量为0ToolStripMenuItem
        '
        Me.导入当前仓库中未被盘点过的商品并置数量为0ToolStripMenuItem.Name = "导入当前仓库中未被盘点过的商品并置数量为0ToolStripMenuItem"
        Me.导入当前仓库中未被盘点过的商品并置数量为0ToolStripMenuItem.Size = New System.Drawing.Size(402, 24)
        Me.导入当前仓库中未被盘点过的商品并置数量为0ToolStripMenuItem.Text = "导入当前仓库中未被盘点过的商品、并置数量为0"
        '
        '批量导入商品ToolStripMenuItem
        '
        Me.批量导入商品ToolStripMenuItem.Name = "批量导入商品ToolStripMenuItem"
        Me.批量导入商品ToolStripMenuItem.Size = New System.Drawing.Size(402, 24)
        Me.批量导入商品ToolStripMenuItem.Text = "批量导入商品"
        '
        'ContextMenuStrip_Look
        '
        Me.ContextMenuStrip_Look.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.查看上一张单据ToolStripMenuItem, Me.查看下一张单据ToolStripMenuItem, Me.ToolStripSeparator1, Me.查看本单的操作记录ToolStripMenuItem})
        Me.ContextMenuStrip_Look.Name = "ContextMenuStrip_Look"
        Me.ContextMenuStrip_Look.Size = New System.Drawing.Size(214, 82)
        '
        '查看上一张单据ToolStripMenuItem
        '
        Me.查看上一张单据ToolStripMenuItem.Name = "查看上一张单据ToolStripMenuItem"
        Me.查看上一张单据ToolStripMenuItem.Size = New System.Drawing.Size(213, 24)
        Me.查看上一张单据ToolStripMenuItem.Text = "查看上一张单据"
        '
        '查看下一张单据ToolStripMenuItem
        '
        Me.查看下一张单据ToolStripMenuItem.Name = "查看下一张单据ToolStripMenuItem"
        Me.查看下一张单据ToolStripMenuItem.Size = New System.Drawing.Size(213, 24)
        Me.查看下一张单据ToolStripMenuItem.Text = "查看下一张单据"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(210, 6)
        '
        '查看本单的操作记录ToolStripMenuItem
        '
        Me.查看本单的操作记录ToolStripMenuItem.Name = "查看本单的操作记录ToolStripMenuItem"
        Me.查看本单的操作记录ToolStripMenuItem.Size = New System.Drawing.Size(213, 24)
        Me.查看本单的操作记录ToolStripMenuItem.Text = "查看本单的操作记录"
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
        'PanInput_sp
        '
        Me.PanInput_sp.BackColor = System.Drawing.Color.DarkTurquoise
        Me.PanInput_sp.Controls.Add(Me.TxtSpbh)
        Me.PanInput_sp.Controls.Add(Me.BtnSelect_spbh)
        Me.PanInput_sp.Controls.Add(Me.Label14)
        Me.PanInput_sp.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanInput_sp.Location = New System.Drawing.Point(0, 263)
        Me.PanInput_sp.Margin = New System.Windows.Forms.Padding(4)
        Me.PanInput_sp.Name = "PanInput_sp"
        Me.PanInput_sp.Size = New System.Drawing.Size(1344, 58)
        Me.PanInput_sp.TabIndex = 685
        '
        'TxtSpbh
        '
        Me.TxtSpbh.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSpbh.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtSpbh.Location = New System.Drawing.Point(240, 18)
        Me.TxtSpbh.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtSpbh.Name = "TxtSpbh"
        Me.TxtSpbh.Size = New System.Drawing.Size(198, 28)
        Me.TxtSpbh.TabIndex = 0
        '
        'BtnSelect_spbh
        '
        Me.BtnSelect_spbh.AutoSize = True
        Me.BtnSelect_spbh.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnSelect_spbh.Image = My.Resources.Resources.放大镜
        Me.BtnSelect_spbh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelect_spbh.Location = New System.Drawing.Point(446, 17)
        Me.BtnSelect_spbh.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSelect_spbh.Name = "BtnSelect_spbh"
        Me.BtnSelect_spbh.Size = New System.Drawing.Size(63, 30)
        Me.BtnSelect_spbh.TabIndex = 1
        Me.BtnSelect_spbh.Text = "  F3"
        Me.BtnSelect_spbh.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label14.Location = New System.Drawing.Point(22, 27)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(206, 19)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "编号\条码\品名(F1):"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblock_readme
        '
        Me.lblock_readme.AutoSize = True
        Me.lblock_readme.BackColor = System.Drawing.Color.Red
        Me.lblock_readme.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblock_readme.ForeColor = System.Drawing.Color.White
        Me.lblock_readme.Location = New System.Drawing.Point(185, 25)
        Me.lblock_readme.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblock_readme.Name = "lblock_readme"
        Me.lblock_readme.Size = New System.Drawing.Size(494, 17)
        Me.lblock_readme.TabIndex = 735
        Me.lblock_readme.Text = "当前工号的权限不允许修改删除不是自已门店录入的业务单据"
        Me.lblock_readme.Visible = False
        '
        'frmkcpd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btnclose
        Me.ClientSize = New System.Drawing.Size(1344, 735)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.PanInput_sp)
        Me.Controls.Add(Me.pan_maininfo)
        Me.Controls.Add(Me.Pan_btn)
        Me.Controls.Add(Me.Panel5)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmkcpd"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "库存盘点"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Pan_btn.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pan_maininfo.ResumeLayout(False)
        Me.pan_maininfo.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_tool.ResumeLayout(False)
        Me.ContextMenuStrip_Look.ResumeLayout(False)
        Me.ContextMenuStrip_sp.ResumeLayout(False)
        Me.PanInput_sp.ResumeLayout(False)
        Me.PanInput_sp.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
