<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmhyxx_find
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.Pan_state = New System.Windows.Forms.Panel()
        Me.chkfindsr = New System.Windows.Forms.CheckBox()
        Me.NUDsr_month_start = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NUDsr_day_start = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NUDsr_month_end = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NUDsr_day_end = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbstate_stop = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbstate_lsqkwf = New System.Windows.Forms.ComboBox()
        Me.Pan_find = New System.Windows.Forms.Panel()
        Me.UC_find_windows_hy1 = New WindowsApplication1.UC_find_windows_hy()
        Me.BtnFind = New System.Windows.Forms.Button()
        Me.Pan_btn = New System.Windows.Forms.Panel()
        Me.BtnSelect_hy_1 = New System.Windows.Forms.Button()
        Me.BtnSelect_hy_2 = New System.Windows.Forms.Button()
        Me.BtnLook = New System.Windows.Forms.Button()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.BtnPrn = New System.Windows.Forms.Button()
        Me.btntool = New System.Windows.Forms.Button()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.lbselect_readme = New System.Windows.Forms.Label()
        Me.Panmain = New System.Windows.Forms.Panel()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.ContextMenuStrip_tool = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.从excel文件导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.从mdb文件导入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.导出为mdb文件ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.会员合并ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.会员补卡换卡ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.会员充值ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.批量充值ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDsr_month_start, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDsr_day_start, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDsr_month_end, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDsr_day_end, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.DGV)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'DGV
        '
        Me.DGV.Name = "DGV"
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.ReadOnly = True
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.RowTemplate.Height = 23
        '
        'Pan_state
        '
        Me.Pan_state.Controls.Add(Me.chkfindsr)
        Me.Pan_state.Controls.Add(Me.NUDsr_month_start)
        Me.Pan_state.Controls.Add(Me.Label1)
        Me.Pan_state.Controls.Add(Me.NUDsr_day_start)
        Me.Pan_state.Controls.Add(Me.Label2)
        Me.Pan_state.Controls.Add(Me.NUDsr_month_end)
        Me.Pan_state.Controls.Add(Me.Label3)
        Me.Pan_state.Controls.Add(Me.NUDsr_day_end)
        Me.Pan_state.Controls.Add(Me.Label4)
        Me.Pan_state.Controls.Add(Me.Label5)
        Me.Pan_state.Controls.Add(Me.cmbstate_stop)
        Me.Pan_state.Controls.Add(Me.Label6)
        Me.Pan_state.Controls.Add(Me.cmbstate_lsqkwf)
        Me.Pan_state.Name = "Pan_state"
        Me.Pan_state.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_state.Size = New System.Drawing.Size(800, 34)
        Me.Pan_state.Visible = True
        '
        'chkfindsr
        '
        Me.chkfindsr.Name = "chkfindsr"
        Me.chkfindsr.AutoSize = True
        Me.chkfindsr.Location = New System.Drawing.Point(8, 9)
        Me.chkfindsr.Text = "生日"
        Me.chkfindsr.UseVisualStyleBackColor = True
        '
        'NUDsr_month_start
        '
        Me.NUDsr_month_start.Name = "NUDsr_month_start"
        Me.NUDsr_month_start.Location = New System.Drawing.Point(60, 6)
        Me.NUDsr_month_start.Size = New System.Drawing.Size(40, 21)
        Me.NUDsr_month_start.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDsr_month_start.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NUDsr_month_start.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(102, 10)
        Me.Label1.Text = "月"
        '
        'NUDsr_day_start
        '
        Me.NUDsr_day_start.Name = "NUDsr_day_start"
        Me.NUDsr_day_start.Location = New System.Drawing.Point(120, 6)
        Me.NUDsr_day_start.Size = New System.Drawing.Size(40, 21)
        Me.NUDsr_day_start.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDsr_day_start.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.NUDsr_day_start.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(162, 10)
        Me.Label2.Text = "日 至"
        '
        'NUDsr_month_end
        '
        Me.NUDsr_month_end.Name = "NUDsr_month_end"
        Me.NUDsr_month_end.Location = New System.Drawing.Point(200, 6)
        Me.NUDsr_month_end.Size = New System.Drawing.Size(40, 21)
        Me.NUDsr_month_end.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDsr_month_end.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NUDsr_month_end.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(242, 10)
        Me.Label3.Text = "月"
        '
        'NUDsr_day_end
        '
        Me.NUDsr_day_end.Name = "NUDsr_day_end"
        Me.NUDsr_day_end.Location = New System.Drawing.Point(260, 6)
        Me.NUDsr_day_end.Size = New System.Drawing.Size(40, 21)
        Me.NUDsr_day_end.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDsr_day_end.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.NUDsr_day_end.Value = New Decimal(New Integer() {31, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(302, 10)
        Me.Label4.Text = "日"
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(340, 10)
        Me.Label5.Text = "状态"
        '
        'cmbstate_stop
        '
        Me.cmbstate_stop.Name = "cmbstate_stop"
        Me.cmbstate_stop.FormattingEnabled = True
        Me.cmbstate_stop.Location = New System.Drawing.Point(376, 6)
        Me.cmbstate_stop.Size = New System.Drawing.Size(80, 20)
        Me.cmbstate_stop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(470, 10)
        Me.Label6.Text = "零售未付欠款"
        '
        'cmbstate_lsqkwf
        '
        Me.cmbstate_lsqkwf.Name = "cmbstate_lsqkwf"
        Me.cmbstate_lsqkwf.FormattingEnabled = True
        Me.cmbstate_lsqkwf.Location = New System.Drawing.Point(550, 6)
        Me.cmbstate_lsqkwf.Size = New System.Drawing.Size(90, 20)
        Me.cmbstate_lsqkwf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Pan_find
        '
        Me.Pan_find.Controls.Add(Me.UC_find_windows_hy1)
        Me.Pan_find.Controls.Add(Me.BtnFind)
        Me.Pan_find.Name = "Pan_find"
        Me.Pan_find.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_find.Size = New System.Drawing.Size(800, 36)
        '
        'UC_find_windows_hy1
        '
        Me.UC_find_windows_hy1.Name = "UC_find_windows_hy1"
        Me.UC_find_windows_hy1.Location = New System.Drawing.Point(2, 3)
        Me.UC_find_windows_hy1.Size = New System.Drawing.Size(692, 30)
        Me.UC_find_windows_hy1.TabIndex = 0
        '
        'BtnFind
        '
        Me.BtnFind.Name = "BtnFind"
        Me.BtnFind.Location = New System.Drawing.Point(700, 4)
        Me.BtnFind.Size = New System.Drawing.Size(80, 25)
        Me.BtnFind.Text = "查询F5"
        Me.BtnFind.UseVisualStyleBackColor = True
        '
        'Pan_btn
        '
        Me.Pan_btn.Controls.Add(Me.BtnSelect_hy_1)
        Me.Pan_btn.Controls.Add(Me.BtnSelect_hy_2)
        Me.Pan_btn.Controls.Add(Me.BtnLook)
        Me.Pan_btn.Controls.Add(Me.BtnAdd)
        Me.Pan_btn.Controls.Add(Me.BtnDel)
        Me.Pan_btn.Controls.Add(Me.BtnPrn)
        Me.Pan_btn.Controls.Add(Me.btntool)
        Me.Pan_btn.Controls.Add(Me.Btnclose)
        Me.Pan_btn.Controls.Add(Me.lbselect_readme)
        Me.Pan_btn.Name = "Pan_btn"
        Me.Pan_btn.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_btn.Size = New System.Drawing.Size(800, 40)
        '
        'BtnSelect_hy_1
        '
        Me.BtnSelect_hy_1.Name = "BtnSelect_hy_1"
        Me.BtnSelect_hy_1.Location = New System.Drawing.Point(4, 6)
        Me.BtnSelect_hy_1.Size = New System.Drawing.Size(80, 28)
        Me.BtnSelect_hy_1.Text = "选择F2"
        Me.BtnSelect_hy_1.UseVisualStyleBackColor = True
        Me.BtnSelect_hy_1.Visible = False
        '
        'BtnSelect_hy_2
        '
        Me.BtnSelect_hy_2.Name = "BtnSelect_hy_2"
        Me.BtnSelect_hy_2.Location = New System.Drawing.Point(88, 6)
        Me.BtnSelect_hy_2.Size = New System.Drawing.Size(80, 28)
        Me.BtnSelect_hy_2.Text = "选择F3"
        Me.BtnSelect_hy_2.UseVisualStyleBackColor = True
        Me.BtnSelect_hy_2.Visible = False
        '
        'BtnLook
        '
        Me.BtnLook.Name = "BtnLook"
        Me.BtnLook.Location = New System.Drawing.Point(172, 6)
        Me.BtnLook.Size = New System.Drawing.Size(80, 28)
        Me.BtnLook.Text = "查看F6"
        Me.BtnLook.UseVisualStyleBackColor = True
        '
        'BtnAdd
        '
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Location = New System.Drawing.Point(256, 6)
        Me.BtnAdd.Size = New System.Drawing.Size(80, 28)
        Me.BtnAdd.Text = "增加F7"
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'BtnDel
        '
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Location = New System.Drawing.Point(340, 6)
        Me.BtnDel.Size = New System.Drawing.Size(80, 28)
        Me.BtnDel.Text = "删除F8"
        Me.BtnDel.UseVisualStyleBackColor = True
        '
        'BtnPrn
        '
        Me.BtnPrn.Name = "BtnPrn"
        Me.BtnPrn.Location = New System.Drawing.Point(424, 6)
        Me.BtnPrn.Size = New System.Drawing.Size(80, 28)
        Me.BtnPrn.Text = "打印"
        Me.BtnPrn.UseVisualStyleBackColor = True
        '
        'btntool
        '
        Me.btntool.Name = "btntool"
        Me.btntool.Location = New System.Drawing.Point(508, 6)
        Me.btntool.Size = New System.Drawing.Size(80, 28)
        Me.btntool.Text = "工具▼"
        Me.btntool.UseVisualStyleBackColor = True
        '
        'Btnclose
        '
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Location = New System.Drawing.Point(592, 6)
        Me.Btnclose.Size = New System.Drawing.Size(80, 28)
        Me.Btnclose.Text = "关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'lbselect_readme
        '
        Me.lbselect_readme.Name = "lbselect_readme"
        Me.lbselect_readme.AutoSize = True
        Me.lbselect_readme.Location = New System.Drawing.Point(680, 14)
        Me.lbselect_readme.Text = "双击表格或回车选择会员"
        '
        'Panmain
        '
        Me.Panmain.Controls.Add(Me.LBmain)
        Me.Panmain.Name = "Panmain"
        Me.Panmain.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panmain.Size = New System.Drawing.Size(800, 36)
        Me.Panmain.BackColor = System.Drawing.Color.SteelBlue
        '
        'LBmain
        '
        Me.LBmain.Name = "LBmain"
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold)
        Me.LBmain.ForeColor = System.Drawing.Color.White
        Me.LBmain.Location = New System.Drawing.Point(10, 8)
        Me.LBmain.Text = "会员信息"
        '
        'ContextMenuStrip_tool
        '
        Me.ContextMenuStrip_tool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.从excel文件导入ToolStripMenuItem, Me.从mdb文件导入ToolStripMenuItem, Me.导出为mdb文件ToolStripMenuItem, Me.ToolStripSeparator1, Me.会员合并ToolStripMenuItem, Me.会员补卡换卡ToolStripMenuItem, Me.ToolStripSeparator2, Me.会员充值ToolStripMenuItem, Me.批量充值ToolStripMenuItem})
        Me.ContextMenuStrip_tool.Name = "ContextMenuStrip_tool"
        Me.ContextMenuStrip_tool.Size = New System.Drawing.Size(200, 160)
        '
        '从excel文件导入ToolStripMenuItem
        '
        Me.从excel文件导入ToolStripMenuItem.Name = "从excel文件导入ToolStripMenuItem"
        Me.从excel文件导入ToolStripMenuItem.Text = "从excel文件导入"
        '
        '从mdb文件导入ToolStripMenuItem
        '
        Me.从mdb文件导入ToolStripMenuItem.Name = "从mdb文件导入ToolStripMenuItem"
        Me.从mdb文件导入ToolStripMenuItem.Text = "从mdb文件导入"
        '
        '导出为mdb文件ToolStripMenuItem
        '
        Me.导出为mdb文件ToolStripMenuItem.Name = "导出为mdb文件ToolStripMenuItem"
        Me.导出为mdb文件ToolStripMenuItem.Text = "导出为mdb文件"
        '
        'ToolStripSeparator1
        '
        '
        '会员合并ToolStripMenuItem
        '
        Me.会员合并ToolStripMenuItem.Name = "会员合并ToolStripMenuItem"
        Me.会员合并ToolStripMenuItem.Text = "会员合并"
        '
        '会员补卡换卡ToolStripMenuItem
        '
        Me.会员补卡换卡ToolStripMenuItem.Name = "会员补卡换卡ToolStripMenuItem"
        Me.会员补卡换卡ToolStripMenuItem.Text = "会员补卡、换卡"
        '
        'ToolStripSeparator2
        '
        '
        '会员充值ToolStripMenuItem
        '
        Me.会员充值ToolStripMenuItem.Name = "会员充值ToolStripMenuItem"
        Me.会员充值ToolStripMenuItem.Text = "会员充值"
        '
        '批量充值ToolStripMenuItem
        '
        Me.批量充值ToolStripMenuItem.Name = "批量充值ToolStripMenuItem"
        Me.批量充值ToolStripMenuItem.Text = "会员批量充值"
        '
        'frmhyxx_find
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Pan_state)
        Me.Controls.Add(Me.Pan_find)
        Me.Controls.Add(Me.Pan_btn)
        Me.Controls.Add(Me.Panmain)
        Me.Name = "frmhyxx_find"
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.KeyPreview = True
        Me.Text = "会员信息"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDsr_month_start, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDsr_day_start, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDsr_month_end, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDsr_day_end, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents Pan_state As System.Windows.Forms.Panel
    Friend WithEvents chkfindsr As System.Windows.Forms.CheckBox
    Friend WithEvents NUDsr_month_start As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NUDsr_day_start As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NUDsr_month_end As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NUDsr_day_end As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbstate_stop As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbstate_lsqkwf As System.Windows.Forms.ComboBox
    Friend WithEvents Pan_find As System.Windows.Forms.Panel
    Friend WithEvents UC_find_windows_hy1 As WindowsApplication1.UC_find_windows_hy
    Friend WithEvents BtnFind As System.Windows.Forms.Button
    Friend WithEvents Pan_btn As System.Windows.Forms.Panel
    Friend WithEvents BtnSelect_hy_1 As System.Windows.Forms.Button
    Friend WithEvents BtnSelect_hy_2 As System.Windows.Forms.Button
    Friend WithEvents BtnLook As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents BtnPrn As System.Windows.Forms.Button
    Friend WithEvents btntool As System.Windows.Forms.Button
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents lbselect_readme As System.Windows.Forms.Label
    Friend WithEvents Panmain As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip_tool As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 从excel文件导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从mdb文件导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 导出为mdb文件ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 会员合并ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 会员补卡换卡ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 会员充值ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 批量充值ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
