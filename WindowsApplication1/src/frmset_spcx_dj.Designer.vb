<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmset_spcx_dj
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnTool = New System.Windows.Forms.Button()
        Me.cmbdjbz = New System.Windows.Forms.ComboBox()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.Btndelrow = New System.Windows.Forms.Button()
        Me.Btncls = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.BtnDgvSet = New System.Windows.Forms.Button()
        Me.BtnPrn = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.Pan_btn = New System.Windows.Forms.Panel()
        Me.相同商品进行合并ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.dtprq_start = New System.Windows.Forms.DateTimePicker()
        Me.lbfkrq = New System.Windows.Forms.Label()
        Me.txthjje = New System.Windows.Forms.TextBox()
        Me.调整折扣ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txthjsl = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip_tool = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.已销售数量置为0ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtgh = New System.Windows.Forms.TextBox()
        Me.pan_maininfo = New System.Windows.Forms.Panel()
        Me.ChkOnly_Hy_Use = New System.Windows.Forms.CheckBox()
        Me.DgvStoreName = New System.Windows.Forms.DataGridView()
        Me.optcx_1_AllStoreName = New System.Windows.Forms.RadioButton()
        Me.optcx_1_StoreName = New System.Windows.Forms.RadioButton()
        Me.txthjNo_sale_num = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txthjalready_sale_num = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkUse = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtprq_end = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.txtStoreName = New System.Windows.Forms.TextBox()
        Me.Txtdjbh = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.DTPrq = New System.Windows.Forms.DateTimePicker()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.Panmain = New System.Windows.Forms.Panel()
        Me.PanInput_sp = New System.Windows.Forms.Panel()
        Me.TxtSpbh = New System.Windows.Forms.TextBox()
        Me.BtnSelect_spbh = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Pan_btn.SuspendLayout()
        Me.ContextMenuStrip_tool.SuspendLayout()
        Me.pan_maininfo.SuspendLayout()
        CType(Me.DgvStoreName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panmain.SuspendLayout()
        Me.PanInput_sp.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnTool
        '
        Me.btnTool.AutoSize = True
        Me.btnTool.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnTool.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTool.Location = New System.Drawing.Point(306, 6)
        Me.btnTool.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTool.Name = "btnTool"
        Me.btnTool.Size = New System.Drawing.Size(100, 38)
        Me.btnTool.TabIndex = 3
        Me.btnTool.Text = "&T 工具▼"
        Me.btnTool.UseVisualStyleBackColor = True
        '
        'cmbdjbz
        '
        Me.cmbdjbz.FormattingEnabled = True
        Me.cmbdjbz.Location = New System.Drawing.Point(138, 44)
        Me.cmbdjbz.Name = "cmbdjbz"
        Me.cmbdjbz.Size = New System.Drawing.Size(212, 23)
        Me.cmbdjbz.TabIndex = 1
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
        Me.DGV.Location = New System.Drawing.Point(0, 333)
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
        Me.DGV.Size = New System.Drawing.Size(1535, 724)
        Me.DGV.TabIndex = 678
        '
        'Btndelrow
        '
        Me.Btndelrow.AutoSize = True
        Me.Btndelrow.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btndelrow.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btndelrow.Location = New System.Drawing.Point(206, 6)
        Me.Btndelrow.Margin = New System.Windows.Forms.Padding(4)
        Me.Btndelrow.Name = "Btndelrow"
        Me.Btndelrow.Size = New System.Drawing.Size(100, 38)
        Me.Btndelrow.TabIndex = 2
        Me.Btndelrow.Text = "F7 删除行"
        Me.Btndelrow.UseVisualStyleBackColor = True
        '
        'Btncls
        '
        Me.Btncls.AutoSize = True
        Me.Btncls.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btncls.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btncls.Location = New System.Drawing.Point(106, 6)
        Me.Btncls.Margin = New System.Windows.Forms.Padding(4)
        Me.Btncls.Name = "Btncls"
        Me.Btncls.Size = New System.Drawing.Size(100, 38)
        Me.Btncls.TabIndex = 1
        Me.Btncls.Text = "F4 清空"
        Me.Btncls.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Btnclose)
        Me.Panel1.Controls.Add(Me.BtnDgvSet)
        Me.Panel1.Controls.Add(Me.BtnPrn)
        Me.Panel1.Controls.Add(Me.btnTool)
        Me.Panel1.Controls.Add(Me.Btndelrow)
        Me.Panel1.Controls.Add(Me.Btncls)
        Me.Panel1.Controls.Add(Me.BtnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(6)
        Me.Panel1.Size = New System.Drawing.Size(1053, 50)
        Me.Panel1.TabIndex = 0
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(614, 6)
        Me.Btnclose.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(100, 38)
        Me.Btnclose.TabIndex = 6
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'BtnDgvSet
        '
        Me.BtnDgvSet.AutoSize = True
        Me.BtnDgvSet.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnDgvSet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDgvSet.Location = New System.Drawing.Point(514, 6)
        Me.BtnDgvSet.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnDgvSet.Name = "BtnDgvSet"
        Me.BtnDgvSet.Size = New System.Drawing.Size(100, 38)
        Me.BtnDgvSet.TabIndex = 5
        Me.BtnDgvSet.Text = "表格设置"
        Me.BtnDgvSet.UseVisualStyleBackColor = True
        '
        'BtnPrn
        '
        Me.BtnPrn.AutoSize = True
        Me.BtnPrn.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnPrn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrn.Location = New System.Drawing.Point(406, 6)
        Me.BtnPrn.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnPrn.Name = "BtnPrn"
        Me.BtnPrn.Size = New System.Drawing.Size(108, 38)
        Me.BtnPrn.TabIndex = 4
        Me.BtnPrn.Text = "&P 打印、导出"
        Me.BtnPrn.UseVisualStyleBackColor = True
        '
        'BtnSave
        '
        Me.BtnSave.AutoSize = True
        Me.BtnSave.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSave.Location = New System.Drawing.Point(6, 6)
        Me.BtnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(100, 38)
        Me.BtnSave.TabIndex = 0
        Me.BtnSave.Text = "&S 保存"
        Me.BtnSave.UseVisualStyleBackColor = True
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
        Me.Pan_btn.Size = New System.Drawing.Size(1535, 54)
        Me.Pan_btn.TabIndex = 2
        '
        '相同商品进行合并ToolStripMenuItem
        '
        Me.相同商品进行合并ToolStripMenuItem.Name = "相同商品进行合并ToolStripMenuItem"
        Me.相同商品进行合并ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.相同商品进行合并ToolStripMenuItem.Text = "相同商品进行合并"
        '
        'dtprq_start
        '
        Me.dtprq_start.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtprq_start.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtprq_start.Location = New System.Drawing.Point(138, 75)
        Me.dtprq_start.Margin = New System.Windows.Forms.Padding(4)
        Me.dtprq_start.Name = "dtprq_start"
        Me.dtprq_start.Size = New System.Drawing.Size(212, 25)
        Me.dtprq_start.TabIndex = 2
        '
        'lbfkrq
        '
        Me.lbfkrq.AutoSize = True
        Me.lbfkrq.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbfkrq.Location = New System.Drawing.Point(18, 82)
        Me.lbfkrq.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbfkrq.Name = "lbfkrq"
        Me.lbfkrq.Size = New System.Drawing.Size(112, 15)
        Me.lbfkrq.TabIndex = 706
        Me.lbfkrq.Text = "促销起始时间:"
        '
        'txthjje
        '
        Me.txthjje.Location = New System.Drawing.Point(868, 42)
        Me.txthjje.Margin = New System.Windows.Forms.Padding(4)
        Me.txthjje.Name = "txthjje"
        Me.txthjje.ReadOnly = True
        Me.txthjje.Size = New System.Drawing.Size(105, 25)
        Me.txthjje.TabIndex = 697
        Me.txthjje.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '调整折扣ToolStripMenuItem
        '
        Me.调整折扣ToolStripMenuItem.Name = "调整折扣ToolStripMenuItem"
        Me.调整折扣ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.调整折扣ToolStripMenuItem.Text = "调整折扣"
        '
        'txthjsl
        '
        Me.txthjsl.Location = New System.Drawing.Point(868, 9)
        Me.txthjsl.Margin = New System.Windows.Forms.Padding(4)
        Me.txthjsl.Name = "txthjsl"
        Me.txthjsl.ReadOnly = True
        Me.txthjsl.Size = New System.Drawing.Size(105, 25)
        Me.txthjsl.TabIndex = 696
        Me.txthjsl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ContextMenuStrip_tool
        '
        Me.ContextMenuStrip_tool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.调整折扣ToolStripMenuItem, Me.相同商品进行合并ToolStripMenuItem, Me.ToolStripMenuItem1, Me.已销售数量置为0ToolStripMenuItem})
        Me.ContextMenuStrip_tool.Name = "ContextMenuStrip_tool"
        Me.ContextMenuStrip_tool.Size = New System.Drawing.Size(199, 82)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(195, 6)
        '
        '已销售数量置为0ToolStripMenuItem
        '
        Me.已销售数量置为0ToolStripMenuItem.Name = "已销售数量置为0ToolStripMenuItem"
        Me.已销售数量置为0ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.已销售数量置为0ToolStripMenuItem.Text = "已销售数量置为0"
        '
        'txtgh
        '
        Me.txtgh.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtgh.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtgh.Location = New System.Drawing.Point(1096, 76)
        Me.txtgh.Margin = New System.Windows.Forms.Padding(4)
        Me.txtgh.Name = "txtgh"
        Me.txtgh.ReadOnly = True
        Me.txtgh.Size = New System.Drawing.Size(200, 18)
        Me.txtgh.TabIndex = 681
        Me.txtgh.Text = "344"
        '
        'pan_maininfo
        '
        Me.pan_maininfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pan_maininfo.Controls.Add(Me.ChkOnly_Hy_Use)
        Me.pan_maininfo.Controls.Add(Me.DgvStoreName)
        Me.pan_maininfo.Controls.Add(Me.optcx_1_AllStoreName)
        Me.pan_maininfo.Controls.Add(Me.optcx_1_StoreName)
        Me.pan_maininfo.Controls.Add(Me.txthjNo_sale_num)
        Me.pan_maininfo.Controls.Add(Me.Label9)
        Me.pan_maininfo.Controls.Add(Me.txthjalready_sale_num)
        Me.pan_maininfo.Controls.Add(Me.Label8)
        Me.pan_maininfo.Controls.Add(Me.chkUse)
        Me.pan_maininfo.Controls.Add(Me.Label5)
        Me.pan_maininfo.Controls.Add(Me.dtprq_end)
        Me.pan_maininfo.Controls.Add(Me.Label1)
        Me.pan_maininfo.Controls.Add(Me.cmbdjbz)
        Me.pan_maininfo.Controls.Add(Me.dtprq_start)
        Me.pan_maininfo.Controls.Add(Me.lbfkrq)
        Me.pan_maininfo.Controls.Add(Me.txthjje)
        Me.pan_maininfo.Controls.Add(Me.txthjsl)
        Me.pan_maininfo.Controls.Add(Me.Panel9)
        Me.pan_maininfo.Controls.Add(Me.txtgh)
        Me.pan_maininfo.Controls.Add(Me.txtStoreName)
        Me.pan_maininfo.Controls.Add(Me.Txtdjbh)
        Me.pan_maininfo.Controls.Add(Me.Label12)
        Me.pan_maininfo.Controls.Add(Me.Label6)
        Me.pan_maininfo.Controls.Add(Me.Label10)
        Me.pan_maininfo.Controls.Add(Me.Label3)
        Me.pan_maininfo.Controls.Add(Me.Label2)
        Me.pan_maininfo.Controls.Add(Me.Label11)
        Me.pan_maininfo.Controls.Add(Me.DTPrq)
        Me.pan_maininfo.Controls.Add(Me.Label29)
        Me.pan_maininfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pan_maininfo.Location = New System.Drawing.Point(0, 112)
        Me.pan_maininfo.Margin = New System.Windows.Forms.Padding(4)
        Me.pan_maininfo.Name = "pan_maininfo"
        Me.pan_maininfo.Size = New System.Drawing.Size(1535, 163)
        Me.pan_maininfo.TabIndex = 0
        '
        'ChkOnly_Hy_Use
        '
        Me.ChkOnly_Hy_Use.AutoSize = True
        Me.ChkOnly_Hy_Use.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ChkOnly_Hy_Use.Location = New System.Drawing.Point(232, 139)
        Me.ChkOnly_Hy_Use.Name = "ChkOnly_Hy_Use"
        Me.ChkOnly_Hy_Use.Size = New System.Drawing.Size(125, 19)
        Me.ChkOnly_Hy_Use.TabIndex = 5
        Me.ChkOnly_Hy_Use.Text = "只限会员参加"
        Me.ChkOnly_Hy_Use.UseVisualStyleBackColor = True
        '
        'DgvStoreName
        '
        Me.DgvStoreName.AllowUserToAddRows = False
        Me.DgvStoreName.AllowUserToDeleteRows = False
        Me.DgvStoreName.AllowUserToResizeRows = False
        Me.DgvStoreName.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DgvStoreName.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvStoreName.Location = New System.Drawing.Point(419, 80)
        Me.DgvStoreName.Margin = New System.Windows.Forms.Padding(4)
        Me.DgvStoreName.Name = "DgvStoreName"
        Me.DgvStoreName.ReadOnly = True
        Me.DgvStoreName.RowHeadersVisible = False
        Me.DgvStoreName.RowTemplate.Height = 23
        Me.DgvStoreName.Size = New System.Drawing.Size(291, 76)
        Me.DgvStoreName.TabIndex = 8
        '
        'optcx_1_AllStoreName
        '
        Me.optcx_1_AllStoreName.AutoSize = True
        Me.optcx_1_AllStoreName.Checked = True
        Me.optcx_1_AllStoreName.Location = New System.Drawing.Point(395, 33)
        Me.optcx_1_AllStoreName.Name = "optcx_1_AllStoreName"
        Me.optcx_1_AllStoreName.Size = New System.Drawing.Size(88, 19)
        Me.optcx_1_AllStoreName.TabIndex = 6
        Me.optcx_1_AllStoreName.TabStop = True
        Me.optcx_1_AllStoreName.Text = "所有门店"
        Me.optcx_1_AllStoreName.UseVisualStyleBackColor = True
        '
        'optcx_1_StoreName
        '
        Me.optcx_1_StoreName.AutoSize = True
        Me.optcx_1_StoreName.Location = New System.Drawing.Point(395, 55)
        Me.optcx_1_StoreName.Name = "optcx_1_StoreName"
        Me.optcx_1_StoreName.Size = New System.Drawing.Size(178, 19)
        Me.optcx_1_StoreName.TabIndex = 7
        Me.optcx_1_StoreName.Text = "指定表格中的部分门店"
        Me.optcx_1_StoreName.UseVisualStyleBackColor = True
        '
        'txthjNo_sale_num
        '
        Me.txthjNo_sale_num.Location = New System.Drawing.Point(868, 108)
        Me.txthjNo_sale_num.Margin = New System.Windows.Forms.Padding(4)
        Me.txthjNo_sale_num.Name = "txthjNo_sale_num"
        Me.txthjNo_sale_num.ReadOnly = True
        Me.txthjNo_sale_num.Size = New System.Drawing.Size(105, 25)
        Me.txthjNo_sale_num.TabIndex = 724
        Me.txthjNo_sale_num.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.Location = New System.Drawing.Point(742, 116)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 15)
        Me.Label9.TabIndex = 723
        Me.Label9.Text = "合计待销售数量:"
        '
        'txthjalready_sale_num
        '
        Me.txthjalready_sale_num.Location = New System.Drawing.Point(868, 75)
        Me.txthjalready_sale_num.Margin = New System.Windows.Forms.Padding(4)
        Me.txthjalready_sale_num.Name = "txthjalready_sale_num"
        Me.txthjalready_sale_num.ReadOnly = True
        Me.txthjalready_sale_num.Size = New System.Drawing.Size(105, 25)
        Me.txthjalready_sale_num.TabIndex = 722
        Me.txthjalready_sale_num.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(742, 83)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 15)
        Me.Label8.TabIndex = 721
        Me.Label8.Text = "合计已销售数量:"
        '
        'chkUse
        '
        Me.chkUse.AutoSize = True
        Me.chkUse.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.chkUse.Location = New System.Drawing.Point(138, 139)
        Me.chkUse.Name = "chkUse"
        Me.chkUse.Size = New System.Drawing.Size(61, 19)
        Me.chkUse.TabIndex = 4
        Me.chkUse.Text = "有效"
        Me.chkUse.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(392, 9)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 15)
        Me.Label5.TabIndex = 715
        Me.Label5.Text = "参加促销的门店:"
        '
        'dtprq_end
        '
        Me.dtprq_end.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.dtprq_end.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtprq_end.Location = New System.Drawing.Point(138, 106)
        Me.dtprq_end.Margin = New System.Windows.Forms.Padding(4)
        Me.dtprq_end.Name = "dtprq_end"
        Me.dtprq_end.Size = New System.Drawing.Size(212, 25)
        Me.dtprq_end.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 113)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 15)
        Me.Label1.TabIndex = 713
        Me.Label1.Text = "促销结束时间:"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Silver
        Me.Panel9.Location = New System.Drawing.Point(725, 0)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(5, 167)
        Me.Panel9.TabIndex = 685
        '
        'txtStoreName
        '
        Me.txtStoreName.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtStoreName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStoreName.Location = New System.Drawing.Point(1096, 48)
        Me.txtStoreName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStoreName.Name = "txtStoreName"
        Me.txtStoreName.ReadOnly = True
        Me.txtStoreName.Size = New System.Drawing.Size(200, 18)
        Me.txtStoreName.TabIndex = 679
        Me.txtStoreName.Text = "344"
        '
        'Txtdjbh
        '
        Me.Txtdjbh.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Txtdjbh.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txtdjbh.Location = New System.Drawing.Point(1096, 19)
        Me.Txtdjbh.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtdjbh.Name = "Txtdjbh"
        Me.Txtdjbh.ReadOnly = True
        Me.Txtdjbh.Size = New System.Drawing.Size(200, 18)
        Me.Txtdjbh.TabIndex = 623
        Me.Txtdjbh.Text = "344"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(1012, 77)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 15)
        Me.Label12.TabIndex = 680
        Me.Label12.Text = "制单工号:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(1012, 48)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 15)
        Me.Label6.TabIndex = 678
        Me.Label6.Text = "门店名称:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(1012, 19)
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
        Me.Label3.Location = New System.Drawing.Point(787, 51)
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
        Me.Label2.Location = New System.Drawing.Point(787, 20)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 15)
        Me.Label2.TabIndex = 655
        Me.Label2.Text = "合计数量:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(18, 52)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(75, 15)
        Me.Label11.TabIndex = 666
        Me.Label11.Text = "单据备注:"
        '
        'DTPrq
        '
        Me.DTPrq.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPrq.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPrq.Location = New System.Drawing.Point(138, 13)
        Me.DTPrq.Margin = New System.Windows.Forms.Padding(4)
        Me.DTPrq.Name = "DTPrq"
        Me.DTPrq.Size = New System.Drawing.Size(212, 25)
        Me.DTPrq.TabIndex = 0
        Me.DTPrq.Value = New Date(2013, 4, 15, 15, 25, 44, 0)
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(18, 20)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(75, 15)
        Me.Label29.TabIndex = 652
        Me.Label29.Text = "制单日期:"
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.ForeColor = System.Drawing.Color.Black
        Me.LBmain.Location = New System.Drawing.Point(16, 19)
        Me.LBmain.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(142, 25)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "商品促销单"
        '
        'Panmain
        '
        Me.Panmain.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panmain.Controls.Add(Me.LBmain)
        Me.Panmain.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panmain.Location = New System.Drawing.Point(0, 0)
        Me.Panmain.Margin = New System.Windows.Forms.Padding(4)
        Me.Panmain.Name = "Panmain"
        Me.Panmain.Size = New System.Drawing.Size(1535, 58)
        Me.Panmain.TabIndex = 677
        '
        'PanInput_sp
        '
        Me.PanInput_sp.BackColor = System.Drawing.Color.DarkTurquoise
        Me.PanInput_sp.Controls.Add(Me.TxtSpbh)
        Me.PanInput_sp.Controls.Add(Me.BtnSelect_spbh)
        Me.PanInput_sp.Controls.Add(Me.Label4)
        Me.PanInput_sp.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanInput_sp.Location = New System.Drawing.Point(0, 275)
        Me.PanInput_sp.Margin = New System.Windows.Forms.Padding(4)
        Me.PanInput_sp.Name = "PanInput_sp"
        Me.PanInput_sp.Size = New System.Drawing.Size(1535, 58)
        Me.PanInput_sp.TabIndex = 679
        '
        'TxtSpbh
        '
        Me.TxtSpbh.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSpbh.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtSpbh.Location = New System.Drawing.Point(240, 18)
        Me.TxtSpbh.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtSpbh.Name = "TxtSpbh"
        Me.TxtSpbh.Size = New System.Drawing.Size(204, 28)
        Me.TxtSpbh.TabIndex = 0
        '
        'BtnSelect_spbh
        '
        Me.BtnSelect_spbh.AutoSize = True
        Me.BtnSelect_spbh.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnSelect_spbh.Image = My.Resources.Resources.放大镜
        Me.BtnSelect_spbh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelect_spbh.Location = New System.Drawing.Point(452, 17)
        Me.BtnSelect_spbh.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSelect_spbh.Name = "BtnSelect_spbh"
        Me.BtnSelect_spbh.Size = New System.Drawing.Size(64, 30)
        Me.BtnSelect_spbh.TabIndex = 1
        Me.BtnSelect_spbh.Text = "  F3"
        Me.BtnSelect_spbh.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(22, 27)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(206, 19)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "编号\条码\品名(F1):"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmset_spcx_dj
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btnclose
        Me.ClientSize = New System.Drawing.Size(1535, 1057)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.PanInput_sp)
        Me.Controls.Add(Me.pan_maininfo)
        Me.Controls.Add(Me.Pan_btn)
        Me.Controls.Add(Me.Panmain)
        Me.Name = "frmset_spcx_dj"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "商品促销单"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Pan_btn.ResumeLayout(False)
        Me.ContextMenuStrip_tool.ResumeLayout(False)
        Me.pan_maininfo.ResumeLayout(False)
        Me.pan_maininfo.PerformLayout()
        CType(Me.DgvStoreName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panmain.ResumeLayout(False)
        Me.Panmain.PerformLayout()
        Me.PanInput_sp.ResumeLayout(False)
        Me.PanInput_sp.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnTool As System.Windows.Forms.Button
    Friend WithEvents cmbdjbz As System.Windows.Forms.ComboBox
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents Btndelrow As System.Windows.Forms.Button
    Friend WithEvents Btncls As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents BtnDgvSet As System.Windows.Forms.Button
    Friend WithEvents BtnPrn As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents Pan_btn As System.Windows.Forms.Panel
    Friend WithEvents 相同商品进行合并ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dtprq_start As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbfkrq As System.Windows.Forms.Label
    Friend WithEvents txthjje As System.Windows.Forms.TextBox
    Friend WithEvents 调整折扣ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txthjsl As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStrip_tool As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents txtgh As System.Windows.Forms.TextBox
    Friend WithEvents pan_maininfo As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtprq_end As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents txtStoreName As System.Windows.Forms.TextBox
    Friend WithEvents Txtdjbh As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents DTPrq As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents Panmain As System.Windows.Forms.Panel
    Friend WithEvents chkUse As System.Windows.Forms.CheckBox
    Friend WithEvents txthjNo_sale_num As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txthjalready_sale_num As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 已销售数量置为0ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DgvStoreName As System.Windows.Forms.DataGridView
    Friend WithEvents optcx_1_AllStoreName As System.Windows.Forms.RadioButton
    Friend WithEvents optcx_1_StoreName As System.Windows.Forms.RadioButton
    Friend WithEvents ChkOnly_Hy_Use As System.Windows.Forms.CheckBox
    Friend WithEvents PanInput_sp As System.Windows.Forms.Panel
    Friend WithEvents TxtSpbh As System.Windows.Forms.TextBox
    Friend WithEvents BtnSelect_spbh As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
