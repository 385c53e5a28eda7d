<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmkcpd_cls_pd_flag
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
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.cmbck = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.BtnCLs = New System.Windows.Forms.Button()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.btntool = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.查看仓库里盘点过的商品ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.查看仓库里没有盘点过的商品ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.盘点说明ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel5.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel5.Controls.Add(Me.LBmain)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(556, 61)
        Me.Panel5.TabIndex = 652
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(16, 19)
        Me.LBmain.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(220, 25)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "清除盘点过的标记"
        '
        'cmbck
        '
        Me.cmbck.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbck.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbck.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbck.FormattingEnabled = True
        Me.cmbck.Location = New System.Drawing.Point(252, 99)
        Me.cmbck.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbck.Name = "cmbck"
        Me.cmbck.Size = New System.Drawing.Size(257, 23)
        Me.cmbck.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(29, 109)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(195, 15)
        Me.Label15.TabIndex = 653
        Me.Label15.Text = "选择要清除盘点标记的仓库:"
        '
        'BtnCLs
        '
        Me.BtnCLs.AutoSize = True
        Me.BtnCLs.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCLs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnCLs.Location = New System.Drawing.Point(296, 151)
        Me.BtnCLs.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCLs.Name = "BtnCLs"
        Me.BtnCLs.Size = New System.Drawing.Size(107, 38)
        Me.BtnCLs.TabIndex = 1
        Me.BtnCLs.Text = "&Y 开始清除"
        Me.BtnCLs.UseVisualStyleBackColor = True
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(411, 151)
        Me.Btnclose.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(100, 38)
        Me.Btnclose.TabIndex = 2
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'btntool
        '
        Me.btntool.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btntool.Font = New System.Drawing.Font("宋体", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btntool.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btntool.Location = New System.Drawing.Point(0, 183)
        Me.btntool.Margin = New System.Windows.Forms.Padding(4)
        Me.btntool.Name = "btntool"
        Me.btntool.Size = New System.Drawing.Size(27, 26)
        Me.btntool.TabIndex = 3
        Me.btntool.Text = "▼"
        Me.btntool.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.查看仓库里盘点过的商品ToolStripMenuItem, Me.查看仓库里没有盘点过的商品ToolStripMenuItem, Me.ToolStripMenuItem1, Me.盘点说明ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(274, 82)
        '
        '查看仓库里盘点过的商品ToolStripMenuItem
        '
        Me.查看仓库里盘点过的商品ToolStripMenuItem.Name = "查看仓库里盘点过的商品ToolStripMenuItem"
        Me.查看仓库里盘点过的商品ToolStripMenuItem.Size = New System.Drawing.Size(273, 24)
        Me.查看仓库里盘点过的商品ToolStripMenuItem.Text = "查看仓库里盘点过的商品"
        '
        '查看仓库里没有盘点过的商品ToolStripMenuItem
        '
        Me.查看仓库里没有盘点过的商品ToolStripMenuItem.Name = "查看仓库里没有盘点过的商品ToolStripMenuItem"
        Me.查看仓库里没有盘点过的商品ToolStripMenuItem.Size = New System.Drawing.Size(273, 24)
        Me.查看仓库里没有盘点过的商品ToolStripMenuItem.Text = "查看仓库里没有盘点过的商品"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(270, 6)
        '
        '盘点说明ToolStripMenuItem
        '
        Me.盘点说明ToolStripMenuItem.Name = "盘点说明ToolStripMenuItem"
        Me.盘点说明ToolStripMenuItem.Size = New System.Drawing.Size(273, 24)
        Me.盘点说明ToolStripMenuItem.Text = "盘点说明"
        '
        'frmkcpd_cls_pd_flag
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btnclose
        Me.ClientSize = New System.Drawing.Size(556, 210)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.cmbck)
        Me.Controls.Add(Me.BtnCLs)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Btnclose)
        Me.Controls.Add(Me.btntool)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmkcpd_cls_pd_flag"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "清除盘点过的标记"
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents cmbck As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents BtnCLs As System.Windows.Forms.Button
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents btntool As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 查看仓库里盘点过的商品ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 查看仓库里没有盘点过的商品ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 盘点说明ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
