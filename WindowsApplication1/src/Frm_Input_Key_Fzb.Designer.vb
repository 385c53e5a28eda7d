<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Input_Key_Fzb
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
        Me.Pan_btn = New System.Windows.Forms.Panel()
        Me.Btndgvset = New System.Windows.Forms.Button()
        Me.Btnok = New System.Windows.Forms.Button()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.Pan_btn.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan_btn
        '
        Me.Pan_btn.BackColor = System.Drawing.Color.Silver
        Me.Pan_btn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pan_btn.Controls.Add(Me.Btndgvset)
        Me.Pan_btn.Controls.Add(Me.Btnok)
        Me.Pan_btn.Controls.Add(Me.Btnclose)
        Me.Pan_btn.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Pan_btn.Location = New System.Drawing.Point(0, 339)
        Me.Pan_btn.Margin = New System.Windows.Forms.Padding(4)
        Me.Pan_btn.Name = "Pan_btn"
        Me.Pan_btn.Padding = New System.Windows.Forms.Padding(6)
        Me.Pan_btn.Size = New System.Drawing.Size(850, 54)
        Me.Pan_btn.TabIndex = 0
        '
        'Btndgvset
        '
        Me.Btndgvset.AutoSize = True
        Me.Btndgvset.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btndgvset.Location = New System.Drawing.Point(6, 6)
        Me.Btndgvset.Margin = New System.Windows.Forms.Padding(4)
        Me.Btndgvset.Name = "Btndgvset"
        Me.Btndgvset.Size = New System.Drawing.Size(100, 38)
        Me.Btndgvset.TabIndex = 2
        Me.Btndgvset.Text = "&T 表格设置"
        Me.Btndgvset.UseVisualStyleBackColor = True
        '
        'Btnok
        '
        Me.Btnok.AutoSize = True
        Me.Btnok.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btnok.Location = New System.Drawing.Point(640, 6)
        Me.Btnok.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnok.Name = "Btnok"
        Me.Btnok.Size = New System.Drawing.Size(100, 38)
        Me.Btnok.TabIndex = 0
        Me.Btnok.Text = "&S 选取"
        Me.Btnok.UseVisualStyleBackColor = True
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(740, 6)
        Me.Btnclose.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(100, 38)
        Me.Btnclose.TabIndex = 1
        Me.Btnclose.Text = "&X 取消"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV.Name = "DGV"
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.TabIndex = 1
        '
        'Frm_Input_Key_Fzb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(850, 393)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.Pan_btn)
        Me.Name = "Frm_Input_Key_Fzb"
        Me.Text = "辅助查询表-选择商品"
        Me.Pan_btn.ResumeLayout(False)
        Me.Pan_btn.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents Pan_btn As System.Windows.Forms.Panel
    Friend WithEvents Btnok As System.Windows.Forms.Button
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents Btndgvset As System.Windows.Forms.Button
End Class
