<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDown_Excel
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
        Me.lburl = New System.Windows.Forms.Label()
        Me.TxtUrl = New System.Windows.Forms.TextBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lbstate = New System.Windows.Forms.Label()
        Me.btndown = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.LBmain)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(600, 50)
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
        Me.LBmain.Text = "安装Access数据库引擎"
        '
        'lbreadme
        '
        Me.lbreadme.Location = New System.Drawing.Point(20, 60)
        Me.lbreadme.Name = "lbreadme"
        Me.lbreadme.Size = New System.Drawing.Size(560, 45)
        Me.lbreadme.TabIndex = 1
        Me.lbreadme.Text = "说明:导入导出Excel、打开mdb数据库需要Microsoft Access数据库引擎。点击【下载】下载安装程序，下载完成后运行它进行安装。"
        '
        'lburl
        '
        Me.lburl.Location = New System.Drawing.Point(20, 112)
        Me.lburl.Name = "lburl"
        Me.lburl.Size = New System.Drawing.Size(60, 12)
        Me.lburl.TabIndex = 2
        Me.lburl.Text = "下载地址:"
        '
        'TxtUrl
        '
        Me.TxtUrl.Location = New System.Drawing.Point(90, 108)
        Me.TxtUrl.Name = "TxtUrl"
        Me.TxtUrl.Size = New System.Drawing.Size(490, 21)
        Me.TxtUrl.TabIndex = 3
        Me.TxtUrl.ReadOnly = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(20, 145)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(560, 22)
        Me.ProgressBar1.TabIndex = 4
        '
        'lbstate
        '
        Me.lbstate.Location = New System.Drawing.Point(20, 175)
        Me.lbstate.Name = "lbstate"
        Me.lbstate.Size = New System.Drawing.Size(560, 30)
        Me.lbstate.TabIndex = 5
        Me.lbstate.Text = ""
        '
        'btndown
        '
        Me.btndown.Location = New System.Drawing.Point(380, 220)
        Me.btndown.Name = "btndown"
        Me.btndown.Size = New System.Drawing.Size(97, 34)
        Me.btndown.TabIndex = 6
        Me.btndown.Text = "下载(&D)"
        Me.btndown.UseVisualStyleBackColor = True
        '
        'btnclose
        '
        Me.btnclose.Location = New System.Drawing.Point(483, 220)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(97, 34)
        Me.btnclose.TabIndex = 7
        Me.btnclose.Text = "关闭(&C)"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'FrmDown_Excel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 270)
        Me.AcceptButton = Me.btndown
        Me.CancelButton = Me.btnclose
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.btndown)
        Me.Controls.Add(Me.lbstate)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.TxtUrl)
        Me.Controls.Add(Me.lburl)
        Me.Controls.Add(Me.lbreadme)
        Me.Controls.Add(Me.Panel5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDown_Excel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "安装Access数据库引擎"
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents lbreadme As System.Windows.Forms.Label
    Friend WithEvents lburl As System.Windows.Forms.Label
    Friend WithEvents TxtUrl As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lbstate As System.Windows.Forms.Label
    Friend WithEvents btndown As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
End Class
