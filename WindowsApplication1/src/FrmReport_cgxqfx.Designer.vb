<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmReport_cgxqfx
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
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.Pan_btn = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.BtnPrn = New System.Windows.Forms.Button()
        Me.BtnDgvSet = New System.Windows.Forms.Button()
        Me.btnlooksp = New System.Windows.Forms.Button()
        Me.btnCreat_jhd = New System.Windows.Forms.Button()
        Me.BtnFind = New System.Windows.Forms.Button()
        Me.Panmain = New System.Windows.Forms.Panel()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.经营报表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.零售记录ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.出入金记录ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Pan_find = New System.Windows.Forms.Panel()
        Me.Pansp = New System.Windows.Forms.Panel()
        Me.Uc_Gys1 = New WindowsApplication1.Uc_Gys()
        Me.UC_find_windows_sp1 = New WindowsApplication1.UC_find_windows_sp()
        Me.pandj = New System.Windows.Forms.Panel()
        Me.chkxcgsl_qc_xsd = New System.Windows.Forms.CheckBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.chkjhyd = New System.Windows.Forms.CheckBox()
        Me.NUDSale_Days = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbck = New System.Windows.Forms.ComboBox()
        Me.btnfind_sp = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.DTPrq2 = New System.Windows.Forms.DateTimePicker()
        Me.DTPrq1 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pan_btn.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panmain.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Pan_find.SuspendLayout()
        Me.Pansp.SuspendLayout()
        Me.pandj.SuspendLayout()
        CType(Me.NUDSale_Days, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.DGV.Location = New System.Drawing.Point(0, 382)
        Me.DGV.Margin = New System.Windows.Forms.Padding(4)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowTemplate.Height = 23
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.Size = New System.Drawing.Size(1164, 270)
        Me.DGV.TabIndex = 2
        '
        'Pan_btn
        '
        Me.Pan_btn.BackColor = System.Drawing.Color.Silver
        Me.Pan_btn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pan_btn.Controls.Add(Me.Panel2)
        Me.Pan_btn.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_btn.Location = New System.Drawing.Point(0, 44)
        Me.Pan_btn.Margin = New System.Windows.Forms.Padding(4)
        Me.Pan_btn.Name = "Pan_btn"
        Me.Pan_btn.Size = New System.Drawing.Size(1164, 54)
        Me.Pan_btn.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Btnclose)
        Me.Panel2.Controls.Add(Me.BtnPrn)
        Me.Panel2.Controls.Add(Me.BtnDgvSet)
        Me.Panel2.Controls.Add(Me.btnlooksp)
        Me.Panel2.Controls.Add(Me.btnCreat_jhd)
        Me.Panel2.Controls.Add(Me.BtnFind)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(6)
        Me.Panel2.Size = New System.Drawing.Size(760, 50)
        Me.Panel2.TabIndex = 0
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(521, 6)
        Me.Btnclose.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(100, 38)
        Me.Btnclose.TabIndex = 4
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'BtnPrn
        '
        Me.BtnPrn.AutoSize = True
        Me.BtnPrn.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnPrn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrn.Location = New System.Drawing.Point(413, 6)
        Me.BtnPrn.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnPrn.Name = "BtnPrn"
        Me.BtnPrn.Size = New System.Drawing.Size(108, 38)
        Me.BtnPrn.TabIndex = 3
        Me.BtnPrn.Text = "&P 打印、导出"
        Me.BtnPrn.UseVisualStyleBackColor = True
        '
        'BtnDgvSet
        '
        Me.BtnDgvSet.AutoSize = True
        Me.BtnDgvSet.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnDgvSet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDgvSet.Location = New System.Drawing.Point(313, 6)
        Me.BtnDgvSet.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnDgvSet.Name = "BtnDgvSet"
        Me.BtnDgvSet.Size = New System.Drawing.Size(100, 38)
        Me.BtnDgvSet.TabIndex = 2
        Me.BtnDgvSet.Text = "表格设置"
        Me.BtnDgvSet.UseVisualStyleBackColor = True
        '
        'btnlooksp
        '
        Me.btnlooksp.AutoSize = True
        Me.btnlooksp.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnlooksp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnlooksp.Location = New System.Drawing.Point(213, 6)
        Me.btnlooksp.Margin = New System.Windows.Forms.Padding(4)
        Me.btnlooksp.Name = "btnlooksp"
        Me.btnlooksp.Size = New System.Drawing.Size(100, 38)
        Me.btnlooksp.TabIndex = 5
        Me.btnlooksp.Text = "&L 查看商品"
        Me.btnlooksp.UseVisualStyleBackColor = True
        '
        'btnCreat_jhd
        '
        Me.btnCreat_jhd.AutoSize = True
        Me.btnCreat_jhd.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCreat_jhd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCreat_jhd.Location = New System.Drawing.Point(106, 6)
        Me.btnCreat_jhd.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCreat_jhd.Name = "btnCreat_jhd"
        Me.btnCreat_jhd.Size = New System.Drawing.Size(107, 38)
        Me.btnCreat_jhd.TabIndex = 1
        Me.btnCreat_jhd.Text = "生成采购订单"
        Me.btnCreat_jhd.UseVisualStyleBackColor = True
        '
        'BtnFind
        '
        Me.BtnFind.AutoSize = True
        Me.BtnFind.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnFind.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnFind.Location = New System.Drawing.Point(6, 6)
        Me.BtnFind.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnFind.Name = "BtnFind"
        Me.BtnFind.Size = New System.Drawing.Size(100, 38)
        Me.BtnFind.TabIndex = 0
        Me.BtnFind.Tag = ""
        Me.BtnFind.Text = "&F 分析"
        Me.BtnFind.UseVisualStyleBackColor = True
        '
        'Panmain
        '
        Me.Panmain.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panmain.Controls.Add(Me.LBmain)
        Me.Panmain.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panmain.Location = New System.Drawing.Point(0, 0)
        Me.Panmain.Margin = New System.Windows.Forms.Padding(4)
        Me.Panmain.Name = "Panmain"
        Me.Panmain.Size = New System.Drawing.Size(1164, 44)
        Me.Panmain.TabIndex = 47
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(13, 12)
        Me.LBmain.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(168, 25)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "采购需求分析"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(150, 6)
        '
        '经营报表ToolStripMenuItem
        '
        Me.经营报表ToolStripMenuItem.Name = "经营报表ToolStripMenuItem"
        Me.经营报表ToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.经营报表ToolStripMenuItem.Text = "经营报表"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.经营报表ToolStripMenuItem, Me.ToolStripMenuItem1, Me.零售记录ToolStripMenuItem, Me.出入金记录ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(154, 82)
        '
        '零售记录ToolStripMenuItem
        '
        Me.零售记录ToolStripMenuItem.Name = "零售记录ToolStripMenuItem"
        Me.零售记录ToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.零售记录ToolStripMenuItem.Text = "零售记录"
        '
        '出入金记录ToolStripMenuItem
        '
        Me.出入金记录ToolStripMenuItem.Name = "出入金记录ToolStripMenuItem"
        Me.出入金记录ToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.出入金记录ToolStripMenuItem.Text = "出入金记录"
        '
        'Pan_find
        '
        Me.Pan_find.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Pan_find.Controls.Add(Me.Pansp)
        Me.Pan_find.Controls.Add(Me.pandj)
        Me.Pan_find.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_find.Location = New System.Drawing.Point(0, 98)
        Me.Pan_find.Margin = New System.Windows.Forms.Padding(4)
        Me.Pan_find.Name = "Pan_find"
        Me.Pan_find.Size = New System.Drawing.Size(1164, 284)
        Me.Pan_find.TabIndex = 44
        '
        'Pansp
        '
        Me.Pansp.Controls.Add(Me.Uc_Gys1)
        Me.Pansp.Controls.Add(Me.UC_find_windows_sp1)
        Me.Pansp.Location = New System.Drawing.Point(3, 136)
        Me.Pansp.Name = "Pansp"
        Me.Pansp.Size = New System.Drawing.Size(1103, 143)
        Me.Pansp.TabIndex = 0
        '
        'Uc_Gys1
        '
        Me.Uc_Gys1.BackColor = System.Drawing.Color.Transparent
        Me.Uc_Gys1.Location = New System.Drawing.Point(679, 34)
        Me.Uc_Gys1.Name = "Uc_Gys1"
        Me.Uc_Gys1.Size = New System.Drawing.Size(352, 42)
        Me.Uc_Gys1.TabIndex = 1
        '
        'UC_find_windows_sp1
        '
        Me.UC_find_windows_sp1.Cur_Focus_Object = Nothing
        Me.UC_find_windows_sp1.Disp_State_Flag = False
        Me.UC_find_windows_sp1.Location = New System.Drawing.Point(13, 2)
        Me.UC_find_windows_sp1.Margin = New System.Windows.Forms.Padding(5)
        Me.UC_find_windows_sp1.Name = "UC_find_windows_sp1"
        Me.UC_find_windows_sp1.Size = New System.Drawing.Size(648, 136)
        Me.UC_find_windows_sp1.TabIndex = 0
        '
        'pandj
        '
        Me.pandj.Controls.Add(Me.chkxcgsl_qc_xsd)
        Me.pandj.Controls.Add(Me.Label29)
        Me.pandj.Controls.Add(Me.chkjhyd)
        Me.pandj.Controls.Add(Me.NUDSale_Days)
        Me.pandj.Controls.Add(Me.Label5)
        Me.pandj.Controls.Add(Me.Label4)
        Me.pandj.Controls.Add(Me.Label3)
        Me.pandj.Controls.Add(Me.Label2)
        Me.pandj.Controls.Add(Me.cmbck)
        Me.pandj.Controls.Add(Me.btnfind_sp)
        Me.pandj.Controls.Add(Me.Label15)
        Me.pandj.Controls.Add(Me.DTPrq2)
        Me.pandj.Controls.Add(Me.DTPrq1)
        Me.pandj.Controls.Add(Me.Label1)
        Me.pandj.Location = New System.Drawing.Point(3, 3)
        Me.pandj.Name = "pandj"
        Me.pandj.Size = New System.Drawing.Size(1102, 131)
        Me.pandj.TabIndex = 1
        '
        'chkxcgsl_qc_xsd
        '
        Me.chkxcgsl_qc_xsd.AutoSize = True
        Me.chkxcgsl_qc_xsd.Location = New System.Drawing.Point(704, 67)
        Me.chkxcgsl_qc_xsd.Name = "chkxcgsl_qc_xsd"
        Me.chkxcgsl_qc_xsd.Size = New System.Drawing.Size(194, 19)
        Me.chkxcgsl_qc_xsd.TabIndex = 5
        Me.chkxcgsl_qc_xsd.Text = "【需采购量】去除小数点"
        Me.chkxcgsl_qc_xsd.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(359, 19)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(75, 15)
        Me.Label29.TabIndex = 679
        Me.Label29.Text = "起始日期:"
        '
        'chkjhyd
        '
        Me.chkjhyd.AutoSize = True
        Me.chkjhyd.Location = New System.Drawing.Point(704, 44)
        Me.chkjhyd.Name = "chkjhyd"
        Me.chkjhyd.Size = New System.Drawing.Size(284, 19)
        Me.chkjhyd.TabIndex = 4
        Me.chkjhyd.Text = "将【进货待审核单里的数量】作为库存"
        Me.chkjhyd.UseVisualStyleBackColor = True
        '
        'NUDSale_Days
        '
        Me.NUDSale_Days.Location = New System.Drawing.Point(865, 12)
        Me.NUDSale_Days.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUDSale_Days.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDSale_Days.Name = "NUDSale_Days"
        Me.NUDSale_Days.Size = New System.Drawing.Size(71, 25)
        Me.NUDSale_Days.TabIndex = 3
        Me.NUDSale_Days.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDSale_Days.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(701, 19)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(150, 15)
        Me.Label5.TabIndex = 688
        Me.Label5.Text = "需要保证的销售天数:"
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(281, 111)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(717, 18)
        Me.Label4.TabIndex = 687
        Me.Label4.Text = "如果【当前库存量】小于【应该保有的库存量】，则软件会作为需采购的商品"
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(281, 90)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(717, 18)
        Me.Label3.TabIndex = 686
        Me.Label3.Text = "根据 销售周期 统计出【商品平均每天的销售量】 乘以 【需要保证的销售天数】= 【应该保有的库存量】" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(281, 19)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 15)
        Me.Label2.TabIndex = 685
        Me.Label2.Text = "销售周期:"
        '
        'cmbck
        '
        Me.cmbck.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbck.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbck.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbck.FormattingEnabled = True
        Me.cmbck.Location = New System.Drawing.Point(75, 14)
        Me.cmbck.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbck.Name = "cmbck"
        Me.cmbck.Size = New System.Drawing.Size(168, 23)
        Me.cmbck.TabIndex = 0
        '
        'btnfind_sp
        '
        Me.btnfind_sp.Location = New System.Drawing.Point(11, 101)
        Me.btnfind_sp.Name = "btnfind_sp"
        Me.btnfind_sp.Size = New System.Drawing.Size(178, 28)
        Me.btnfind_sp.TabIndex = 6
        Me.btnfind_sp.Text = "增加商品筛选条件▼"
        Me.btnfind_sp.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(21, 19)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(45, 15)
        Me.Label15.TabIndex = 684
        Me.Label15.Text = "仓库:"
        '
        'DTPrq2
        '
        Me.DTPrq2.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPrq2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPrq2.Location = New System.Drawing.Point(447, 48)
        Me.DTPrq2.Margin = New System.Windows.Forms.Padding(4)
        Me.DTPrq2.Name = "DTPrq2"
        Me.DTPrq2.Size = New System.Drawing.Size(203, 25)
        Me.DTPrq2.TabIndex = 2
        '
        'DTPrq1
        '
        Me.DTPrq1.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPrq1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPrq1.Location = New System.Drawing.Point(447, 12)
        Me.DTPrq1.Margin = New System.Windows.Forms.Padding(4)
        Me.DTPrq1.Name = "DTPrq1"
        Me.DTPrq1.Size = New System.Drawing.Size(203, 25)
        Me.DTPrq1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(359, 55)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 15)
        Me.Label1.TabIndex = 680
        Me.Label1.Text = "终止日期:"
        '
        'FrmReport_cgxqfx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1164, 652)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.Pan_find)
        Me.Controls.Add(Me.Pan_btn)
        Me.Controls.Add(Me.Panmain)
        Me.Name = "FrmReport_cgxqfx"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "采购需求分析"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_btn.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panmain.ResumeLayout(False)
        Me.Panmain.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Pan_find.ResumeLayout(False)
        Me.Pansp.ResumeLayout(False)
        Me.pandj.ResumeLayout(False)
        Me.pandj.PerformLayout()
        CType(Me.NUDSale_Days, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents Pan_btn As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents BtnPrn As System.Windows.Forms.Button
    Friend WithEvents btnCreat_jhd As System.Windows.Forms.Button
    Friend WithEvents BtnFind As System.Windows.Forms.Button
    Friend WithEvents Panmain As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 经营报表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 零售记录ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 出入金记录ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Pan_find As System.Windows.Forms.Panel
    Friend WithEvents Pansp As System.Windows.Forms.Panel
    Friend WithEvents UC_find_windows_sp1 As WindowsApplication1.UC_find_windows_sp
    Friend WithEvents pandj As System.Windows.Forms.Panel
    Friend WithEvents cmbck As System.Windows.Forms.ComboBox
    Friend WithEvents btnfind_sp As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents DTPrq2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTPrq1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NUDSale_Days As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkjhyd As System.Windows.Forms.CheckBox
    Friend WithEvents BtnDgvSet As System.Windows.Forms.Button
    Friend WithEvents btnlooksp As System.Windows.Forms.Button
    Friend WithEvents chkxcgsl_qc_xsd As System.Windows.Forms.CheckBox
    Friend WithEvents Uc_Gys1 As WindowsApplication1.Uc_Gys
End Class
