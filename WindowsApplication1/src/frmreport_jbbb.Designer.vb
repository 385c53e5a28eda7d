<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmreport_jbbb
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
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panmain = New System.Windows.Forms.Panel()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.cmbgh = New System.Windows.Forms.ComboBox()
        Me.btncj = New System.Windows.Forms.Button()
        Me.BtnPrn = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BtnHelp = New System.Windows.Forms.Button()
        Me.btnreport = New System.Windows.Forms.Button()
        Me.btnrj = New System.Windows.Forms.Button()
        Me.BtnFind = New System.Windows.Forms.Button()
        Me.opt_tj_2 = New System.Windows.Forms.RadioButton()
        Me.opt_tj_cur = New System.Windows.Forms.RadioButton()
        Me.txtreport = New System.Windows.Forms.RichTextBox()
        Me.panfind = New System.Windows.Forms.Panel()
        Me.cmbStoreName = New System.Windows.Forms.ComboBox()
        Me.DTPrq1 = New System.Windows.Forms.DateTimePicker()
        Me.DTPrq2 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Pan_find = New System.Windows.Forms.Panel()
        Me.panopt = New System.Windows.Forms.Panel()
        Me.Pan_btn = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.经营报表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.零售记录ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.出入金记录ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panjbexit = New System.Windows.Forms.Panel()
        Me.btndz = New System.Windows.Forms.Button()
        Me.Pan_dzbtn = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.BtnFind2 = New System.Windows.Forms.Button()
        Me.BtnPrn2 = New System.Windows.Forms.Button()
        Me.Btnclose2 = New System.Windows.Forms.Button()
        Me.Panmain.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.panfind.SuspendLayout()
        Me.Pan_find.SuspendLayout()
        Me.panopt.SuspendLayout()
        Me.Pan_btn.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panjbexit.SuspendLayout()
        Me.Pan_dzbtn.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(453, 50)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 15)
        Me.Label6.TabIndex = 699
        Me.Label6.Text = "工号:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(423, 19)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 15)
        Me.Label5.TabIndex = 697
        Me.Label5.Text = "门店名称:"
        '
        'Panmain
        '
        Me.Panmain.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panmain.Controls.Add(Me.LBmain)
        Me.Panmain.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panmain.Location = New System.Drawing.Point(0, 0)
        Me.Panmain.Margin = New System.Windows.Forms.Padding(4)
        Me.Panmain.Name = "Panmain"
        Me.Panmain.Size = New System.Drawing.Size(777, 44)
        Me.Panmain.TabIndex = 34
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(13, 12)
        Me.LBmain.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(116, 25)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "交班报表"
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(628, 6)
        Me.Btnclose.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(100, 38)
        Me.Btnclose.TabIndex = 6
        Me.Btnclose.Text = "&C 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'cmbgh
        '
        Me.cmbgh.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbgh.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbgh.FormattingEnabled = True
        Me.cmbgh.Location = New System.Drawing.Point(507, 42)
        Me.cmbgh.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbgh.Name = "cmbgh"
        Me.cmbgh.Size = New System.Drawing.Size(176, 23)
        Me.cmbgh.TabIndex = 3
        '
        'btncj
        '
        Me.btncj.AutoSize = True
        Me.btncj.Dock = System.Windows.Forms.DockStyle.Left
        Me.btncj.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btncj.Location = New System.Drawing.Point(206, 6)
        Me.btncj.Margin = New System.Windows.Forms.Padding(4)
        Me.btncj.Name = "btncj"
        Me.btncj.Size = New System.Drawing.Size(100, 38)
        Me.btncj.TabIndex = 2
        Me.btncj.Text = "出 金"
        Me.btncj.UseVisualStyleBackColor = True
        '
        'BtnPrn
        '
        Me.BtnPrn.AutoSize = True
        Me.BtnPrn.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnPrn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrn.Location = New System.Drawing.Point(106, 6)
        Me.BtnPrn.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnPrn.Name = "BtnPrn"
        Me.BtnPrn.Size = New System.Drawing.Size(100, 38)
        Me.BtnPrn.TabIndex = 1
        Me.BtnPrn.Text = "&P 打印"
        Me.BtnPrn.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Btnclose)
        Me.Panel2.Controls.Add(Me.BtnHelp)
        Me.Panel2.Controls.Add(Me.btnreport)
        Me.Panel2.Controls.Add(Me.btnrj)
        Me.Panel2.Controls.Add(Me.btncj)
        Me.Panel2.Controls.Add(Me.BtnPrn)
        Me.Panel2.Controls.Add(Me.BtnFind)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(6)
        Me.Panel2.Size = New System.Drawing.Size(773, 50)
        Me.Panel2.TabIndex = 0
        '
        'BtnHelp
        '
        Me.BtnHelp.AutoSize = True
        Me.BtnHelp.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnHelp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnHelp.Location = New System.Drawing.Point(528, 6)
        Me.BtnHelp.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnHelp.Name = "BtnHelp"
        Me.BtnHelp.Size = New System.Drawing.Size(100, 38)
        Me.BtnHelp.TabIndex = 5
        Me.BtnHelp.Text = "&H 帮助"
        Me.BtnHelp.UseVisualStyleBackColor = True
        '
        'btnreport
        '
        Me.btnreport.AutoSize = True
        Me.btnreport.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnreport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnreport.Location = New System.Drawing.Point(406, 6)
        Me.btnreport.Margin = New System.Windows.Forms.Padding(4)
        Me.btnreport.Name = "btnreport"
        Me.btnreport.Size = New System.Drawing.Size(122, 38)
        Me.btnreport.TabIndex = 4
        Me.btnreport.Text = "其它零售报表▼"
        Me.btnreport.UseVisualStyleBackColor = True
        '
        'btnrj
        '
        Me.btnrj.AutoSize = True
        Me.btnrj.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnrj.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnrj.Location = New System.Drawing.Point(306, 6)
        Me.btnrj.Margin = New System.Windows.Forms.Padding(4)
        Me.btnrj.Name = "btnrj"
        Me.btnrj.Size = New System.Drawing.Size(100, 38)
        Me.btnrj.TabIndex = 3
        Me.btnrj.Text = "入 金"
        Me.btnrj.UseVisualStyleBackColor = True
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
        Me.BtnFind.Text = "&F 统计"
        Me.BtnFind.UseVisualStyleBackColor = True
        '
        'opt_tj_2
        '
        Me.opt_tj_2.AutoSize = True
        Me.opt_tj_2.Checked = True
        Me.opt_tj_2.Location = New System.Drawing.Point(49, 11)
        Me.opt_tj_2.Margin = New System.Windows.Forms.Padding(4)
        Me.opt_tj_2.Name = "opt_tj_2"
        Me.opt_tj_2.Size = New System.Drawing.Size(118, 19)
        Me.opt_tj_2.TabIndex = 0
        Me.opt_tj_2.TabStop = True
        Me.opt_tj_2.Text = "自选统计条件"
        Me.opt_tj_2.UseVisualStyleBackColor = True
        '
        'opt_tj_cur
        '
        Me.opt_tj_cur.AutoSize = True
        Me.opt_tj_cur.Location = New System.Drawing.Point(49, 40)
        Me.opt_tj_cur.Margin = New System.Windows.Forms.Padding(4)
        Me.opt_tj_cur.Name = "opt_tj_cur"
        Me.opt_tj_cur.Size = New System.Drawing.Size(486, 19)
        Me.opt_tj_cur.TabIndex = 1
        Me.opt_tj_cur.Text = "统计当班员工（既:当前工号从最后一次登录软件到现在的经营情况）"
        Me.opt_tj_cur.UseVisualStyleBackColor = True
        '
        'txtreport
        '
        Me.txtreport.BackColor = System.Drawing.Color.White
        Me.txtreport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtreport.Location = New System.Drawing.Point(0, 301)
        Me.txtreport.Name = "txtreport"
        Me.txtreport.ReadOnly = True
        Me.txtreport.Size = New System.Drawing.Size(777, 349)
        Me.txtreport.TabIndex = 0
        Me.txtreport.Text = ""
        '
        'panfind
        '
        Me.panfind.Controls.Add(Me.cmbStoreName)
        Me.panfind.Controls.Add(Me.DTPrq1)
        Me.panfind.Controls.Add(Me.Label6)
        Me.panfind.Controls.Add(Me.cmbgh)
        Me.panfind.Controls.Add(Me.DTPrq2)
        Me.panfind.Controls.Add(Me.Label1)
        Me.panfind.Controls.Add(Me.Label29)
        Me.panfind.Controls.Add(Me.Label5)
        Me.panfind.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panfind.Location = New System.Drawing.Point(0, 65)
        Me.panfind.Name = "panfind"
        Me.panfind.Size = New System.Drawing.Size(777, 84)
        Me.panfind.TabIndex = 1
        '
        'cmbStoreName
        '
        Me.cmbStoreName.FormattingEnabled = True
        Me.cmbStoreName.Location = New System.Drawing.Point(507, 11)
        Me.cmbStoreName.Name = "cmbStoreName"
        Me.cmbStoreName.Size = New System.Drawing.Size(176, 23)
        Me.cmbStoreName.TabIndex = 2
        '
        'DTPrq1
        '
        Me.DTPrq1.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPrq1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPrq1.Location = New System.Drawing.Point(176, 12)
        Me.DTPrq1.Margin = New System.Windows.Forms.Padding(4)
        Me.DTPrq1.Name = "DTPrq1"
        Me.DTPrq1.Size = New System.Drawing.Size(207, 25)
        Me.DTPrq1.TabIndex = 0
        '
        'DTPrq2
        '
        Me.DTPrq2.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPrq2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPrq2.Location = New System.Drawing.Point(176, 44)
        Me.DTPrq2.Margin = New System.Windows.Forms.Padding(4)
        Me.DTPrq2.Name = "DTPrq2"
        Me.DTPrq2.Size = New System.Drawing.Size(207, 25)
        Me.DTPrq2.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(122, 54)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 15)
        Me.Label1.TabIndex = 660
        Me.Label1.Text = "终止:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(46, 19)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(121, 15)
        Me.Label29.TabIndex = 656
        Me.Label29.Text = "当班时间  起始:"
        '
        'Pan_find
        '
        Me.Pan_find.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Pan_find.Controls.Add(Me.panfind)
        Me.Pan_find.Controls.Add(Me.panopt)
        Me.Pan_find.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_find.Location = New System.Drawing.Point(0, 98)
        Me.Pan_find.Margin = New System.Windows.Forms.Padding(4)
        Me.Pan_find.Name = "Pan_find"
        Me.Pan_find.Size = New System.Drawing.Size(777, 149)
        Me.Pan_find.TabIndex = 1
        '
        'panopt
        '
        Me.panopt.Controls.Add(Me.opt_tj_cur)
        Me.panopt.Controls.Add(Me.opt_tj_2)
        Me.panopt.Dock = System.Windows.Forms.DockStyle.Top
        Me.panopt.Location = New System.Drawing.Point(0, 0)
        Me.panopt.Name = "panopt"
        Me.panopt.Size = New System.Drawing.Size(777, 65)
        Me.panopt.TabIndex = 0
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
        Me.Pan_btn.Size = New System.Drawing.Size(777, 54)
        Me.Pan_btn.TabIndex = 0
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.经营报表ToolStripMenuItem, Me.ToolStripMenuItem1, Me.零售记录ToolStripMenuItem, Me.出入金记录ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(154, 82)
        '
        '经营报表ToolStripMenuItem
        '
        Me.经营报表ToolStripMenuItem.Name = "经营报表ToolStripMenuItem"
        Me.经营报表ToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.经营报表ToolStripMenuItem.Text = "经营报表"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(150, 6)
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
        'Panjbexit
        '
        Me.Panjbexit.Controls.Add(Me.btndz)
        Me.Panjbexit.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panjbexit.Location = New System.Drawing.Point(0, 650)
        Me.Panjbexit.Name = "Panjbexit"
        Me.Panjbexit.Size = New System.Drawing.Size(777, 81)
        Me.Panjbexit.TabIndex = 38
        Me.Panjbexit.Visible = False
        '
        'btndz
        '
        Me.btndz.AutoSize = True
        Me.btndz.BackColor = System.Drawing.Color.LightSalmon
        Me.btndz.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btndz.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btndz.Location = New System.Drawing.Point(275, 7)
        Me.btndz.Margin = New System.Windows.Forms.Padding(4)
        Me.btndz.Name = "btndz"
        Me.btndz.Size = New System.Drawing.Size(213, 63)
        Me.btndz.TabIndex = 0
        Me.btndz.Text = "&Y 交班并退出系统"
        Me.btndz.UseVisualStyleBackColor = False
        '
        'Pan_dzbtn
        '
        Me.Pan_dzbtn.BackColor = System.Drawing.Color.Silver
        Me.Pan_dzbtn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pan_dzbtn.Controls.Add(Me.Panel3)
        Me.Pan_dzbtn.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_dzbtn.Location = New System.Drawing.Point(0, 247)
        Me.Pan_dzbtn.Margin = New System.Windows.Forms.Padding(4)
        Me.Pan_dzbtn.Name = "Pan_dzbtn"
        Me.Pan_dzbtn.Size = New System.Drawing.Size(777, 54)
        Me.Pan_dzbtn.TabIndex = 39
        Me.Pan_dzbtn.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.BtnFind2)
        Me.Panel3.Controls.Add(Me.BtnPrn2)
        Me.Panel3.Controls.Add(Me.Btnclose2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Padding = New System.Windows.Forms.Padding(2)
        Me.Panel3.Size = New System.Drawing.Size(773, 50)
        Me.Panel3.TabIndex = 0
        '
        'BtnFind2
        '
        Me.BtnFind2.AutoSize = True
        Me.BtnFind2.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnFind2.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnFind2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnFind2.Location = New System.Drawing.Point(471, 2)
        Me.BtnFind2.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnFind2.Name = "BtnFind2"
        Me.BtnFind2.Size = New System.Drawing.Size(100, 46)
        Me.BtnFind2.TabIndex = 0
        Me.BtnFind2.Tag = ""
        Me.BtnFind2.Text = "&Y 对帐"
        Me.BtnFind2.UseVisualStyleBackColor = True
        '
        'BtnPrn2
        '
        Me.BtnPrn2.AutoSize = True
        Me.BtnPrn2.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnPrn2.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnPrn2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrn2.Location = New System.Drawing.Point(571, 2)
        Me.BtnPrn2.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnPrn2.Name = "BtnPrn2"
        Me.BtnPrn2.Size = New System.Drawing.Size(100, 46)
        Me.BtnPrn2.TabIndex = 1
        Me.BtnPrn2.Text = "&P 打印"
        Me.BtnPrn2.UseVisualStyleBackColor = True
        '
        'Btnclose2
        '
        Me.Btnclose2.AutoSize = True
        Me.Btnclose2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btnclose2.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btnclose2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose2.Location = New System.Drawing.Point(671, 2)
        Me.Btnclose2.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnclose2.Name = "Btnclose2"
        Me.Btnclose2.Size = New System.Drawing.Size(100, 46)
        Me.Btnclose2.TabIndex = 2
        Me.Btnclose2.Text = "&C 取消"
        Me.Btnclose2.UseVisualStyleBackColor = True
        '
        'frmreport_jbbb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btnclose
        Me.ClientSize = New System.Drawing.Size(777, 731)
        Me.Controls.Add(Me.txtreport)
        Me.Controls.Add(Me.Panjbexit)
        Me.Controls.Add(Me.Pan_dzbtn)
        Me.Controls.Add(Me.Pan_find)
        Me.Controls.Add(Me.Pan_btn)
        Me.Controls.Add(Me.Panmain)
        Me.Name = "frmreport_jbbb"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "交班报表"
        Me.Panmain.ResumeLayout(False)
        Me.Panmain.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.panfind.ResumeLayout(False)
        Me.panfind.PerformLayout()
        Me.Pan_find.ResumeLayout(False)
        Me.panopt.ResumeLayout(False)
        Me.panopt.PerformLayout()
        Me.Pan_btn.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panjbexit.ResumeLayout(False)
        Me.Panjbexit.PerformLayout()
        Me.Pan_dzbtn.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panmain As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents cmbgh As System.Windows.Forms.ComboBox
    Friend WithEvents btncj As System.Windows.Forms.Button
    Friend WithEvents BtnPrn As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BtnFind As System.Windows.Forms.Button
    Friend WithEvents opt_tj_2 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_tj_cur As System.Windows.Forms.RadioButton
    Friend WithEvents DTPrq1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTPrq2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Pan_find As System.Windows.Forms.Panel
    Friend WithEvents Pan_btn As System.Windows.Forms.Panel
    Friend WithEvents btnreport As System.Windows.Forms.Button
    Friend WithEvents btnrj As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 经营报表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 零售记录ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 出入金记录ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtreport As System.Windows.Forms.RichTextBox
    Friend WithEvents panfind As System.Windows.Forms.Panel
    Friend WithEvents cmbStoreName As System.Windows.Forms.ComboBox
    Friend WithEvents BtnHelp As System.Windows.Forms.Button
    Friend WithEvents panopt As System.Windows.Forms.Panel
    Friend WithEvents Panjbexit As System.Windows.Forms.Panel
    Friend WithEvents btndz As System.Windows.Forms.Button
    Friend WithEvents Pan_dzbtn As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents BtnFind2 As System.Windows.Forms.Button
    Friend WithEvents BtnPrn2 As System.Windows.Forms.Button
    Friend WithEvents Btnclose2 As System.Windows.Forms.Button
End Class
