<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmreport_xsph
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
        Me.cmbStoreName = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BtnPrn = New System.Windows.Forms.Button()
        Me.cmbck = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.DTPrq2 = New System.Windows.Forms.DateTimePicker()
        Me.DTPrq1 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Pan_find = New System.Windows.Forms.Panel()
        Me.optcm = New System.Windows.Forms.RadioButton()
        Me.optys = New System.Windows.Forms.RadioButton()
        Me.optkh = New System.Windows.Forms.RadioButton()
        Me.chkpf = New System.Windows.Forms.CheckBox()
        Me.chkls = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.optsp = New System.Windows.Forms.RadioButton()
        Me.Nudnum = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.optqtsx = New System.Windows.Forms.RadioButton()
        Me.optpp = New System.Windows.Forms.RadioButton()
        Me.optcd = New System.Windows.Forms.RadioButton()
        Me.optlb = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.Pan_btn = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.Btnlookmx = New System.Windows.Forms.Button()
        Me.BtnFind = New System.Windows.Forms.Button()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.Panmain = New System.Windows.Forms.Panel()
        Me.Pan_find.SuspendLayout()
        CType(Me.Nudnum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pan_btn.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panmain.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbStoreName
        '
        Me.cmbStoreName.FormattingEnabled = True
        Me.cmbStoreName.Location = New System.Drawing.Point(432, 87)
        Me.cmbStoreName.Name = "cmbStoreName"
        Me.cmbStoreName.Size = New System.Drawing.Size(207, 23)
        Me.cmbStoreName.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(350, 92)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 15)
        Me.Label5.TabIndex = 715
        Me.Label5.Text = "门店名称:"
        '
        'BtnPrn
        '
        Me.BtnPrn.AutoSize = True
        Me.BtnPrn.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnPrn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrn.Location = New System.Drawing.Point(206, 6)
        Me.BtnPrn.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnPrn.Name = "BtnPrn"
        Me.BtnPrn.Size = New System.Drawing.Size(108, 38)
        Me.BtnPrn.TabIndex = 2
        Me.BtnPrn.Text = "&P 打印、导出"
        Me.BtnPrn.UseVisualStyleBackColor = True
        '
        'cmbck
        '
        Me.cmbck.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbck.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbck.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbck.FormattingEnabled = True
        Me.cmbck.Location = New System.Drawing.Point(432, 123)
        Me.cmbck.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbck.Name = "cmbck"
        Me.cmbck.Size = New System.Drawing.Size(207, 23)
        Me.cmbck.TabIndex = 14
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(380, 128)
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
        Me.DTPrq2.Location = New System.Drawing.Point(108, 121)
        Me.DTPrq2.Margin = New System.Windows.Forms.Padding(4)
        Me.DTPrq2.Name = "DTPrq2"
        Me.DTPrq2.Size = New System.Drawing.Size(217, 25)
        Me.DTPrq2.TabIndex = 12
        '
        'DTPrq1
        '
        Me.DTPrq1.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPrq1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPrq1.Location = New System.Drawing.Point(108, 85)
        Me.DTPrq1.Margin = New System.Windows.Forms.Padding(4)
        Me.DTPrq1.Name = "DTPrq1"
        Me.DTPrq1.Size = New System.Drawing.Size(217, 25)
        Me.DTPrq1.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 128)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 15)
        Me.Label1.TabIndex = 680
        Me.Label1.Text = "终止日期:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(26, 92)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(75, 15)
        Me.Label29.TabIndex = 679
        Me.Label29.Text = "起始日期:"
        '
        'Pan_find
        '
        Me.Pan_find.BackColor = System.Drawing.Color.Gainsboro
        Me.Pan_find.Controls.Add(Me.optcm)
        Me.Pan_find.Controls.Add(Me.optys)
        Me.Pan_find.Controls.Add(Me.optkh)
        Me.Pan_find.Controls.Add(Me.chkpf)
        Me.Pan_find.Controls.Add(Me.chkls)
        Me.Pan_find.Controls.Add(Me.Label4)
        Me.Pan_find.Controls.Add(Me.optsp)
        Me.Pan_find.Controls.Add(Me.Nudnum)
        Me.Pan_find.Controls.Add(Me.Label3)
        Me.Pan_find.Controls.Add(Me.optqtsx)
        Me.Pan_find.Controls.Add(Me.optpp)
        Me.Pan_find.Controls.Add(Me.optcd)
        Me.Pan_find.Controls.Add(Me.optlb)
        Me.Pan_find.Controls.Add(Me.Label2)
        Me.Pan_find.Controls.Add(Me.cmbStoreName)
        Me.Pan_find.Controls.Add(Me.Label5)
        Me.Pan_find.Controls.Add(Me.Label29)
        Me.Pan_find.Controls.Add(Me.Label1)
        Me.Pan_find.Controls.Add(Me.cmbck)
        Me.Pan_find.Controls.Add(Me.DTPrq1)
        Me.Pan_find.Controls.Add(Me.Label15)
        Me.Pan_find.Controls.Add(Me.DTPrq2)
        Me.Pan_find.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_find.Location = New System.Drawing.Point(0, 104)
        Me.Pan_find.Margin = New System.Windows.Forms.Padding(4)
        Me.Pan_find.Name = "Pan_find"
        Me.Pan_find.Size = New System.Drawing.Size(1137, 167)
        Me.Pan_find.TabIndex = 1
        '
        'optcm
        '
        Me.optcm.AutoSize = True
        Me.optcm.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.optcm.Location = New System.Drawing.Point(567, 16)
        Me.optcm.Name = "optcm"
        Me.optcm.Size = New System.Drawing.Size(60, 19)
        Me.optcm.TabIndex = 5
        Me.optcm.Text = "尺码"
        Me.optcm.UseVisualStyleBackColor = True
        '
        'optys
        '
        Me.optys.AutoSize = True
        Me.optys.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.optys.Location = New System.Drawing.Point(483, 16)
        Me.optys.Name = "optys"
        Me.optys.Size = New System.Drawing.Size(60, 19)
        Me.optys.TabIndex = 4
        Me.optys.Text = "颜色"
        Me.optys.UseVisualStyleBackColor = True
        '
        'optkh
        '
        Me.optkh.AutoSize = True
        Me.optkh.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.optkh.Location = New System.Drawing.Point(740, 16)
        Me.optkh.Name = "optkh"
        Me.optkh.Size = New System.Drawing.Size(60, 19)
        Me.optkh.TabIndex = 8
        Me.optkh.Text = "客户"
        Me.optkh.UseVisualStyleBackColor = True
        '
        'chkpf
        '
        Me.chkpf.AutoSize = True
        Me.chkpf.Checked = True
        Me.chkpf.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkpf.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.chkpf.Location = New System.Drawing.Point(207, 52)
        Me.chkpf.Name = "chkpf"
        Me.chkpf.Size = New System.Drawing.Size(93, 19)
        Me.chkpf.TabIndex = 10
        Me.chkpf.Text = "批发销售"
        Me.chkpf.UseVisualStyleBackColor = True
        '
        'chkls
        '
        Me.chkls.AutoSize = True
        Me.chkls.Checked = True
        Me.chkls.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkls.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.chkls.Location = New System.Drawing.Point(115, 52)
        Me.chkls.Name = "chkls"
        Me.chkls.Size = New System.Drawing.Size(61, 19)
        Me.chkls.TabIndex = 9
        Me.chkls.Text = "零售"
        Me.chkls.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(26, 52)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 15)
        Me.Label4.TabIndex = 723
        Me.Label4.Text = "统计业务:"
        '
        'optsp
        '
        Me.optsp.AutoSize = True
        Me.optsp.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.optsp.Location = New System.Drawing.Point(656, 16)
        Me.optsp.Name = "optsp"
        Me.optsp.Size = New System.Drawing.Size(60, 19)
        Me.optsp.TabIndex = 7
        Me.optsp.Text = "商品"
        Me.optsp.UseVisualStyleBackColor = True
        '
        'Nudnum
        '
        Me.Nudnum.Location = New System.Drawing.Point(829, 121)
        Me.Nudnum.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.Nudnum.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.Nudnum.Name = "Nudnum"
        Me.Nudnum.Size = New System.Drawing.Size(98, 25)
        Me.Nudnum.TabIndex = 15
        Me.Nudnum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Nudnum.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(687, 128)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(135, 15)
        Me.Label3.TabIndex = 722
        Me.Label3.Text = "最多显示的记录数:"
        '
        'optqtsx
        '
        Me.optqtsx.AutoSize = True
        Me.optqtsx.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.optqtsx.Location = New System.Drawing.Point(367, 16)
        Me.optqtsx.Name = "optqtsx"
        Me.optqtsx.Size = New System.Drawing.Size(92, 19)
        Me.optqtsx.TabIndex = 3
        Me.optqtsx.Text = "其它属性"
        Me.optqtsx.UseVisualStyleBackColor = True
        '
        'optpp
        '
        Me.optpp.AutoSize = True
        Me.optpp.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.optpp.Location = New System.Drawing.Point(283, 16)
        Me.optpp.Name = "optpp"
        Me.optpp.Size = New System.Drawing.Size(60, 19)
        Me.optpp.TabIndex = 2
        Me.optpp.Text = "品牌"
        Me.optpp.UseVisualStyleBackColor = True
        '
        'optcd
        '
        Me.optcd.AutoSize = True
        Me.optcd.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.optcd.Location = New System.Drawing.Point(199, 16)
        Me.optcd.Name = "optcd"
        Me.optcd.Size = New System.Drawing.Size(60, 19)
        Me.optcd.TabIndex = 1
        Me.optcd.Text = "产地"
        Me.optcd.UseVisualStyleBackColor = True
        '
        'optlb
        '
        Me.optlb.AutoSize = True
        Me.optlb.Checked = True
        Me.optlb.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.optlb.Location = New System.Drawing.Point(115, 16)
        Me.optlb.Name = "optlb"
        Me.optlb.Size = New System.Drawing.Size(60, 19)
        Me.optlb.TabIndex = 0
        Me.optlb.TabStop = True
        Me.optlb.Text = "分类"
        Me.optlb.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(26, 18)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 15)
        Me.Label2.TabIndex = 716
        Me.Label2.Text = "统计对象:"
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
        Me.DGV.Location = New System.Drawing.Point(0, 271)
        Me.DGV.Margin = New System.Windows.Forms.Padding(4)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowTemplate.Height = 23
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.Size = New System.Drawing.Size(1137, 456)
        Me.DGV.TabIndex = 39
        '
        'Pan_btn
        '
        Me.Pan_btn.BackColor = System.Drawing.Color.Silver
        Me.Pan_btn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pan_btn.Controls.Add(Me.Panel2)
        Me.Pan_btn.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_btn.Location = New System.Drawing.Point(0, 50)
        Me.Pan_btn.Margin = New System.Windows.Forms.Padding(4)
        Me.Pan_btn.Name = "Pan_btn"
        Me.Pan_btn.Size = New System.Drawing.Size(1137, 54)
        Me.Pan_btn.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Btnclose)
        Me.Panel2.Controls.Add(Me.BtnPrn)
        Me.Panel2.Controls.Add(Me.Btnlookmx)
        Me.Panel2.Controls.Add(Me.BtnFind)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(6)
        Me.Panel2.Size = New System.Drawing.Size(1104, 50)
        Me.Panel2.TabIndex = 0
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(314, 6)
        Me.Btnclose.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(100, 38)
        Me.Btnclose.TabIndex = 3
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'Btnlookmx
        '
        Me.Btnlookmx.AutoSize = True
        Me.Btnlookmx.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnlookmx.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnlookmx.Location = New System.Drawing.Point(106, 6)
        Me.Btnlookmx.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnlookmx.Name = "Btnlookmx"
        Me.Btnlookmx.Size = New System.Drawing.Size(100, 38)
        Me.Btnlookmx.TabIndex = 1
        Me.Btnlookmx.Text = "&L 查看明细"
        Me.Btnlookmx.UseVisualStyleBackColor = True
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
        Me.BtnFind.Text = "&F 统计"
        Me.BtnFind.UseVisualStyleBackColor = True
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
        Me.LBmain.Text = "销售排行"
        '
        'Panmain
        '
        Me.Panmain.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panmain.Controls.Add(Me.LBmain)
        Me.Panmain.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panmain.Location = New System.Drawing.Point(0, 0)
        Me.Panmain.Margin = New System.Windows.Forms.Padding(4)
        Me.Panmain.Name = "Panmain"
        Me.Panmain.Size = New System.Drawing.Size(1137, 50)
        Me.Panmain.TabIndex = 40
        '
        'frmreport_xsph
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1137, 727)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.Pan_find)
        Me.Controls.Add(Me.Pan_btn)
        Me.Controls.Add(Me.Panmain)
        Me.Name = "frmreport_xsph"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "销售排行"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Pan_find.ResumeLayout(False)
        Me.Pan_find.PerformLayout()
        CType(Me.Nudnum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_btn.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panmain.ResumeLayout(False)
        Me.Panmain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbStoreName As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BtnPrn As System.Windows.Forms.Button
    Friend WithEvents cmbck As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents DTPrq2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTPrq1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Pan_find As System.Windows.Forms.Panel
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents Pan_btn As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents Btnlookmx As System.Windows.Forms.Button
    Friend WithEvents BtnFind As System.Windows.Forms.Button
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents Panmain As System.Windows.Forms.Panel
    Friend WithEvents optqtsx As System.Windows.Forms.RadioButton
    Friend WithEvents optpp As System.Windows.Forms.RadioButton
    Friend WithEvents optcd As System.Windows.Forms.RadioButton
    Friend WithEvents optlb As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Nudnum As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents optsp As System.Windows.Forms.RadioButton
    Friend WithEvents chkpf As System.Windows.Forms.CheckBox
    Friend WithEvents chkls As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents optkh As System.Windows.Forms.RadioButton
    Friend WithEvents optcm As System.Windows.Forms.RadioButton
    Friend WithEvents optys As System.Windows.Forms.RadioButton
End Class
