<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmgroup_Cm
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
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.BtnPrn = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Pan_btn = New System.Windows.Forms.Panel()
        Me.btnsetcm = New System.Windows.Forms.Button()
        Me.BtnSelect = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.btnmove = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.行置顶ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.上移一行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.下移一行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.行末尾ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DGV = New WindowsApplication1.DataGridViewX()
        Me.Panel1.SuspendLayout()
        Me.Pan_btn.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(439, 5)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(75, 30)
        Me.Btnclose.TabIndex = 3
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(10, 7)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(114, 20)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "设置尺码组"
        '
        'BtnPrn
        '
        Me.BtnPrn.AutoSize = True
        Me.BtnPrn.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnPrn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrn.Location = New System.Drawing.Point(352, 5)
        Me.BtnPrn.Name = "BtnPrn"
        Me.BtnPrn.Size = New System.Drawing.Size(87, 30)
        Me.BtnPrn.TabIndex = 2
        Me.BtnPrn.Text = "&P 打印、导出"
        Me.BtnPrn.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.LBmain)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(696, 35)
        Me.Panel1.TabIndex = 16
        '
        'Pan_btn
        '
        Me.Pan_btn.BackColor = System.Drawing.Color.Silver
        Me.Pan_btn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pan_btn.Controls.Add(Me.Btnclose)
        Me.Pan_btn.Controls.Add(Me.BtnPrn)
        Me.Pan_btn.Controls.Add(Me.btnmove)
        Me.Pan_btn.Controls.Add(Me.btnsetcm)
        Me.Pan_btn.Controls.Add(Me.BtnSelect)
        Me.Pan_btn.Controls.Add(Me.BtnSave)
        Me.Pan_btn.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_btn.Location = New System.Drawing.Point(0, 35)
        Me.Pan_btn.Name = "Pan_btn"
        Me.Pan_btn.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Pan_btn.Size = New System.Drawing.Size(696, 44)
        Me.Pan_btn.TabIndex = 14
        '
        'btnsetcm
        '
        Me.btnsetcm.AutoSize = True
        Me.btnsetcm.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnsetcm.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsetcm.Location = New System.Drawing.Point(172, 5)
        Me.btnsetcm.Name = "btnsetcm"
        Me.btnsetcm.Size = New System.Drawing.Size(87, 30)
        Me.btnsetcm.TabIndex = 1
        Me.btnsetcm.Text = "定义常用尺码"
        Me.btnsetcm.UseVisualStyleBackColor = True
        '
        'BtnSelect
        '
        Me.BtnSelect.AutoSize = True
        Me.BtnSelect.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnSelect.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelect.Location = New System.Drawing.Point(79, 5)
        Me.BtnSelect.Name = "BtnSelect"
        Me.BtnSelect.Size = New System.Drawing.Size(93, 30)
        Me.BtnSelect.TabIndex = 6
        Me.BtnSelect.Text = "选择尺码"
        Me.BtnSelect.UseVisualStyleBackColor = True
        '
        'BtnSave
        '
        Me.BtnSave.AutoSize = True
        Me.BtnSave.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSave.Location = New System.Drawing.Point(4, 5)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(75, 30)
        Me.BtnSave.TabIndex = 0
        Me.BtnSave.Text = "&S 保存"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'btnmove
        '
        Me.btnmove.AutoSize = True
        Me.btnmove.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnmove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnmove.Location = New System.Drawing.Point(259, 5)
        Me.btnmove.Name = "btnmove"
        Me.btnmove.Size = New System.Drawing.Size(93, 30)
        Me.btnmove.TabIndex = 7
        Me.btnmove.Text = "选中行移动▼"
        Me.btnmove.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.行置顶ToolStripMenuItem, Me.上移一行ToolStripMenuItem, Me.ToolStripMenuItem1, Me.下移一行ToolStripMenuItem, Me.行末尾ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(125, 98)
        '
        '行置顶ToolStripMenuItem
        '
        Me.行置顶ToolStripMenuItem.Name = "行置顶ToolStripMenuItem"
        Me.行置顶ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.行置顶ToolStripMenuItem.Text = "行置顶"
        '
        '上移一行ToolStripMenuItem
        '
        Me.上移一行ToolStripMenuItem.Name = "上移一行ToolStripMenuItem"
        Me.上移一行ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.上移一行ToolStripMenuItem.Text = "上移一行"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(121, 6)
        '
        '下移一行ToolStripMenuItem
        '
        Me.下移一行ToolStripMenuItem.Name = "下移一行ToolStripMenuItem"
        Me.下移一行ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.下移一行ToolStripMenuItem.Text = "下移一行"
        '
        '行末尾ToolStripMenuItem
        '
        Me.行末尾ToolStripMenuItem.Name = "行末尾ToolStripMenuItem"
        Me.行末尾ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.行末尾ToolStripMenuItem.Text = "行末尾"
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToOrderColumns = True
        Me.DGV.AllowUserToResizeRows = False
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGV.Location = New System.Drawing.Point(0, 79)
        Me.DGV.Name = "DGV"
        Me.DGV.RowTemplate.Height = 23
        Me.DGV.Size = New System.Drawing.Size(696, 374)
        Me.DGV.TabIndex = 15
        '
        'frmgroup_Cm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(696, 453)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.Pan_btn)
        Me.Controls.Add(Me.Panel1)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmgroup_Cm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "设置尺码组"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Pan_btn.ResumeLayout(False)
        Me.Pan_btn.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents DGV As WindowsApplication1.DataGridViewX
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents BtnPrn As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Pan_btn As System.Windows.Forms.Panel
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents btnsetcm As System.Windows.Forms.Button
    Friend WithEvents BtnSelect As System.Windows.Forms.Button
    Friend WithEvents btnmove As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 行置顶ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 上移一行ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 下移一行ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 行末尾ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
