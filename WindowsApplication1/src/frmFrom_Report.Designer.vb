<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFrom_Report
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
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.pandisp_text = New System.Windows.Forms.Panel()
        Me.lbrecnum = New System.Windows.Forms.Label()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnprn = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.Panel5.SuspendLayout()
        Me.pandisp_text.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.LBmain)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(784, 45)
        Me.Panel5.TabIndex = 0
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LBmain.Location = New System.Drawing.Point(10, 14)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(89, 20)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "查询结果"
        '
        'pandisp_text
        '
        Me.pandisp_text.Controls.Add(Me.lbrecnum)
        Me.pandisp_text.Dock = System.Windows.Forms.DockStyle.Top
        Me.pandisp_text.Location = New System.Drawing.Point(0, 45)
        Me.pandisp_text.Name = "pandisp_text"
        Me.pandisp_text.Size = New System.Drawing.Size(784, 26)
        Me.pandisp_text.TabIndex = 1
        '
        'lbrecnum
        '
        Me.lbrecnum.AutoSize = True
        Me.lbrecnum.Location = New System.Drawing.Point(12, 7)
        Me.lbrecnum.Name = "lbrecnum"
        Me.lbrecnum.Size = New System.Drawing.Size(53, 12)
        Me.lbrecnum.TabIndex = 0
        Me.lbrecnum.Text = "记录数:0"
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV.Location = New System.Drawing.Point(0, 71)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowTemplate.Height = 23
        Me.DGV.Size = New System.Drawing.Size(784, 440)
        Me.DGV.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnprn)
        Me.Panel1.Controls.Add(Me.btnclose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 511)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(8)
        Me.Panel1.Size = New System.Drawing.Size(784, 50)
        Me.Panel1.TabIndex = 3
        '
        'btnprn
        '
        Me.btnprn.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnprn.Location = New System.Drawing.Point(582, 8)
        Me.btnprn.Name = "btnprn"
        Me.btnprn.Size = New System.Drawing.Size(97, 34)
        Me.btnprn.TabIndex = 0
        Me.btnprn.Text = "打印、导出"
        Me.btnprn.UseVisualStyleBackColor = True
        '
        'btnclose
        '
        Me.btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnclose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnclose.Location = New System.Drawing.Point(679, 8)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(97, 34)
        Me.btnclose.TabIndex = 1
        Me.btnclose.Text = "关闭(&C)"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'frmFrom_Report
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnclose
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.pandisp_text)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmFrom_Report"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "查询结果"
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.pandisp_text.ResumeLayout(False)
        Me.pandisp_text.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents pandisp_text As System.Windows.Forms.Panel
    Friend WithEvents lbrecnum As System.Windows.Forms.Label
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnprn As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
End Class
