<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDoc_jh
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
        Me.Panmain = New System.Windows.Forms.Panel()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.Pan_btn = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmbdjbz = New System.Windows.Forms.ComboBox()
        Me.Cmbmc = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BtnSelect_bh = New System.Windows.Forms.Button()
        Me.Cmbbh = New System.Windows.Forms.ComboBox()
        Me.btngys_add_look = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txthjje = New System.Windows.Forms.TextBox()
        Me.txthjsl = New System.Windows.Forms.TextBox()
        Me.txtqlje = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtyfje = New System.Windows.Forms.TextBox()
        Me.lbyfje = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.DTPrq = New System.Windows.Forms.DateTimePicker()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cmbck = New System.Windows.Forms.ComboBox()
        Me.Lbck = New System.Windows.Forms.Label()
        Me.ContextMenuStrip_gys = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.查看供应商信息ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.新增供应商ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panmain.SuspendLayout()
        Me.Pan_btn.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ContextMenuStrip_gys.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panmain
        '
        Me.Panmain.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panmain.Controls.Add(Me.LBmain)
        Me.Panmain.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panmain.Location = New System.Drawing.Point(0, 0)
        Me.Panmain.Margin = New System.Windows.Forms.Padding(4)
        Me.Panmain.Name = "Panmain"
        Me.Panmain.Size = New System.Drawing.Size(778, 58)
        Me.Panmain.TabIndex = 668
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
        Me.LBmain.Text = "采购进货"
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
        Me.Pan_btn.Size = New System.Drawing.Size(778, 54)
        Me.Pan_btn.TabIndex = 669
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Btnclose)
        Me.Panel1.Controls.Add(Me.BtnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(6)
        Me.Panel1.Size = New System.Drawing.Size(1086, 50)
        Me.Panel1.TabIndex = 0
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(106, 6)
        Me.Btnclose.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(100, 38)
        Me.Btnclose.TabIndex = 8
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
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
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.cmbdjbz)
        Me.Panel3.Controls.Add(Me.Cmbmc)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.BtnSelect_bh)
        Me.Panel3.Controls.Add(Me.Cmbbh)
        Me.Panel3.Controls.Add(Me.btngys_add_look)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.txthjje)
        Me.Panel3.Controls.Add(Me.txthjsl)
        Me.Panel3.Controls.Add(Me.txtqlje)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.txtyfje)
        Me.Panel3.Controls.Add(Me.lbyfje)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.DTPrq)
        Me.Panel3.Controls.Add(Me.Label29)
        Me.Panel3.Controls.Add(Me.cmbck)
        Me.Panel3.Controls.Add(Me.Lbck)
        Me.Panel3.Location = New System.Drawing.Point(12, 117)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(755, 230)
        Me.Panel3.TabIndex = 718
        '
        'cmbdjbz
        '
        Me.cmbdjbz.FormattingEnabled = True
        Me.cmbdjbz.Location = New System.Drawing.Point(539, 91)
        Me.cmbdjbz.Name = "cmbdjbz"
        Me.cmbdjbz.Size = New System.Drawing.Size(191, 23)
        Me.cmbdjbz.TabIndex = 9
        '
        'Cmbmc
        '
        Me.Cmbmc.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Cmbmc.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Cmbmc.FormattingEnabled = True
        Me.Cmbmc.Location = New System.Drawing.Point(110, 50)
        Me.Cmbmc.Margin = New System.Windows.Forms.Padding(4)
        Me.Cmbmc.Name = "Cmbmc"
        Me.Cmbmc.Size = New System.Drawing.Size(279, 23)
        Me.Cmbmc.Sorted = True
        Me.Cmbmc.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 60)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 15)
        Me.Label5.TabIndex = 684
        Me.Label5.Text = "供应商名称:"
        '
        'BtnSelect_bh
        '
        Me.BtnSelect_bh.Image = Global.WindowsApplication1.My.Resources.Resources.放大镜
        Me.BtnSelect_bh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelect_bh.Location = New System.Drawing.Point(309, 14)
        Me.BtnSelect_bh.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSelect_bh.Name = "BtnSelect_bh"
        Me.BtnSelect_bh.Size = New System.Drawing.Size(47, 26)
        Me.BtnSelect_bh.TabIndex = 1
        Me.BtnSelect_bh.Text = "F2"
        Me.BtnSelect_bh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSelect_bh.UseVisualStyleBackColor = True
        '
        'Cmbbh
        '
        Me.Cmbbh.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.Cmbbh.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Cmbbh.FormattingEnabled = True
        Me.Cmbbh.Location = New System.Drawing.Point(110, 17)
        Me.Cmbbh.Margin = New System.Windows.Forms.Padding(4)
        Me.Cmbbh.Name = "Cmbbh"
        Me.Cmbbh.Size = New System.Drawing.Size(191, 23)
        Me.Cmbbh.Sorted = True
        Me.Cmbbh.TabIndex = 0
        '
        'btngys_add_look
        '
        Me.btngys_add_look.Font = New System.Drawing.Font("宋体", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btngys_add_look.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btngys_add_look.Location = New System.Drawing.Point(360, 14)
        Me.btngys_add_look.Margin = New System.Windows.Forms.Padding(4)
        Me.btngys_add_look.Name = "btngys_add_look"
        Me.btngys_add_look.Size = New System.Drawing.Size(29, 26)
        Me.btngys_add_look.TabIndex = 2
        Me.btngys_add_look.Text = "▼"
        Me.btngys_add_look.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 27)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 15)
        Me.Label8.TabIndex = 683
        Me.Label8.Text = "供应商编号:"
        '
        'txthjje
        '
        Me.txthjje.Location = New System.Drawing.Point(110, 182)
        Me.txthjje.Margin = New System.Windows.Forms.Padding(4)
        Me.txthjje.Name = "txthjje"
        Me.txthjje.ReadOnly = True
        Me.txthjje.Size = New System.Drawing.Size(127, 25)
        Me.txthjje.TabIndex = 697
        Me.txthjje.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txthjsl
        '
        Me.txthjsl.Location = New System.Drawing.Point(110, 81)
        Me.txthjsl.Margin = New System.Windows.Forms.Padding(4)
        Me.txthjsl.Name = "txthjsl"
        Me.txthjsl.Size = New System.Drawing.Size(127, 25)
        Me.txthjsl.TabIndex = 696
        Me.txthjsl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtqlje
        '
        Me.txtqlje.Location = New System.Drawing.Point(110, 148)
        Me.txtqlje.Margin = New System.Windows.Forms.Padding(4)
        Me.txtqlje.Name = "txtqlje"
        Me.txtqlje.Size = New System.Drawing.Size(127, 25)
        Me.txtqlje.TabIndex = 10
        Me.txtqlje.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(55, 155)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 15)
        Me.Label16.TabIndex = 689
        Me.Label16.Text = "折扣:"
        '
        'txtyfje
        '
        Me.txtyfje.Location = New System.Drawing.Point(110, 114)
        Me.txtyfje.Margin = New System.Windows.Forms.Padding(4)
        Me.txtyfje.Name = "txtyfje"
        Me.txtyfje.Size = New System.Drawing.Size(127, 25)
        Me.txtyfje.TabIndex = 9
        Me.txtyfje.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbyfje
        '
        Me.lbyfje.AutoSize = True
        Me.lbyfje.Location = New System.Drawing.Point(55, 121)
        Me.lbyfje.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbyfje.Name = "lbyfje"
        Me.lbyfje.Size = New System.Drawing.Size(45, 15)
        Me.lbyfje.TabIndex = 687
        Me.lbyfje.Text = "单价:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(25, 190)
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
        Me.Label2.Location = New System.Drawing.Point(25, 87)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 15)
        Me.Label2.TabIndex = 655
        Me.Label2.Text = "进货数量:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(454, 98)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(75, 15)
        Me.Label11.TabIndex = 666
        Me.Label11.Text = "备注说明:"
        '
        'DTPrq
        '
        Me.DTPrq.Location = New System.Drawing.Point(539, 15)
        Me.DTPrq.Margin = New System.Windows.Forms.Padding(4)
        Me.DTPrq.Name = "DTPrq"
        Me.DTPrq.Size = New System.Drawing.Size(191, 25)
        Me.DTPrq.TabIndex = 4
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(454, 24)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(75, 15)
        Me.Label29.TabIndex = 652
        Me.Label29.Text = "制单日期:"
        '
        'cmbck
        '
        Me.cmbck.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbck.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbck.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbck.FormattingEnabled = True
        Me.cmbck.Location = New System.Drawing.Point(539, 54)
        Me.cmbck.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbck.Name = "cmbck"
        Me.cmbck.Size = New System.Drawing.Size(191, 23)
        Me.cmbck.TabIndex = 7
        '
        'Lbck
        '
        Me.Lbck.AutoSize = True
        Me.Lbck.Location = New System.Drawing.Point(456, 62)
        Me.Lbck.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Lbck.Name = "Lbck"
        Me.Lbck.Size = New System.Drawing.Size(75, 15)
        Me.Lbck.TabIndex = 649
        Me.Lbck.Text = "存放仓库:"
        '
        'ContextMenuStrip_gys
        '
        Me.ContextMenuStrip_gys.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.查看供应商信息ToolStripMenuItem, Me.新增供应商ToolStripMenuItem})
        Me.ContextMenuStrip_gys.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip_gys.Size = New System.Drawing.Size(154, 52)
        '
        '查看供应商信息ToolStripMenuItem
        '
        Me.查看供应商信息ToolStripMenuItem.Name = "查看供应商信息ToolStripMenuItem"
        Me.查看供应商信息ToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.查看供应商信息ToolStripMenuItem.Text = "查看供应商"
        '
        '新增供应商ToolStripMenuItem
        '
        Me.新增供应商ToolStripMenuItem.Name = "新增供应商ToolStripMenuItem"
        Me.新增供应商ToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.新增供应商ToolStripMenuItem.Text = "新增供应商"
        '
        'frmDoc_jh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(778, 354)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Pan_btn)
        Me.Controls.Add(Me.Panmain)
        Me.Name = "frmDoc_jh"
        Me.Text = "采购进货"
        Me.Panmain.ResumeLayout(False)
        Me.Panmain.PerformLayout()
        Me.Pan_btn.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ContextMenuStrip_gys.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panmain As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents Pan_btn As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cmbdjbz As System.Windows.Forms.ComboBox
    Friend WithEvents Cmbmc As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BtnSelect_bh As System.Windows.Forms.Button
    Friend WithEvents Cmbbh As System.Windows.Forms.ComboBox
    Friend WithEvents btngys_add_look As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txthjje As System.Windows.Forms.TextBox
    Friend WithEvents txthjsl As System.Windows.Forms.TextBox
    Friend WithEvents txtqlje As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtyfje As System.Windows.Forms.TextBox
    Friend WithEvents lbyfje As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents DTPrq As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cmbck As System.Windows.Forms.ComboBox
    Friend WithEvents Lbck As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip_gys As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 查看供应商信息ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 新增供应商ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
