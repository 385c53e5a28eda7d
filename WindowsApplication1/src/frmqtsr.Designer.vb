<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmqtsr
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.新增客户ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.将当前记录保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.更改客户ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.查看客户信息ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.ContextMenuStrip_KH = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmbdjbz = New System.Windows.Forms.ComboBox()
        Me.cmbjsr = New System.Windows.Forms.ComboBox()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.调整折扣ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnDgvSet = New System.Windows.Forms.Button()
        Me.BtnPrn = New System.Windows.Forms.Button()
        Me.BtnLB = New System.Windows.Forms.Button()
        Me.Btncls = New System.Windows.Forms.Button()
        Me.BtnFind_dj = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.相同商品进行合并ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip_tool = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.读回保存的记录ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Pan_btn = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panmain = New System.Windows.Forms.Panel()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.cmbjsfs = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txthjje = New System.Windows.Forms.TextBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.txtgh = New System.Windows.Forms.TextBox()
        Me.txtStoreName = New System.Windows.Forms.TextBox()
        Me.Txtdjbh = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.DTPrq = New System.Windows.Forms.DateTimePicker()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.pan_maininfo = New System.Windows.Forms.Panel()
        Me.Panjsje = New System.Windows.Forms.Panel()
        Me.txtyszk = New System.Windows.Forms.TextBox()
        Me.txtqlje = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtysje = New System.Windows.Forms.TextBox()
        Me.lbysje = New System.Windows.Forms.Label()
        Me.lbyszk = New System.Windows.Forms.Label()
        Me.Pangys = New System.Windows.Forms.Panel()
        Me.Uc_Gys1 = New Uc_Gys()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Pankh = New System.Windows.Forms.Panel()
        Me.Uc_kh1 = New Uc_kh()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Optdwtype_gs = New System.Windows.Forms.RadioButton()
        Me.Optdwtype_gys = New System.Windows.Forms.RadioButton()
        Me.Optdwtype_kh = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtjqbh = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtfpdh = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip_KH.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip_tool.SuspendLayout()
        Me.Pan_btn.SuspendLayout()
        Me.Panmain.SuspendLayout()
        Me.pan_maininfo.SuspendLayout()
        Me.Panjsje.SuspendLayout()
        Me.Pangys.SuspendLayout()
        Me.Pankh.SuspendLayout()
        Me.SuspendLayout()
        '
        '新增客户ToolStripMenuItem
        '
        Me.新增客户ToolStripMenuItem.Name = "新增客户ToolStripMenuItem"
        Me.新增客户ToolStripMenuItem.Size = New System.Drawing.Size(138, 24)
        Me.新增客户ToolStripMenuItem.Text = "新增客户"
        '
        '将当前记录保存ToolStripMenuItem
        '
        Me.将当前记录保存ToolStripMenuItem.Name = "将当前记录保存ToolStripMenuItem"
        Me.将当前记录保存ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.将当前记录保存ToolStripMenuItem.Text = "将当前记录保存"
        '
        '更改客户ToolStripMenuItem
        '
        Me.更改客户ToolStripMenuItem.Name = "更改客户ToolStripMenuItem"
        Me.更改客户ToolStripMenuItem.Size = New System.Drawing.Size(138, 24)
        Me.更改客户ToolStripMenuItem.Text = "更改客户"
        '
        '查看客户信息ToolStripMenuItem
        '
        Me.查看客户信息ToolStripMenuItem.Name = "查看客户信息ToolStripMenuItem"
        Me.查看客户信息ToolStripMenuItem.Size = New System.Drawing.Size(138, 24)
        Me.查看客户信息ToolStripMenuItem.Text = "查看客户"
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(613, 6)
        Me.Btnclose.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(90, 38)
        Me.Btnclose.TabIndex = 7
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip_KH
        '
        Me.ContextMenuStrip_KH.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.查看客户信息ToolStripMenuItem, Me.ToolStripSeparator1, Me.新增客户ToolStripMenuItem, Me.更改客户ToolStripMenuItem})
        Me.ContextMenuStrip_KH.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip_KH.Size = New System.Drawing.Size(139, 82)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(135, 6)
        '
        'cmbdjbz
        '
        Me.cmbdjbz.FormattingEnabled = True
        Me.cmbdjbz.Location = New System.Drawing.Point(467, 191)
        Me.cmbdjbz.Name = "cmbdjbz"
        Me.cmbdjbz.Size = New System.Drawing.Size(193, 23)
        Me.cmbdjbz.TabIndex = 7
        '
        'cmbjsr
        '
        Me.cmbjsr.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbjsr.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbjsr.FormattingEnabled = True
        Me.cmbjsr.Location = New System.Drawing.Point(795, 182)
        Me.cmbjsr.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbjsr.Name = "cmbjsr"
        Me.cmbjsr.Size = New System.Drawing.Size(174, 23)
        Me.cmbjsr.TabIndex = 10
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
        Me.DGV.Location = New System.Drawing.Point(0, 334)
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
        Me.DGV.Size = New System.Drawing.Size(1188, 527)
        Me.DGV.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(726, 188)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 15)
        Me.Label13.TabIndex = 709
        Me.Label13.Text = "经手人:"
        '
        '调整折扣ToolStripMenuItem
        '
        Me.调整折扣ToolStripMenuItem.Name = "调整折扣ToolStripMenuItem"
        Me.调整折扣ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.调整折扣ToolStripMenuItem.Text = "调整折扣"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Btnclose)
        Me.Panel1.Controls.Add(Me.BtnDgvSet)
        Me.Panel1.Controls.Add(Me.BtnPrn)
        Me.Panel1.Controls.Add(Me.BtnLB)
        Me.Panel1.Controls.Add(Me.Btncls)
        Me.Panel1.Controls.Add(Me.BtnFind_dj)
        Me.Panel1.Controls.Add(Me.BtnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(6)
        Me.Panel1.Size = New System.Drawing.Size(1053, 50)
        Me.Panel1.TabIndex = 0
        '
        'BtnDgvSet
        '
        Me.BtnDgvSet.AutoSize = True
        Me.BtnDgvSet.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnDgvSet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDgvSet.Location = New System.Drawing.Point(523, 6)
        Me.BtnDgvSet.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnDgvSet.Name = "BtnDgvSet"
        Me.BtnDgvSet.Size = New System.Drawing.Size(90, 38)
        Me.BtnDgvSet.TabIndex = 5
        Me.BtnDgvSet.Text = "表格设置"
        Me.BtnDgvSet.UseVisualStyleBackColor = True
        '
        'BtnPrn
        '
        Me.BtnPrn.AutoSize = True
        Me.BtnPrn.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnPrn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrn.Location = New System.Drawing.Point(415, 6)
        Me.BtnPrn.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnPrn.Name = "BtnPrn"
        Me.BtnPrn.Size = New System.Drawing.Size(108, 38)
        Me.BtnPrn.TabIndex = 4
        Me.BtnPrn.Text = "&P 打印、导出"
        Me.BtnPrn.UseVisualStyleBackColor = True
        '
        'BtnLB
        '
        Me.BtnLB.AutoSize = True
        Me.BtnLB.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnLB.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnLB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnLB.Location = New System.Drawing.Point(302, 6)
        Me.BtnLB.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnLB.Name = "BtnLB"
        Me.BtnLB.Size = New System.Drawing.Size(113, 38)
        Me.BtnLB.TabIndex = 3
        Me.BtnLB.Text = "收入类别管理"
        Me.BtnLB.UseVisualStyleBackColor = True
        '
        'Btncls
        '
        Me.Btncls.AutoSize = True
        Me.Btncls.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btncls.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btncls.Location = New System.Drawing.Point(212, 6)
        Me.Btncls.Margin = New System.Windows.Forms.Padding(4)
        Me.Btncls.Name = "Btncls"
        Me.Btncls.Size = New System.Drawing.Size(90, 38)
        Me.Btncls.TabIndex = 2
        Me.Btncls.Text = "&C 清 空"
        Me.Btncls.UseVisualStyleBackColor = True
        '
        'BtnFind_dj
        '
        Me.BtnFind_dj.AutoSize = True
        Me.BtnFind_dj.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnFind_dj.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnFind_dj.Location = New System.Drawing.Point(96, 6)
        Me.BtnFind_dj.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnFind_dj.Name = "BtnFind_dj"
        Me.BtnFind_dj.Size = New System.Drawing.Size(116, 38)
        Me.BtnFind_dj.TabIndex = 1
        Me.BtnFind_dj.Text = "F5 查找收入单"
        Me.BtnFind_dj.UseVisualStyleBackColor = True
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
        '相同商品进行合并ToolStripMenuItem
        '
        Me.相同商品进行合并ToolStripMenuItem.Name = "相同商品进行合并ToolStripMenuItem"
        Me.相同商品进行合并ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.相同商品进行合并ToolStripMenuItem.Text = "相同商品进行合并"
        '
        'ContextMenuStrip_tool
        '
        Me.ContextMenuStrip_tool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.调整折扣ToolStripMenuItem, Me.相同商品进行合并ToolStripMenuItem, Me.ToolStripSeparator2, Me.将当前记录保存ToolStripMenuItem, Me.读回保存的记录ToolStripMenuItem})
        Me.ContextMenuStrip_tool.Name = "ContextMenuStrip_tool"
        Me.ContextMenuStrip_tool.Size = New System.Drawing.Size(199, 106)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(195, 6)
        '
        '读回保存的记录ToolStripMenuItem
        '
        Me.读回保存的记录ToolStripMenuItem.Name = "读回保存的记录ToolStripMenuItem"
        Me.读回保存的记录ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.读回保存的记录ToolStripMenuItem.Text = "读回保存的记录"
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
        Me.Pan_btn.Size = New System.Drawing.Size(1188, 54)
        Me.Pan_btn.TabIndex = 676
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Silver
        Me.Panel2.Location = New System.Drawing.Point(687, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(5, 221)
        Me.Panel2.TabIndex = 707
        '
        'Panmain
        '
        Me.Panmain.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panmain.Controls.Add(Me.LBmain)
        Me.Panmain.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panmain.Location = New System.Drawing.Point(0, 0)
        Me.Panmain.Margin = New System.Windows.Forms.Padding(4)
        Me.Panmain.Name = "Panmain"
        Me.Panmain.Size = New System.Drawing.Size(1188, 58)
        Me.Panmain.TabIndex = 677
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.ForeColor = System.Drawing.Color.Black
        Me.LBmain.Location = New System.Drawing.Point(16, 19)
        Me.LBmain.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(116, 25)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "其它收入"
        '
        'cmbjsfs
        '
        Me.cmbjsfs.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbjsfs.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbjsfs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbjsfs.FormattingEnabled = True
        Me.cmbjsfs.Location = New System.Drawing.Point(467, 20)
        Me.cmbjsfs.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbjsfs.Name = "cmbjsfs"
        Me.cmbjsfs.Size = New System.Drawing.Size(193, 23)
        Me.cmbjsfs.TabIndex = 5
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(381, 29)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(75, 15)
        Me.Label17.TabIndex = 705
        Me.Label17.Text = "结算方式:"
        '
        'txthjje
        '
        Me.txthjje.Location = New System.Drawing.Point(467, 56)
        Me.txthjje.Margin = New System.Windows.Forms.Padding(4)
        Me.txthjje.Name = "txthjje"
        Me.txthjje.ReadOnly = True
        Me.txthjje.Size = New System.Drawing.Size(105, 25)
        Me.txthjje.TabIndex = 697
        Me.txthjje.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Silver
        Me.Panel9.Location = New System.Drawing.Point(357, 0)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(5, 221)
        Me.Panel9.TabIndex = 685
        '
        'txtgh
        '
        Me.txtgh.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtgh.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtgh.Location = New System.Drawing.Point(795, 90)
        Me.txtgh.Margin = New System.Windows.Forms.Padding(4)
        Me.txtgh.Name = "txtgh"
        Me.txtgh.ReadOnly = True
        Me.txtgh.Size = New System.Drawing.Size(100, 18)
        Me.txtgh.TabIndex = 681
        Me.txtgh.Text = "344"
        '
        'txtStoreName
        '
        Me.txtStoreName.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtStoreName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStoreName.Location = New System.Drawing.Point(795, 39)
        Me.txtStoreName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStoreName.Name = "txtStoreName"
        Me.txtStoreName.ReadOnly = True
        Me.txtStoreName.Size = New System.Drawing.Size(100, 18)
        Me.txtStoreName.TabIndex = 679
        Me.txtStoreName.Text = "344"
        '
        'Txtdjbh
        '
        Me.Txtdjbh.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Txtdjbh.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txtdjbh.Location = New System.Drawing.Point(795, 12)
        Me.Txtdjbh.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtdjbh.Name = "Txtdjbh"
        Me.Txtdjbh.ReadOnly = True
        Me.Txtdjbh.Size = New System.Drawing.Size(100, 18)
        Me.Txtdjbh.TabIndex = 623
        Me.Txtdjbh.Text = "344"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(711, 91)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 15)
        Me.Label12.TabIndex = 680
        Me.Label12.Text = "制单工号:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(711, 40)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 15)
        Me.Label6.TabIndex = 678
        Me.Label6.Text = "门店名称:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(711, 15)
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
        Me.Label3.Location = New System.Drawing.Point(381, 65)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 15)
        Me.Label3.TabIndex = 658
        Me.Label3.Text = "合计金额:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(381, 197)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(75, 15)
        Me.Label11.TabIndex = 666
        Me.Label11.Text = "单据备注:"
        '
        'DTPrq
        '
        Me.DTPrq.Location = New System.Drawing.Point(795, 116)
        Me.DTPrq.Margin = New System.Windows.Forms.Padding(4)
        Me.DTPrq.Name = "DTPrq"
        Me.DTPrq.Size = New System.Drawing.Size(174, 25)
        Me.DTPrq.TabIndex = 8
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(711, 125)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(75, 15)
        Me.Label29.TabIndex = 652
        Me.Label29.Text = "制单日期:"
        '
        'pan_maininfo
        '
        Me.pan_maininfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pan_maininfo.Controls.Add(Me.Panjsje)
        Me.pan_maininfo.Controls.Add(Me.Pangys)
        Me.pan_maininfo.Controls.Add(Me.Pankh)
        Me.pan_maininfo.Controls.Add(Me.Optdwtype_gs)
        Me.pan_maininfo.Controls.Add(Me.Optdwtype_gys)
        Me.pan_maininfo.Controls.Add(Me.Optdwtype_kh)
        Me.pan_maininfo.Controls.Add(Me.Label4)
        Me.pan_maininfo.Controls.Add(Me.txtjqbh)
        Me.pan_maininfo.Controls.Add(Me.Label2)
        Me.pan_maininfo.Controls.Add(Me.txtfpdh)
        Me.pan_maininfo.Controls.Add(Me.Label1)
        Me.pan_maininfo.Controls.Add(Me.cmbdjbz)
        Me.pan_maininfo.Controls.Add(Me.cmbjsr)
        Me.pan_maininfo.Controls.Add(Me.Label13)
        Me.pan_maininfo.Controls.Add(Me.Panel2)
        Me.pan_maininfo.Controls.Add(Me.cmbjsfs)
        Me.pan_maininfo.Controls.Add(Me.Label17)
        Me.pan_maininfo.Controls.Add(Me.txthjje)
        Me.pan_maininfo.Controls.Add(Me.Panel9)
        Me.pan_maininfo.Controls.Add(Me.txtgh)
        Me.pan_maininfo.Controls.Add(Me.txtStoreName)
        Me.pan_maininfo.Controls.Add(Me.Txtdjbh)
        Me.pan_maininfo.Controls.Add(Me.Label12)
        Me.pan_maininfo.Controls.Add(Me.Label6)
        Me.pan_maininfo.Controls.Add(Me.Label10)
        Me.pan_maininfo.Controls.Add(Me.Label3)
        Me.pan_maininfo.Controls.Add(Me.Label11)
        Me.pan_maininfo.Controls.Add(Me.DTPrq)
        Me.pan_maininfo.Controls.Add(Me.Label29)
        Me.pan_maininfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pan_maininfo.Location = New System.Drawing.Point(0, 112)
        Me.pan_maininfo.Margin = New System.Windows.Forms.Padding(4)
        Me.pan_maininfo.Name = "pan_maininfo"
        Me.pan_maininfo.Size = New System.Drawing.Size(1188, 222)
        Me.pan_maininfo.TabIndex = 0
        '
        'Panjsje
        '
        Me.Panjsje.Controls.Add(Me.txtyszk)
        Me.Panjsje.Controls.Add(Me.txtqlje)
        Me.Panjsje.Controls.Add(Me.Label16)
        Me.Panjsje.Controls.Add(Me.txtysje)
        Me.Panjsje.Controls.Add(Me.lbysje)
        Me.Panjsje.Controls.Add(Me.lbyszk)
        Me.Panjsje.Location = New System.Drawing.Point(370, 82)
        Me.Panjsje.Name = "Panjsje"
        Me.Panjsje.Size = New System.Drawing.Size(263, 109)
        Me.Panjsje.TabIndex = 6
        '
        'txtyszk
        '
        Me.txtyszk.Location = New System.Drawing.Point(99, 75)
        Me.txtyszk.Margin = New System.Windows.Forms.Padding(4)
        Me.txtyszk.Name = "txtyszk"
        Me.txtyszk.ReadOnly = True
        Me.txtyszk.Size = New System.Drawing.Size(105, 25)
        Me.txtyszk.TabIndex = 2
        Me.txtyszk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtqlje
        '
        Me.txtqlje.Location = New System.Drawing.Point(99, 41)
        Me.txtqlje.Margin = New System.Windows.Forms.Padding(4)
        Me.txtqlje.Name = "txtqlje"
        Me.txtqlje.Size = New System.Drawing.Size(105, 25)
        Me.txtqlje.TabIndex = 1
        Me.txtqlje.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(13, 48)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(75, 15)
        Me.Label16.TabIndex = 728
        Me.Label16.Text = "去零金额:"
        '
        'txtysje
        '
        Me.txtysje.Location = New System.Drawing.Point(99, 7)
        Me.txtysje.Margin = New System.Windows.Forms.Padding(4)
        Me.txtysje.Name = "txtysje"
        Me.txtysje.Size = New System.Drawing.Size(105, 25)
        Me.txtysje.TabIndex = 0
        Me.txtysje.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbysje
        '
        Me.lbysje.AutoSize = True
        Me.lbysje.Location = New System.Drawing.Point(13, 14)
        Me.lbysje.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbysje.Name = "lbysje"
        Me.lbysje.Size = New System.Drawing.Size(75, 15)
        Me.lbysje.TabIndex = 727
        Me.lbysje.Text = "已收金额:"
        '
        'lbyszk
        '
        Me.lbyszk.AutoSize = True
        Me.lbyszk.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbyszk.Location = New System.Drawing.Point(13, 81)
        Me.lbyszk.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbyszk.Name = "lbyszk"
        Me.lbyszk.Size = New System.Drawing.Size(75, 15)
        Me.lbyszk.TabIndex = 726
        Me.lbyszk.Text = "应收金额:"
        '
        'Pangys
        '
        Me.Pangys.Controls.Add(Me.Uc_Gys1)
        Me.Pangys.Controls.Add(Me.Label9)
        Me.Pangys.Controls.Add(Me.Label7)
        Me.Pangys.Location = New System.Drawing.Point(4, 145)
        Me.Pangys.Name = "Pangys"
        Me.Pangys.Size = New System.Drawing.Size(338, 92)
        Me.Pangys.TabIndex = 4
        '
        'Uc_Gys1
        '
        Me.Uc_Gys1.BackColor = System.Drawing.Color.Transparent
        Me.Uc_Gys1.Location = New System.Drawing.Point(11, 8)
        Me.Uc_Gys1.Name = "Uc_Gys1"
        Me.Uc_Gys1.Size = New System.Drawing.Size(317, 31)
        Me.Uc_Gys1.TabIndex = 726
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(85, 69)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(202, 15)
        Me.Label9.TabIndex = 725
        Me.Label9.Text = "在【付款】业务窗口进行结算"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(85, 44)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(135, 15)
        Me.Label7.TabIndex = 724
        Me.Label7.Text = "供应商:应付款增加"
        '
        'Pankh
        '
        Me.Pankh.Controls.Add(Me.Uc_kh1)
        Me.Pankh.Controls.Add(Me.Label8)
        Me.Pankh.Controls.Add(Me.Label5)
        Me.Pankh.Location = New System.Drawing.Point(4, 45)
        Me.Pankh.Name = "Pankh"
        Me.Pankh.Size = New System.Drawing.Size(338, 95)
        Me.Pankh.TabIndex = 3
        '
        'Uc_kh1
        '
        Me.Uc_kh1.BackColor = System.Drawing.Color.Transparent
        Me.Uc_kh1.Location = New System.Drawing.Point(7, 8)
        Me.Uc_kh1.Name = "Uc_kh1"
        Me.Uc_kh1.Size = New System.Drawing.Size(322, 31)
        Me.Uc_kh1.TabIndex = 725
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(73, 70)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(202, 15)
        Me.Label8.TabIndex = 724
        Me.Label8.Text = "在【收款】业务窗口进行结算"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(72, 46)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 15)
        Me.Label5.TabIndex = 723
        Me.Label5.Text = "客户:应收款减少"
        '
        'Optdwtype_gs
        '
        Me.Optdwtype_gs.AutoSize = True
        Me.Optdwtype_gs.Location = New System.Drawing.Point(273, 21)
        Me.Optdwtype_gs.Name = "Optdwtype_gs"
        Me.Optdwtype_gs.Size = New System.Drawing.Size(58, 19)
        Me.Optdwtype_gs.TabIndex = 2
        Me.Optdwtype_gs.TabStop = True
        Me.Optdwtype_gs.Text = "公司"
        Me.Optdwtype_gs.UseVisualStyleBackColor = True
        '
        'Optdwtype_gys
        '
        Me.Optdwtype_gys.AutoSize = True
        Me.Optdwtype_gys.Location = New System.Drawing.Point(180, 21)
        Me.Optdwtype_gys.Name = "Optdwtype_gys"
        Me.Optdwtype_gys.Size = New System.Drawing.Size(73, 19)
        Me.Optdwtype_gys.TabIndex = 1
        Me.Optdwtype_gys.TabStop = True
        Me.Optdwtype_gys.Text = "供应商"
        Me.Optdwtype_gys.UseVisualStyleBackColor = True
        '
        'Optdwtype_kh
        '
        Me.Optdwtype_kh.AutoSize = True
        Me.Optdwtype_kh.Location = New System.Drawing.Point(107, 21)
        Me.Optdwtype_kh.Name = "Optdwtype_kh"
        Me.Optdwtype_kh.Size = New System.Drawing.Size(58, 19)
        Me.Optdwtype_kh.TabIndex = 0
        Me.Optdwtype_kh.TabStop = True
        Me.Optdwtype_kh.Text = "客户"
        Me.Optdwtype_kh.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 23)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 15)
        Me.Label4.TabIndex = 718
        Me.Label4.Text = "单位类型:"
        '
        'txtjqbh
        '
        Me.txtjqbh.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtjqbh.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtjqbh.Location = New System.Drawing.Point(795, 65)
        Me.txtjqbh.Margin = New System.Windows.Forms.Padding(4)
        Me.txtjqbh.Name = "txtjqbh"
        Me.txtjqbh.ReadOnly = True
        Me.txtjqbh.Size = New System.Drawing.Size(100, 18)
        Me.txtjqbh.TabIndex = 716
        Me.txtjqbh.Text = "344"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(711, 65)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 15)
        Me.Label2.TabIndex = 715
        Me.Label2.Text = "机器编号:"
        '
        'txtfpdh
        '
        Me.txtfpdh.Location = New System.Drawing.Point(795, 150)
        Me.txtfpdh.Name = "txtfpdh"
        Me.txtfpdh.Size = New System.Drawing.Size(174, 25)
        Me.txtfpdh.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(711, 158)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 15)
        Me.Label1.TabIndex = 712
        Me.Label1.Text = "发票单号:"
        '
        'frmqtsr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btnclose
        Me.ClientSize = New System.Drawing.Size(1188, 861)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.pan_maininfo)
        Me.Controls.Add(Me.Pan_btn)
        Me.Controls.Add(Me.Panmain)
        Me.KeyPreview = True
        Me.Name = "frmqtsr"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "其它收入"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ContextMenuStrip_KH.ResumeLayout(False)
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ContextMenuStrip_tool.ResumeLayout(False)
        Me.Pan_btn.ResumeLayout(False)
        Me.Panmain.ResumeLayout(False)
        Me.Panmain.PerformLayout()
        Me.pan_maininfo.ResumeLayout(False)
        Me.pan_maininfo.PerformLayout()
        Me.Panjsje.ResumeLayout(False)
        Me.Panjsje.PerformLayout()
        Me.Pangys.ResumeLayout(False)
        Me.Pangys.PerformLayout()
        Me.Pankh.ResumeLayout(False)
        Me.Pankh.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents 新增客户ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 将当前记录保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 更改客户ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 查看客户信息ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip_KH As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmbdjbz As System.Windows.Forms.ComboBox
    Friend WithEvents cmbjsr As System.Windows.Forms.ComboBox
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents 调整折扣ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Btncls As System.Windows.Forms.Button
    Friend WithEvents BtnPrn As System.Windows.Forms.Button
    Friend WithEvents BtnFind_dj As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents 相同商品进行合并ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip_tool As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 读回保存的记录ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Pan_btn As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panmain As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents cmbjsfs As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txthjje As System.Windows.Forms.TextBox
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents txtgh As System.Windows.Forms.TextBox
    Friend WithEvents txtStoreName As System.Windows.Forms.TextBox
    Friend WithEvents Txtdjbh As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents DTPrq As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents pan_maininfo As System.Windows.Forms.Panel
    Friend WithEvents txtfpdh As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnDgvSet As System.Windows.Forms.Button
    Friend WithEvents txtjqbh As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnLB As System.Windows.Forms.Button
    Friend WithEvents Optdwtype_gs As System.Windows.Forms.RadioButton
    Friend WithEvents Optdwtype_gys As System.Windows.Forms.RadioButton
    Friend WithEvents Optdwtype_kh As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Pankh As System.Windows.Forms.Panel
    Friend WithEvents Pangys As System.Windows.Forms.Panel
    Friend WithEvents txtyszk As System.Windows.Forms.TextBox
    Friend WithEvents txtqlje As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtysje As System.Windows.Forms.TextBox
    Friend WithEvents lbysje As System.Windows.Forms.Label
    Friend WithEvents lbyszk As System.Windows.Forms.Label
    Friend WithEvents Panjsje As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Uc_Gys1 As Uc_Gys
    Friend WithEvents Uc_kh1 As Uc_kh
End Class
