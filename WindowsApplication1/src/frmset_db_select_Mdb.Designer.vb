<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmset_db_select_Mdb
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
        Me.lbreadme = New System.Windows.Forms.Label()
        Me.lbTxtDbPath = New System.Windows.Forms.Label()
        Me.TxtDbPath = New System.Windows.Forms.TextBox()
        Me.btnselect = New System.Windows.Forms.Button()
        Me.btntest = New System.Windows.Forms.Button()
        Me.lbstate = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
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
        Me.Panel5.Size = New System.Drawing.Size(640, 50)
        Me.Panel5.TabIndex = 0
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LBmain.Location = New System.Drawing.Point(10, 17)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(200, 20)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "数据库设置(Access数据库)"
        '
        'lbreadme
        '
        Me.lbreadme.ForeColor = System.Drawing.Color.Red
        Me.lbreadme.Location = New System.Drawing.Point(20, 60)
        Me.lbreadme.Name = "lbreadme"
        Me.lbreadme.Size = New System.Drawing.Size(600, 30)
        Me.lbreadme.TabIndex = 1
        Me.lbreadme.Text = "lbreadme"
        '
        'lbTxtDbPath
        '
        Me.lbTxtDbPath.AutoSize = True
        Me.lbTxtDbPath.Location = New System.Drawing.Point(20, 104)
        Me.lbTxtDbPath.Name = "lbTxtDbPath"
        Me.lbTxtDbPath.Size = New System.Drawing.Size(120, 12)
        Me.lbTxtDbPath.TabIndex = 2
        Me.lbTxtDbPath.Text = "数据库文件所在文件夹:"
        '
        'TxtDbPath
        '
        Me.TxtDbPath.Location = New System.Drawing.Point(150, 100)
        Me.TxtDbPath.Name = "TxtDbPath"
        Me.TxtDbPath.Size = New System.Drawing.Size(360, 21)
        Me.TxtDbPath.TabIndex = 3
        '
        'btnselect
        '
        Me.btnselect.Location = New System.Drawing.Point(516, 100)
        Me.btnselect.Name = "btnselect"
        Me.btnselect.Size = New System.Drawing.Size(90, 25)
        Me.btnselect.TabIndex = 4
        Me.btnselect.Text = "浏览..."
        Me.btnselect.UseVisualStyleBackColor = True
        '
        'btntest
        '
        Me.btntest.Location = New System.Drawing.Point(516, 132)
        Me.btntest.Name = "btntest"
        Me.btntest.Size = New System.Drawing.Size(90, 25)
        Me.btntest.TabIndex = 5
        Me.btntest.Text = "测试连接"
        Me.btntest.UseVisualStyleBackColor = True
        '
        'lbstate
        '
        Me.lbstate.Location = New System.Drawing.Point(20, 168)
        Me.lbstate.Name = "lbstate"
        Me.lbstate.Size = New System.Drawing.Size(600, 40)
        Me.lbstate.TabIndex = 6
        Me.lbstate.Text = ""
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnsave)
        Me.Panel1.Controls.Add(Me.btnclose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 218)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(8)
        Me.Panel1.Size = New System.Drawing.Size(640, 50)
        Me.Panel1.TabIndex = 7
        '
        'btnsave
        '
        Me.btnsave.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnsave.Location = New System.Drawing.Point(438, 8)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(97, 34)
        Me.btnsave.TabIndex = 0
        Me.btnsave.Text = "保存(&S)"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'btnclose
        '
        Me.btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnclose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnclose.Location = New System.Drawing.Point(535, 8)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(97, 34)
        Me.btnclose.TabIndex = 1
        Me.btnclose.Text = "关闭(&C)"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'frmset_db_select_Mdb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnclose
        Me.ClientSize = New System.Drawing.Size(640, 268)
        Me.Controls.Add(Me.lbreadme)
        Me.Controls.Add(Me.lbTxtDbPath)
        Me.Controls.Add(Me.TxtDbPath)
        Me.Controls.Add(Me.btnselect)
        Me.Controls.Add(Me.btntest)
        Me.Controls.Add(Me.lbstate)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmset_db_select_Mdb"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "数据库设置(Access数据库)"
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents lbreadme As System.Windows.Forms.Label
    Friend WithEvents lbTxtDbPath As System.Windows.Forms.Label
    Friend WithEvents TxtDbPath As System.Windows.Forms.TextBox
    Friend WithEvents btnselect As System.Windows.Forms.Button
    Friend WithEvents btntest As System.Windows.Forms.Button
    Friend WithEvents lbstate As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
End Class
