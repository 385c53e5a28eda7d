Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmqt_LockScreen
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanUnlock = New System.Windows.Forms.Panel()
        Me.lbinfo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtpass = New System.Windows.Forms.TextBox()
        Me.btnunlock = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PanUnlock.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanUnlock
        '
        Me.PanUnlock.Controls.Add(Me.Label2)
        Me.PanUnlock.Controls.Add(Me.btnunlock)
        Me.PanUnlock.Controls.Add(Me.txtpass)
        Me.PanUnlock.Controls.Add(Me.Label1)
        Me.PanUnlock.Controls.Add(Me.lbinfo)
        Me.PanUnlock.Location = New System.Drawing.Point(200, 150)
        Me.PanUnlock.Size = New System.Drawing.Size(420, 220)
        Me.PanUnlock.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanUnlock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanUnlock.Name = "PanUnlock"
        '
        'lbinfo
        '
        Me.lbinfo.Location = New System.Drawing.Point(10, 10)
        Me.lbinfo.Size = New System.Drawing.Size(400, 90)
        Me.lbinfo.Text = "屏幕已锁定"
        Me.lbinfo.AutoSize = False
        Me.lbinfo.Font = New System.Drawing.Font("宋体", 16!, System.Drawing.FontStyle.Bold)
        Me.lbinfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbinfo.Name = "lbinfo"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(30, 120)
        Me.Label1.Size = New System.Drawing.Size(90, 25)
        Me.Label1.Text = "密码:"
        Me.Label1.AutoSize = False
        Me.Label1.Font = New System.Drawing.Font("宋体", 12!)
        Me.Label1.Name = "Label1"
        '
        'txtpass
        '
        Me.txtpass.Location = New System.Drawing.Point(120, 115)
        Me.txtpass.Size = New System.Drawing.Size(170, 29)
        Me.txtpass.Font = New System.Drawing.Font("宋体", 14!)
        Me.txtpass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtpass.TabIndex = 0
        Me.txtpass.Name = "txtpass"
        '
        'btnunlock
        '
        Me.btnunlock.Location = New System.Drawing.Point(300, 113)
        Me.btnunlock.Size = New System.Drawing.Size(90, 33)
        Me.btnunlock.Text = "解锁"
        Me.btnunlock.Font = New System.Drawing.Font("宋体", 12!)
        Me.btnunlock.TabIndex = 1
        Me.btnunlock.Name = "btnunlock"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 170)
        Me.Label2.Size = New System.Drawing.Size(400, 30)
        Me.Label2.Text = "请录入当前操作员的密码解锁"
        Me.Label2.AutoSize = False
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.Name = "Label2"
        '
        'frmqt_LockScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(820, 520)
        Me.KeyPreview = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "锁住屏幕"
        Me.BackColor = System.Drawing.Color.DarkSlateGray
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.Add(Me.PanUnlock)
        Me.Name = "frmqt_LockScreen"
        Me.PanUnlock.ResumeLayout(False)
        Me.PanUnlock.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanUnlock As System.Windows.Forms.Panel
    Friend WithEvents lbinfo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtpass As System.Windows.Forms.TextBox
    Friend WithEvents btnunlock As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
