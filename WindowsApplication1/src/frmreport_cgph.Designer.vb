<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmreport_cgph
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
        Me.optgys = New System.Windows.Forms.RadioButton()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.optsp = New System.Windows.Forms.RadioButton()
        Me.Nudnum = New System.Windows.Forms.NumericUpDown()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.Pan_btn = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BtnPrn = New System.Windows.Forms.Button()
        Me.Btnlookmx = New System.Windows.Forms.Button()
        Me.BtnFind = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.optqtsx = New System.Windows.Forms.RadioButton()
        Me.optpp = New System.Windows.Forms.RadioButton()
        Me.optcd = New System.Windows.Forms.RadioButton()
        Me.Pan_find = New System.Windows.Forms.Panel()
        Me.optcm = New System.Windows.Forms.RadioButton()
        Me.optys = New System.Windows.Forms.RadioButton()
        Me.optlb = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbStoreName = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbck = New System.Windows.Forms.ComboBox()
        Me.DTPrq1 = New System.Windows.Forms.DateTimePicker()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.DTPrq2 = New System.Windows.Forms.DateTimePicker()
        Me.Panmain = New System.Windows.Forms.Panel()
        CType(Me.Nudnum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pan_btn.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Pan_find.SuspendLayout()
        Me.Panmain.SuspendLayout()
        Me.SuspendLayout()
        '
        'optgys
        '
        Me.optgys.AutoSize = True
        Me.optgys.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.optgys.Location = New System.Drawing.Point(754, 16)
        Me.optgys.Name = "optgys"
        Me.optgys.Size = New System.Drawing.Size(76, 19)
        Me.optgys.TabIndex = 8
        Me.optgys.Text = "供应商"
        Me.optgys.UseVisualStyleBackColor = True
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
        Me.LBmain.Text = "采购排行"
        '
        'optsp
        '
        Me.optsp.AutoSize = True
        Me.optsp.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.optsp.Location = New System.Drawing.Point(668, 16)
        Me.optsp.Name = "optsp"
        Me.optsp.Size = New System.Drawing.Size(60, 19)
        Me.optsp.TabIndex = 7
        Me.optsp.Text = "商品"
        Me.optsp.UseVisualStyleBackColor = True
        '
        'Nudnum
        '
        Me.Nudnum.Location = New System.Drawing.Point(836, 90)
        Me.Nudnum.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.Nudnum.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.Nudnum.Name = "Nudnum"
        Me.Nudnum.Size = New System.Drawing.Size(98, 25)
        Me.Nudnum.TabIndex = 13
        Me.Nudnum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Nudnum.Value = New Decimal(New Integer() {20, 0, 0, 0})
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
        Me.DGV.Location = New System.Drawing.Point(0, 241)
        Me.DGV.Margin = New System.Windows.Forms.Padding(4)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowTemplate.Height = 23
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.Size = New System.Drawing.Size(1120, 499)
        Me.DGV.TabIndex = 43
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
        'Pan_btn
        '
        Me.Pan_btn.BackColor = System.Drawing.Color.Silver
        Me.Pan_btn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pan_btn.Controls.Add(Me.Panel2)
        Me.Pan_btn.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_btn.Location = New System.Drawing.Point(0, 50)
        Me.Pan_btn.Margin = New System.Windows.Forms.Padding(4)
        Me.Pan_btn.Name = "Pan_btn"
        Me.Pan_btn.Size = New System.Drawing.Size(1120, 54)
        Me.Pan_btn.TabIndex = 1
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
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(694, 97)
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
        Me.optqtsx.Location = New System.Drawing.Point(373, 16)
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
        Me.optpp.Location = New System.Drawing.Point(287, 16)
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
        Me.optcd.Location = New System.Drawing.Point(201, 16)
        Me.optcd.Name = "optcd"
        Me.optcd.Size = New System.Drawing.Size(60, 19)
        Me.optcd.TabIndex = 1
        Me.optcd.Text = "产地"
        Me.optcd.UseVisualStyleBackColor = True
        '
        'Pan_find
        '
        Me.Pan_find.BackColor = System.Drawing.Color.Gainsboro
        Me.Pan_find.Controls.Add(Me.optcm)
        Me.Pan_find.Controls.Add(Me.optys)
        Me.Pan_find.Controls.Add(Me.optgys)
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
        Me.Pan_find.Size = New System.Drawing.Size(1120, 137)
        Me.Pan_find.TabIndex = 0
        '
        'optcm
        '
        Me.optcm.AutoSize = True
        Me.optcm.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.optcm.Location = New System.Drawing.Point(577, 16)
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
        Me.optys.Location = New System.Drawing.Point(491, 16)
        Me.optys.Name = "optys"
        Me.optys.Size = New System.Drawing.Size(60, 19)
        Me.optys.TabIndex = 4
        Me.optys.Text = "颜色"
        Me.optys.UseVisualStyleBackColor = True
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
        'cmbStoreName
        '
        Me.cmbStoreName.FormattingEnabled = True
        Me.cmbStoreName.Location = New System.Drawing.Point(439, 56)
        Me.cmbStoreName.Name = "cmbStoreName"
        Me.cmbStoreName.Size = New System.Drawing.Size(207, 23)
        Me.cmbStoreName.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(357, 61)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 15)
        Me.Label5.TabIndex = 715
        Me.Label5.Text = "门店名称:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(33, 61)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(75, 15)
        Me.Label29.TabIndex = 679
        Me.Label29.Text = "起始日期:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(33, 97)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 15)
        Me.Label1.TabIndex = 680
        Me.Label1.Text = "终止日期:"
        '
        'cmbck
        '
        Me.cmbck.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbck.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbck.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbck.FormattingEnabled = True
        Me.cmbck.Location = New System.Drawing.Point(439, 92)
        Me.cmbck.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbck.Name = "cmbck"
        Me.cmbck.Size = New System.Drawing.Size(207, 23)
        Me.cmbck.TabIndex = 12
        '
        'DTPrq1
        '
        Me.DTPrq1.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPrq1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPrq1.Location = New System.Drawing.Point(115, 54)
        Me.DTPrq1.Margin = New System.Windows.Forms.Padding(4)
        Me.DTPrq1.Name = "DTPrq1"
        Me.DTPrq1.Size = New System.Drawing.Size(217, 25)
        Me.DTPrq1.TabIndex = 9
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(387, 97)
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
        Me.DTPrq2.Location = New System.Drawing.Point(115, 90)
        Me.DTPrq2.Margin = New System.Windows.Forms.Padding(4)
        Me.DTPrq2.Name = "DTPrq2"
        Me.DTPrq2.Size = New System.Drawing.Size(217, 25)
        Me.DTPrq2.TabIndex = 10
        '
        'Panmain
        '
        Me.Panmain.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panmain.Controls.Add(Me.LBmain)
        Me.Panmain.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panmain.Location = New System.Drawing.Point(0, 0)
        Me.Panmain.Margin = New System.Windows.Forms.Padding(4)
        Me.Panmain.Name = "Panmain"
        Me.Panmain.Size = New System.Drawing.Size(1120, 50)
        Me.Panmain.TabIndex = 44
        '
        'frmreport_cgph
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1120, 740)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.Pan_find)
        Me.Controls.Add(Me.Pan_btn)
        Me.Controls.Add(Me.Panmain)
        Me.Name = "frmreport_cgph"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "采购排行"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.Nudnum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_btn.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Pan_find.ResumeLayout(False)
        Me.Pan_find.PerformLayout()
        Me.Panmain.ResumeLayout(False)
        Me.Panmain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents optgys As System.Windows.Forms.RadioButton
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents optsp As System.Windows.Forms.RadioButton
    Friend WithEvents Nudnum As System.Windows.Forms.NumericUpDown
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents Pan_btn As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BtnPrn As System.Windows.Forms.Button
    Friend WithEvents Btnlookmx As System.Windows.Forms.Button
    Friend WithEvents BtnFind As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents optqtsx As System.Windows.Forms.RadioButton
    Friend WithEvents optpp As System.Windows.Forms.RadioButton
    Friend WithEvents optcd As System.Windows.Forms.RadioButton
    Friend WithEvents Pan_find As System.Windows.Forms.Panel
    Friend WithEvents optlb As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbStoreName As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbck As System.Windows.Forms.ComboBox
    Friend WithEvents DTPrq1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents DTPrq2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panmain As System.Windows.Forms.Panel
    Friend WithEvents optcm As System.Windows.Forms.RadioButton
    Friend WithEvents optys As System.Windows.Forms.RadioButton
End Class
