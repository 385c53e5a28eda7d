<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSet_db_select_SQL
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
        Me.lbTxtSQLServerName = New System.Windows.Forms.Label()
        Me.TxtSQLServerName = New System.Windows.Forms.TextBox()
        Me.lbTxtSQLDBname = New System.Windows.Forms.Label()
        Me.TxtSQLDBname = New System.Windows.Forms.TextBox()
        Me.lbTxtSQLUsername = New System.Windows.Forms.Label()
        Me.TxtSQLUsername = New System.Windows.Forms.TextBox()
        Me.lbTxtSQLPassword = New System.Windows.Forms.Label()
        Me.TxtSQLPassword = New System.Windows.Forms.TextBox()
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
        Me.LBmain.Text = "数据库设置(SQL Server)"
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
        'lbTxtSQLServerName
        '
        Me.lbTxtSQLServerName.AutoSize = True
        Me.lbTxtSQLServerName.Location = New System.Drawing.Point(20, 104)
        Me.lbTxtSQLServerName.Name = "lbTxtSQLServerName"
        Me.lbTxtSQLServerName.Size = New System.Drawing.Size(120, 12)
        Me.lbTxtSQLServerName.TabIndex = 2
        Me.lbTxtSQLServerName.Text = "服务器地址:"
        '
        'TxtSQLServerName
        '
        Me.TxtSQLServerName.Location = New System.Drawing.Point(150, 100)
        Me.TxtSQLServerName.Name = "TxtSQLServerName"
        Me.TxtSQLServerName.Size = New System.Drawing.Size(300, 21)
        Me.TxtSQLServerName.TabIndex = 3
        '
        'lbTxtSQLDBname
        '
        Me.lbTxtSQLDBname.AutoSize = True
        Me.lbTxtSQLDBname.Location = New System.Drawing.Point(20, 136)
        Me.lbTxtSQLDBname.Name = "lbTxtSQLDBname"
        Me.lbTxtSQLDBname.Size = New System.Drawing.Size(120, 12)
        Me.lbTxtSQLDBname.TabIndex = 4
        Me.lbTxtSQLDBname.Text = "数据库名称:"
        '
        'TxtSQLDBname
        '
        Me.TxtSQLDBname.Location = New System.Drawing.Point(150, 132)
        Me.TxtSQLDBname.Name = "TxtSQLDBname"
        Me.TxtSQLDBname.Size = New System.Drawing.Size(300, 21)
        Me.TxtSQLDBname.TabIndex = 5
        '
        'lbTxtSQLUsername
        '
        Me.lbTxtSQLUsername.AutoSize = True
        Me.lbTxtSQLUsername.Location = New System.Drawing.Point(20, 168)
        Me.lbTxtSQLUsername.Name = "lbTxtSQLUsername"
        Me.lbTxtSQLUsername.Size = New System.Drawing.Size(120, 12)
        Me.lbTxtSQLUsername.TabIndex = 6
        Me.lbTxtSQLUsername.Text = "登录用户名:"
        '
        'TxtSQLUsername
        '
        Me.TxtSQLUsername.Location = New System.Drawing.Point(150, 164)
        Me.TxtSQLUsername.Name = "TxtSQLUsername"
        Me.TxtSQLUsername.Size = New System.Drawing.Size(300, 21)
        Me.TxtSQLUsername.TabIndex = 7
        '
        'lbTxtSQLPassword
        '
        Me.lbTxtSQLPassword.AutoSize = True
        Me.lbTxtSQLPassword.Location = New System.Drawing.Point(20, 200)
        Me.lbTxtSQLPassword.Name = "lbTxtSQLPassword"
        Me.lbTxtSQLPassword.Size = New System.Drawing.Size(120, 12)
        Me.lbTxtSQLPassword.TabIndex = 8
        Me.lbTxtSQLPassword.Text = "登录密码:"
        '
        'TxtSQLPassword
        '
        Me.TxtSQLPassword.Location = New System.Drawing.Point(150, 196)
        Me.TxtSQLPassword.Name = "TxtSQLPassword"
        Me.TxtSQLPassword.Size = New System.Drawing.Size(300, 21)
        Me.TxtSQLPassword.TabIndex = 9
        Me.TxtSQLPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'btntest
        '
        Me.btntest.Location = New System.Drawing.Point(470, 100)
        Me.btntest.Name = "btntest"
        Me.btntest.Size = New System.Drawing.Size(90, 25)
        Me.btntest.TabIndex = 10
        Me.btntest.Text = "测试连接"
        Me.btntest.UseVisualStyleBackColor = True
        '
        'lbstate
        '
        Me.lbstate.Location = New System.Drawing.Point(20, 264)
        Me.lbstate.Name = "lbstate"
        Me.lbstate.Size = New System.Drawing.Size(600, 40)
        Me.lbstate.TabIndex = 11
        Me.lbstate.Text = ""
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnsave)
        Me.Panel1.Controls.Add(Me.btnclose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 314)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(8)
        Me.Panel1.Size = New System.Drawing.Size(640, 50)
        Me.Panel1.TabIndex = 12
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
        'frmSet_db_select_SQL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnclose
        Me.ClientSize = New System.Drawing.Size(640, 364)
        Me.Controls.Add(Me.lbreadme)
        Me.Controls.Add(Me.lbTxtSQLServerName)
        Me.Controls.Add(Me.TxtSQLServerName)
        Me.Controls.Add(Me.lbTxtSQLDBname)
        Me.Controls.Add(Me.TxtSQLDBname)
        Me.Controls.Add(Me.lbTxtSQLUsername)
        Me.Controls.Add(Me.TxtSQLUsername)
        Me.Controls.Add(Me.lbTxtSQLPassword)
        Me.Controls.Add(Me.TxtSQLPassword)
        Me.Controls.Add(Me.btntest)
        Me.Controls.Add(Me.lbstate)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSet_db_select_SQL"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "数据库设置(SQL Server)"
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents lbreadme As System.Windows.Forms.Label
    Friend WithEvents lbTxtSQLServerName As System.Windows.Forms.Label
    Friend WithEvents TxtSQLServerName As System.Windows.Forms.TextBox
    Friend WithEvents lbTxtSQLDBname As System.Windows.Forms.Label
    Friend WithEvents TxtSQLDBname As System.Windows.Forms.TextBox
    Friend WithEvents lbTxtSQLUsername As System.Windows.Forms.Label
    Friend WithEvents TxtSQLUsername As System.Windows.Forms.TextBox
    Friend WithEvents lbTxtSQLPassword As System.Windows.Forms.Label
    Friend WithEvents TxtSQLPassword As System.Windows.Forms.TextBox
    Friend WithEvents btntest As System.Windows.Forms.Button
    Friend WithEvents lbstate As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
End Class
