<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDoc_Find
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDoc_Find))
        Me.Panmain = New System.Windows.Forms.Panel()
        Me.lbselect_readme = New System.Windows.Forms.Label()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.TVLB = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.PanTv = New System.Windows.Forms.Panel()
        Me.Pan_find = New System.Windows.Forms.Panel()
        Me.Pan_dispfind = New System.Windows.Forms.Panel()
        Me.cmbdisp_mode = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ChkNo_Clear_Dgv = New System.Windows.Forms.CheckBox()
        Me.CmbStoreName = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkDisp_Ys_Cm = New System.Windows.Forms.CheckBox()
        Me.Uc_Gys1 = New Uc_Gys()
        Me.UC_Select_Ck1 = New UC_Select_Ck()
        Me.UC_find_windows_sp1 = New UC_find_windows_sp()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Pan_btn = New System.Windows.Forms.Panel()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.btnhelp = New System.Windows.Forms.Button()
        Me.BtnDgvSet = New System.Windows.Forms.Button()
        Me.BtnPrn = New System.Windows.Forms.Button()
        Me.btntool = New System.Windows.Forms.Button()
        Me.btnpan_find_disp = New System.Windows.Forms.Button()
        Me.btnchgsl = New System.Windows.Forms.Button()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.BtnLook = New System.Windows.Forms.Button()
        Me.BtnSelect_Sp_1 = New System.Windows.Forms.Button()
        Me.BtnSelect_Sp_2 = New System.Windows.Forms.Button()
        Me.BtnFind = New System.Windows.Forms.Button()
        Me.ContextMenuStripTool = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.显示两种单价的差价利润ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.显示与商品发生过采购业务的供应商ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.打印标价签ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.批量更改ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.导入导出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.从excel文件导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.导出为excel文件ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.选取所有行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.反向选取ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.取消所有选取ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.设置查询结果显示顺序ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip_sp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.查看商品ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.复制商品编号ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.复制条形码ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.复制商品名称ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.将当前选中行置为选取状态ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.取消当前选中行的选取状态ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.选取所有行ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.反向选取所有行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.取消所有行的选取ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panmain.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanTv.SuspendLayout()
        Me.Pan_find.SuspendLayout()
        Me.Pan_dispfind.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Pan_btn.SuspendLayout()
        Me.ContextMenuStripTool.SuspendLayout()
        Me.ContextMenuStrip_sp.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panmain
        '
        Me.Panmain.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panmain.Controls.Add(Me.lbselect_readme)
        Me.Panmain.Controls.Add(Me.LBmain)
        Me.Panmain.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panmain.Location = New System.Drawing.Point(0, 0)
        Me.Panmain.Margin = New System.Windows.Forms.Padding(4)
        Me.Panmain.Name = "Panmain"
        Me.Panmain.Size = New System.Drawing.Size(1363, 44)
        Me.Panmain.TabIndex = 5
        '
        'lbselect_readme
        '
        Me.lbselect_readme.AutoSize = True
        Me.lbselect_readme.ForeColor = System.Drawing.Color.White
        Me.lbselect_readme.Location = New System.Drawing.Point(163, 21)
        Me.lbselect_readme.Name = "lbselect_readme"
        Me.lbselect_readme.Size = New System.Drawing.Size(333, 15)
        Me.lbselect_readme.TabIndex = 1
        Me.lbselect_readme.Text = "可以按数字键 1-9，选取表格中对应1-9行的商品"
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(13, 9)
        Me.LBmain.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(116, 25)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "商品查询"
        '
        'TVLB
        '
        Me.TVLB.AllowDrop = True
        Me.TVLB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TVLB.Font = New System.Drawing.Font("宋体", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TVLB.ImageIndex = 0
        Me.TVLB.ImageList = Me.ImageList1
        Me.TVLB.Indent = 25
        Me.TVLB.ItemHeight = 22
        Me.TVLB.Location = New System.Drawing.Point(0, 0)
        Me.TVLB.Margin = New System.Windows.Forms.Padding(4)
        Me.TVLB.Name = "TVLB"
        Me.TVLB.SelectedImageIndex = 0
        Me.TVLB.Size = New System.Drawing.Size(210, 442)
        Me.TVLB.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "(02,29).png")
        Me.ImageList1.Images.SetKeyName(1, "(05,14).png")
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
        Me.DGV.Location = New System.Drawing.Point(218, 0)
        Me.DGV.Margin = New System.Windows.Forms.Padding(4)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowTemplate.Height = 23
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.Size = New System.Drawing.Size(1145, 442)
        Me.DGV.TabIndex = 0
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(210, 0)
        Me.Splitter1.Margin = New System.Windows.Forms.Padding(4)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(8, 442)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'PanTv
        '
        Me.PanTv.Controls.Add(Me.TVLB)
        Me.PanTv.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanTv.Location = New System.Drawing.Point(0, 0)
        Me.PanTv.Margin = New System.Windows.Forms.Padding(4)
        Me.PanTv.Name = "PanTv"
        Me.PanTv.Size = New System.Drawing.Size(210, 442)
        Me.PanTv.TabIndex = 3
        '
        'Pan_find
        '
        Me.Pan_find.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Pan_find.Controls.Add(Me.Pan_dispfind)
        Me.Pan_find.Controls.Add(Me.chkDisp_Ys_Cm)
        Me.Pan_find.Controls.Add(Me.Uc_Gys1)
        Me.Pan_find.Controls.Add(Me.UC_Select_Ck1)
        Me.Pan_find.Controls.Add(Me.UC_find_windows_sp1)
        Me.Pan_find.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_find.Location = New System.Drawing.Point(0, 98)
        Me.Pan_find.Margin = New System.Windows.Forms.Padding(4)
        Me.Pan_find.Name = "Pan_find"
        Me.Pan_find.Size = New System.Drawing.Size(1363, 156)
        Me.Pan_find.TabIndex = 0
        '
        'Pan_dispfind
        '
        Me.Pan_dispfind.Controls.Add(Me.cmbdisp_mode)
        Me.Pan_dispfind.Controls.Add(Me.Label25)
        Me.Pan_dispfind.Controls.Add(Me.ChkNo_Clear_Dgv)
        Me.Pan_dispfind.Controls.Add(Me.CmbStoreName)
        Me.Pan_dispfind.Controls.Add(Me.Label1)
        Me.Pan_dispfind.Location = New System.Drawing.Point(889, 2)
        Me.Pan_dispfind.Name = "Pan_dispfind"
        Me.Pan_dispfind.Size = New System.Drawing.Size(195, 150)
        Me.Pan_dispfind.TabIndex = 746
        '
        'cmbdisp_mode
        '
        Me.cmbdisp_mode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbdisp_mode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbdisp_mode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbdisp_mode.FormattingEnabled = True
        Me.cmbdisp_mode.Location = New System.Drawing.Point(18, 77)
        Me.cmbdisp_mode.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbdisp_mode.Name = "cmbdisp_mode"
        Me.cmbdisp_mode.Size = New System.Drawing.Size(142, 23)
        Me.cmbdisp_mode.TabIndex = 3
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(5, 59)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(75, 15)
        Me.Label25.TabIndex = 743
        Me.Label25.Text = "显示方式:"
        '
        'ChkNo_Clear_Dgv
        '
        Me.ChkNo_Clear_Dgv.AutoSize = True
        Me.ChkNo_Clear_Dgv.Location = New System.Drawing.Point(18, 114)
        Me.ChkNo_Clear_Dgv.Name = "ChkNo_Clear_Dgv"
        Me.ChkNo_Clear_Dgv.Size = New System.Drawing.Size(164, 19)
        Me.ChkNo_Clear_Dgv.TabIndex = 4
        Me.ChkNo_Clear_Dgv.Text = "查询结果添加到后面"
        Me.ChkNo_Clear_Dgv.UseVisualStyleBackColor = True
        '
        'CmbStoreName
        '
        Me.CmbStoreName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbStoreName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbStoreName.FormattingEnabled = True
        Me.CmbStoreName.Location = New System.Drawing.Point(18, 27)
        Me.CmbStoreName.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbStoreName.Name = "CmbStoreName"
        Me.CmbStoreName.Size = New System.Drawing.Size(142, 23)
        Me.CmbStoreName.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 15)
        Me.Label1.TabIndex = 653
        Me.Label1.Text = "显示指定门店的价格:"
        '
        'chkDisp_Ys_Cm
        '
        Me.chkDisp_Ys_Cm.AutoSize = True
        Me.chkDisp_Ys_Cm.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.chkDisp_Ys_Cm.Location = New System.Drawing.Point(376, 114)
        Me.chkDisp_Ys_Cm.Name = "chkDisp_Ys_Cm"
        Me.chkDisp_Ys_Cm.Size = New System.Drawing.Size(237, 19)
        Me.chkDisp_Ys_Cm.TabIndex = 745
        Me.chkDisp_Ys_Cm.Text = "点击商品弹窗显示颜色尺码表"
        Me.chkDisp_Ys_Cm.UseVisualStyleBackColor = True
        '
        'Uc_Gys1
        '
        Me.Uc_Gys1.BackColor = System.Drawing.Color.Transparent
        Me.Uc_Gys1.Location = New System.Drawing.Point(651, 180)
        Me.Uc_Gys1.Name = "Uc_Gys1"
        Me.Uc_Gys1.Size = New System.Drawing.Size(404, 44)
        Me.Uc_Gys1.TabIndex = 744
        '
        'UC_Select_Ck1
        '
        Me.UC_Select_Ck1.Location = New System.Drawing.Point(650, 6)
        Me.UC_Select_Ck1.Name = "UC_Select_Ck1"
        Me.UC_Select_Ck1.Size = New System.Drawing.Size(232, 147)
        Me.UC_Select_Ck1.TabIndex = 1
        '
        'UC_find_windows_sp1
        '
        Me.UC_find_windows_sp1.Cur_Focus_Object = Nothing
        Me.UC_find_windows_sp1.Disp_State_Flag = False
        Me.UC_find_windows_sp1.Location = New System.Drawing.Point(4, 7)
        Me.UC_find_windows_sp1.Margin = New System.Windows.Forms.Padding(4)
        Me.UC_find_windows_sp1.Name = "UC_find_windows_sp1"
        Me.UC_find_windows_sp1.Size = New System.Drawing.Size(628, 138)
        Me.UC_find_windows_sp1.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.DGV)
        Me.Panel4.Controls.Add(Me.Splitter1)
        Me.Panel4.Controls.Add(Me.PanTv)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 254)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1363, 442)
        Me.Panel4.TabIndex = 0
        '
        'Pan_btn
        '
        Me.Pan_btn.BackColor = System.Drawing.Color.Silver
        Me.Pan_btn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pan_btn.Controls.Add(Me.Btnclose)
        Me.Pan_btn.Controls.Add(Me.btnhelp)
        Me.Pan_btn.Controls.Add(Me.BtnDgvSet)
        Me.Pan_btn.Controls.Add(Me.BtnPrn)
        Me.Pan_btn.Controls.Add(Me.btntool)
        Me.Pan_btn.Controls.Add(Me.btnpan_find_disp)
        Me.Pan_btn.Controls.Add(Me.btnchgsl)
        Me.Pan_btn.Controls.Add(Me.BtnDel)
        Me.Pan_btn.Controls.Add(Me.BtnAdd)
        Me.Pan_btn.Controls.Add(Me.BtnLook)
        Me.Pan_btn.Controls.Add(Me.BtnSelect_Sp_1)
        Me.Pan_btn.Controls.Add(Me.BtnSelect_Sp_2)
        Me.Pan_btn.Controls.Add(Me.BtnFind)
        Me.Pan_btn.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_btn.Location = New System.Drawing.Point(0, 44)
        Me.Pan_btn.Margin = New System.Windows.Forms.Padding(4)
        Me.Pan_btn.Name = "Pan_btn"
        Me.Pan_btn.Padding = New System.Windows.Forms.Padding(6)
        Me.Pan_btn.Size = New System.Drawing.Size(1363, 54)
        Me.Pan_btn.TabIndex = 2
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(992, 6)
        Me.Btnclose.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(73, 38)
        Me.Btnclose.TabIndex = 13
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'btnhelp
        '
        Me.btnhelp.AutoSize = True
        Me.btnhelp.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnhelp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnhelp.Location = New System.Drawing.Point(919, 6)
        Me.btnhelp.Margin = New System.Windows.Forms.Padding(4)
        Me.btnhelp.Name = "btnhelp"
        Me.btnhelp.Size = New System.Drawing.Size(73, 38)
        Me.btnhelp.TabIndex = 14
        Me.btnhelp.Text = "&H 帮助"
        Me.btnhelp.UseVisualStyleBackColor = True
        '
        'BtnDgvSet
        '
        Me.BtnDgvSet.AutoSize = True
        Me.BtnDgvSet.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnDgvSet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDgvSet.Location = New System.Drawing.Point(842, 6)
        Me.BtnDgvSet.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnDgvSet.Name = "BtnDgvSet"
        Me.BtnDgvSet.Size = New System.Drawing.Size(77, 38)
        Me.BtnDgvSet.TabIndex = 11
        Me.BtnDgvSet.Text = "表格设置"
        Me.BtnDgvSet.UseVisualStyleBackColor = True
        '
        'BtnPrn
        '
        Me.BtnPrn.AutoSize = True
        Me.BtnPrn.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnPrn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrn.Location = New System.Drawing.Point(749, 6)
        Me.BtnPrn.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnPrn.Name = "BtnPrn"
        Me.BtnPrn.Size = New System.Drawing.Size(93, 38)
        Me.BtnPrn.TabIndex = 10
        Me.BtnPrn.Text = "&P 打印输出"
        Me.BtnPrn.UseVisualStyleBackColor = True
        '
        'btntool
        '
        Me.btntool.AutoSize = True
        Me.btntool.Dock = System.Windows.Forms.DockStyle.Left
        Me.btntool.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btntool.Location = New System.Drawing.Point(641, 6)
        Me.btntool.Margin = New System.Windows.Forms.Padding(4)
        Me.btntool.Name = "btntool"
        Me.btntool.Size = New System.Drawing.Size(108, 38)
        Me.btntool.TabIndex = 9
        Me.btntool.Text = "&T 其它功能▼"
        Me.btntool.UseVisualStyleBackColor = True
        '
        'btnpan_find_disp
        '
        Me.btnpan_find_disp.AutoSize = True
        Me.btnpan_find_disp.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnpan_find_disp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnpan_find_disp.Location = New System.Drawing.Point(1246, 6)
        Me.btnpan_find_disp.Margin = New System.Windows.Forms.Padding(4)
        Me.btnpan_find_disp.Name = "btnpan_find_disp"
        Me.btnpan_find_disp.Size = New System.Drawing.Size(107, 38)
        Me.btnpan_find_disp.TabIndex = 13
        Me.btnpan_find_disp.Text = "显示筛选条件"
        Me.btnpan_find_disp.UseVisualStyleBackColor = True
        '
        'btnchgsl
        '
        Me.btnchgsl.AutoSize = True
        Me.btnchgsl.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnchgsl.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnchgsl.Location = New System.Drawing.Point(540, 6)
        Me.btnchgsl.Margin = New System.Windows.Forms.Padding(4)
        Me.btnchgsl.Name = "btnchgsl"
        Me.btnchgsl.Size = New System.Drawing.Size(101, 38)
        Me.btnchgsl.TabIndex = 8
        Me.btnchgsl.Text = "F9 更改数量"
        Me.btnchgsl.UseVisualStyleBackColor = True
        '
        'BtnDel
        '
        Me.BtnDel.AutoSize = True
        Me.BtnDel.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnDel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDel.Location = New System.Drawing.Point(457, 6)
        Me.BtnDel.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(83, 38)
        Me.BtnDel.TabIndex = 7
        Me.BtnDel.Text = "F8 删除"
        Me.BtnDel.UseVisualStyleBackColor = True
        '
        'BtnAdd
        '
        Me.BtnAdd.AutoSize = True
        Me.BtnAdd.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnAdd.Location = New System.Drawing.Point(374, 6)
        Me.BtnAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(83, 38)
        Me.BtnAdd.TabIndex = 4
        Me.BtnAdd.Text = "F7 增加"
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'BtnLook
        '
        Me.BtnLook.AutoSize = True
        Me.BtnLook.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnLook.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnLook.Location = New System.Drawing.Point(291, 6)
        Me.BtnLook.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnLook.Name = "BtnLook"
        Me.BtnLook.Size = New System.Drawing.Size(83, 38)
        Me.BtnLook.TabIndex = 3
        Me.BtnLook.Text = "F6 查看"
        Me.BtnLook.UseVisualStyleBackColor = True
        '
        'BtnSelect_Sp_1
        '
        Me.BtnSelect_Sp_1.AutoSize = True
        Me.BtnSelect_Sp_1.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnSelect_Sp_1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelect_Sp_1.Location = New System.Drawing.Point(190, 6)
        Me.BtnSelect_Sp_1.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSelect_Sp_1.Name = "BtnSelect_Sp_1"
        Me.BtnSelect_Sp_1.Size = New System.Drawing.Size(101, 38)
        Me.BtnSelect_Sp_1.TabIndex = 2
        Me.BtnSelect_Sp_1.Text = "F2 单选商品"
        Me.BtnSelect_Sp_1.UseVisualStyleBackColor = True
        '
        'BtnSelect_Sp_2
        '
        Me.BtnSelect_Sp_2.AutoSize = True
        Me.BtnSelect_Sp_2.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnSelect_Sp_2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelect_Sp_2.Location = New System.Drawing.Point(89, 6)
        Me.BtnSelect_Sp_2.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSelect_Sp_2.Name = "BtnSelect_Sp_2"
        Me.BtnSelect_Sp_2.Size = New System.Drawing.Size(101, 38)
        Me.BtnSelect_Sp_2.TabIndex = 1
        Me.BtnSelect_Sp_2.Text = "F3 多选商品"
        Me.BtnSelect_Sp_2.UseVisualStyleBackColor = True
        '
        'BtnFind
        '
        Me.BtnFind.AutoSize = True
        Me.BtnFind.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnFind.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnFind.Location = New System.Drawing.Point(6, 6)
        Me.BtnFind.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnFind.Name = "BtnFind"
        Me.BtnFind.Size = New System.Drawing.Size(83, 38)
        Me.BtnFind.TabIndex = 0
        Me.BtnFind.Text = "F5 查询"
        Me.BtnFind.UseVisualStyleBackColor = True
        '
        'ContextMenuStripTool
        '
        Me.ContextMenuStripTool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.显示两种单价的差价利润ToolStripMenuItem, Me.显示与商品发生过采购业务的供应商ToolStripMenuItem, Me.ToolStripMenuItem6, Me.打印标价签ToolStripMenuItem, Me.批量更改ToolStripMenuItem, Me.ToolStripMenuItem1, Me.导入导出ToolStripMenuItem, Me.ToolStripMenuItem4, Me.选取所有行ToolStripMenuItem, Me.反向选取ToolStripMenuItem, Me.取消所有选取ToolStripMenuItem, Me.ToolStripMenuItem5, Me.设置查询结果显示顺序ToolStripMenuItem})
        Me.ContextMenuStripTool.Name = "ContextMenuStripTool"
        Me.ContextMenuStripTool.Size = New System.Drawing.Size(319, 244)
        '
        '显示两种单价的差价利润ToolStripMenuItem
        '
        Me.显示两种单价的差价利润ToolStripMenuItem.Name = "显示两种单价的差价利润ToolStripMenuItem"
        Me.显示两种单价的差价利润ToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.显示两种单价的差价利润ToolStripMenuItem.Text = "显示两种单价的差价利润"
        '
        '显示与商品发生过采购业务的供应商ToolStripMenuItem
        '
        Me.显示与商品发生过采购业务的供应商ToolStripMenuItem.Name = "显示与商品发生过采购业务的供应商ToolStripMenuItem"
        Me.显示与商品发生过采购业务的供应商ToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.显示与商品发生过采购业务的供应商ToolStripMenuItem.Text = "显示与商品发生过采购业务的供应商"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(315, 6)
        '
        '打印标价签ToolStripMenuItem
        '
        Me.打印标价签ToolStripMenuItem.Name = "打印标价签ToolStripMenuItem"
        Me.打印标价签ToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.打印标价签ToolStripMenuItem.Text = "打印标价签"
        '
        '批量更改ToolStripMenuItem
        '
        Me.批量更改ToolStripMenuItem.Name = "批量更改ToolStripMenuItem"
        Me.批量更改ToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.批量更改ToolStripMenuItem.Text = "批量更改"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(315, 6)
        '
        '导入导出ToolStripMenuItem
        '
        Me.导入导出ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.从excel文件导入ToolStripMenuItem, Me.ToolStripMenuItem3, Me.导出为excel文件ToolStripMenuItem})
        Me.导入导出ToolStripMenuItem.Name = "导入导出ToolStripMenuItem"
        Me.导入导出ToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.导入导出ToolStripMenuItem.Text = "导入、导出"
        '
        '从excel文件导入ToolStripMenuItem
        '
        Me.从excel文件导入ToolStripMenuItem.Name = "从excel文件导入ToolStripMenuItem"
        Me.从excel文件导入ToolStripMenuItem.Size = New System.Drawing.Size(221, 24)
        Me.从excel文件导入ToolStripMenuItem.Text = "从excel文件导入商品"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(218, 6)
        '
        '导出为excel文件ToolStripMenuItem
        '
        Me.导出为excel文件ToolStripMenuItem.Name = "导出为excel文件ToolStripMenuItem"
        Me.导出为excel文件ToolStripMenuItem.Size = New System.Drawing.Size(221, 24)
        Me.导出为excel文件ToolStripMenuItem.Text = "导出为excel文件"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(315, 6)
        '
        '选取所有行ToolStripMenuItem
        '
        Me.选取所有行ToolStripMenuItem.Name = "选取所有行ToolStripMenuItem"
        Me.选取所有行ToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.选取所有行ToolStripMenuItem.Text = "选取所有行"
        '
        '反向选取ToolStripMenuItem
        '
        Me.反向选取ToolStripMenuItem.Name = "反向选取ToolStripMenuItem"
        Me.反向选取ToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.反向选取ToolStripMenuItem.Text = "反向选取"
        '
        '取消所有选取ToolStripMenuItem
        '
        Me.取消所有选取ToolStripMenuItem.Name = "取消所有选取ToolStripMenuItem"
        Me.取消所有选取ToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.取消所有选取ToolStripMenuItem.Text = "取消所有选取"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(315, 6)
        '
        '设置查询结果显示顺序ToolStripMenuItem
        '
        Me.设置查询结果显示顺序ToolStripMenuItem.Name = "设置查询结果显示顺序ToolStripMenuItem"
        Me.设置查询结果显示顺序ToolStripMenuItem.Size = New System.Drawing.Size(318, 24)
        Me.设置查询结果显示顺序ToolStripMenuItem.Text = "设置查询结果显示顺序"
        '
        'ContextMenuStrip_sp
        '
        Me.ContextMenuStrip_sp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.查看商品ToolStripMenuItem, Me.复制商品编号ToolStripMenuItem, Me.复制条形码ToolStripMenuItem, Me.复制商品名称ToolStripMenuItem, Me.ToolStripMenuItem7, Me.将当前选中行置为选取状态ToolStripMenuItem, Me.取消当前选中行的选取状态ToolStripMenuItem, Me.ToolStripMenuItem8, Me.选取所有行ToolStripMenuItem1, Me.反向选取所有行ToolStripMenuItem, Me.取消所有行的选取ToolStripMenuItem})
        Me.ContextMenuStrip_sp.Name = "ContextMenuStrip_xsjr"
        Me.ContextMenuStrip_sp.Size = New System.Drawing.Size(289, 232)
        '
        '查看商品ToolStripMenuItem
        '
        Me.查看商品ToolStripMenuItem.Name = "查看商品ToolStripMenuItem"
        Me.查看商品ToolStripMenuItem.Size = New System.Drawing.Size(288, 24)
        Me.查看商品ToolStripMenuItem.Text = "查看商品"
        '
        '复制商品编号ToolStripMenuItem
        '
        Me.复制商品编号ToolStripMenuItem.Name = "复制商品编号ToolStripMenuItem"
        Me.复制商品编号ToolStripMenuItem.Size = New System.Drawing.Size(288, 24)
        Me.复制商品编号ToolStripMenuItem.Text = "复制商品编号"
        '
        '复制条形码ToolStripMenuItem
        '
        Me.复制条形码ToolStripMenuItem.Name = "复制条形码ToolStripMenuItem"
        Me.复制条形码ToolStripMenuItem.Size = New System.Drawing.Size(288, 24)
        Me.复制条形码ToolStripMenuItem.Text = "复制条形码"
        '
        '复制商品名称ToolStripMenuItem
        '
        Me.复制商品名称ToolStripMenuItem.Name = "复制商品名称ToolStripMenuItem"
        Me.复制商品名称ToolStripMenuItem.Size = New System.Drawing.Size(288, 24)
        Me.复制商品名称ToolStripMenuItem.Text = "复制商品名称"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(285, 6)
        '
        '将当前选中行置为选取状态ToolStripMenuItem
        '
        Me.将当前选中行置为选取状态ToolStripMenuItem.Name = "将当前选中行置为选取状态ToolStripMenuItem"
        Me.将当前选中行置为选取状态ToolStripMenuItem.Size = New System.Drawing.Size(288, 24)
        Me.将当前选中行置为选取状态ToolStripMenuItem.Text = "将当前选中行置为【选取】状态"
        '
        '取消当前选中行的选取状态ToolStripMenuItem
        '
        Me.取消当前选中行的选取状态ToolStripMenuItem.Name = "取消当前选中行的选取状态ToolStripMenuItem"
        Me.取消当前选中行的选取状态ToolStripMenuItem.Size = New System.Drawing.Size(288, 24)
        Me.取消当前选中行的选取状态ToolStripMenuItem.Text = "取消当前选中行的【选取】状态"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(285, 6)
        '
        '选取所有行ToolStripMenuItem1
        '
        Me.选取所有行ToolStripMenuItem1.Name = "选取所有行ToolStripMenuItem1"
        Me.选取所有行ToolStripMenuItem1.Size = New System.Drawing.Size(288, 24)
        Me.选取所有行ToolStripMenuItem1.Text = "选取所有行"
        '
        '反向选取所有行ToolStripMenuItem
        '
        Me.反向选取所有行ToolStripMenuItem.Name = "反向选取所有行ToolStripMenuItem"
        Me.反向选取所有行ToolStripMenuItem.Size = New System.Drawing.Size(288, 24)
        Me.反向选取所有行ToolStripMenuItem.Text = "反向选取所有行"
        '
        '取消所有行的选取ToolStripMenuItem
        '
        Me.取消所有行的选取ToolStripMenuItem.Name = "取消所有行的选取ToolStripMenuItem"
        Me.取消所有行的选取ToolStripMenuItem.Size = New System.Drawing.Size(288, 24)
        Me.取消所有行的选取ToolStripMenuItem.Text = "取消所有行的选取"
        '
        'frmDoc_Find
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btnclose
        Me.ClientSize = New System.Drawing.Size(1363, 696)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Pan_find)
        Me.Controls.Add(Me.Pan_btn)
        Me.Controls.Add(Me.Panmain)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmDoc_Find"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "商品查询"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panmain.ResumeLayout(False)
        Me.Panmain.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanTv.ResumeLayout(False)
        Me.Pan_find.ResumeLayout(False)
        Me.Pan_find.PerformLayout()
        Me.Pan_dispfind.ResumeLayout(False)
        Me.Pan_dispfind.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Pan_btn.ResumeLayout(False)
        Me.Pan_btn.PerformLayout()
        Me.ContextMenuStripTool.ResumeLayout(False)
        Me.ContextMenuStrip_sp.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panmain As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents TVLB As System.Windows.Forms.TreeView
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents PanTv As System.Windows.Forms.Panel
    Friend WithEvents Pan_find As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Pan_btn As System.Windows.Forms.Panel
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents BtnPrn As System.Windows.Forms.Button
    Friend WithEvents BtnSelect_Sp_2 As System.Windows.Forms.Button
    Friend WithEvents BtnSelect_Sp_1 As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents BtnFind As System.Windows.Forms.Button
    Friend WithEvents BtnDgvSet As System.Windows.Forms.Button
    Friend WithEvents BtnLook As System.Windows.Forms.Button
    Friend WithEvents btntool As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStripTool As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 打印标价签ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 批量更改ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 导入导出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从excel文件导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 导出为excel文件ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UC_find_windows_sp1 As UC_find_windows_sp
    Friend WithEvents CmbStoreName As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ChkNo_Clear_Dgv As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 选取所有行ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 反向选取ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 取消所有选取ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UC_Select_Ck1 As UC_Select_Ck
    Friend WithEvents ContextMenuStrip_sp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 查看商品ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制商品编号ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制条形码ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制商品名称ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 设置查询结果显示顺序ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbselect_readme As System.Windows.Forms.Label
    Friend WithEvents btnhelp As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 显示两种单价的差价利润ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 显示与商品发生过采购业务的供应商ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 将当前选中行置为选取状态ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 取消当前选中行的选取状态ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 选取所有行ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 反向选取所有行ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 取消所有行的选取ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnpan_find_disp As System.Windows.Forms.Button
    Friend WithEvents cmbdisp_mode As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Uc_Gys1 As Uc_Gys
    Friend WithEvents btnchgsl As System.Windows.Forms.Button
    Friend WithEvents chkDisp_Ys_Cm As System.Windows.Forms.CheckBox
    Friend WithEvents Pan_dispfind As System.Windows.Forms.Panel
End Class
