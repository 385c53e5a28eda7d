<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFrom_Select_file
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
        Me.Lbfiletype = New System.Windows.Forms.Label()
        Me.TxtPath_Filename = New System.Windows.Forms.TextBox()
        Me.btnselect = New System.Windows.Forms.Button()
        Me.btnlook = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnok = New System.Windows.Forms.Button()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.Panel5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.LBmain)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(584, 50)
        Me.Panel5.TabIndex = 0
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LBmain.Location = New System.Drawing.Point(10, 17)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(89, 20)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "选择文件"
        '
        'Lbfiletype
        '
        Me.Lbfiletype.AutoSize = True
        Me.Lbfiletype.Location = New System.Drawing.Point(14, 72)
        Me.Lbfiletype.Name = "Lbfiletype"
        Me.Lbfiletype.Size = New System.Drawing.Size(35, 12)
        Me.Lbfiletype.TabIndex = 1
        Me.Lbfiletype.Text = "文件:"
        '
        'TxtPath_Filename
        '
        Me.TxtPath_Filename.Location = New System.Drawing.Point(16, 92)
        Me.TxtPath_Filename.Name = "TxtPath_Filename"
        Me.TxtPath_Filename.Size = New System.Drawing.Size(460, 21)
        Me.TxtPath_Filename.TabIndex = 2
        '
        'btnselect
        '
        Me.btnselect.Location = New System.Drawing.Point(482, 90)
        Me.btnselect.Name = "btnselect"
        Me.btnselect.Size = New System.Drawing.Size(86, 25)
        Me.btnselect.TabIndex = 3
        Me.btnselect.Text = "浏览..."
        Me.btnselect.UseVisualStyleBackColor = True
        '
        'btnlook
        '
        Me.btnlook.Location = New System.Drawing.Point(16, 124)
        Me.btnlook.Name = "btnlook"
        Me.btnlook.Size = New System.Drawing.Size(130, 25)
        Me.btnlook.TabIndex = 4
        Me.btnlook.Text = "查看格式范例文件"
        Me.btnlook.UseVisualStyleBackColor = True
        Me.btnlook.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnok)
        Me.Panel1.Controls.Add(Me.btncancel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 161)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(8)
        Me.Panel1.Size = New System.Drawing.Size(584, 50)
        Me.Panel1.TabIndex = 5
        '
        'btnok
        '
        Me.btnok.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnok.Location = New System.Drawing.Point(382, 8)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(97, 34)
        Me.btnok.TabIndex = 0
        Me.btnok.Text = "确定(&O)"
        Me.btnok.UseVisualStyleBackColor = True
        '
        'btncancel
        '
        Me.btncancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btncancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btncancel.Location = New System.Drawing.Point(479, 8)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(97, 34)
        Me.btncancel.TabIndex = 1
        Me.btncancel.Text = "取消(&C)"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'FrmFrom_Select_file
        '
        Me.AcceptButton = Me.btnok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btncancel
        Me.ClientSize = New System.Drawing.Size(584, 211)
        Me.Controls.Add(Me.btnlook)
        Me.Controls.Add(Me.btnselect)
        Me.Controls.Add(Me.TxtPath_Filename)
        Me.Controls.Add(Me.Lbfiletype)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmFrom_Select_file"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "选择文件"
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents Lbfiletype As System.Windows.Forms.Label
    Friend WithEvents TxtPath_Filename As System.Windows.Forms.TextBox
    Friend WithEvents btnselect As System.Windows.Forms.Button
    Friend WithEvents btnlook As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
End Class
