Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmqt_close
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnclose_ls = New System.Windows.Forms.Button()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.btnshutdown = New System.Windows.Forms.Button()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 15)
        Me.Label1.Size = New System.Drawing.Size(360, 25)
        Me.Label1.Text = "请选择退出零售的方式:"
        Me.Label1.AutoSize = False
        Me.Label1.Font = New System.Drawing.Font("宋体", 12!)
        Me.Label1.Name = "Label1"
        '
        'btnclose_ls
        '
        Me.btnclose_ls.Location = New System.Drawing.Point(20, 50)
        Me.btnclose_ls.Size = New System.Drawing.Size(170, 45)
        Me.btnclose_ls.Text = "关闭零售窗口"
        Me.btnclose_ls.Font = New System.Drawing.Font("宋体", 11!)
        Me.btnclose_ls.TabIndex = 0
        Me.btnclose_ls.Name = "btnclose_ls"
        '
        'btnexit
        '
        Me.btnexit.Location = New System.Drawing.Point(210, 50)
        Me.btnexit.Size = New System.Drawing.Size(170, 45)
        Me.btnexit.Text = "退出系统"
        Me.btnexit.Font = New System.Drawing.Font("宋体", 11!)
        Me.btnexit.TabIndex = 1
        Me.btnexit.Name = "btnexit"
        '
        'btnshutdown
        '
        Me.btnshutdown.Location = New System.Drawing.Point(20, 105)
        Me.btnshutdown.Size = New System.Drawing.Size(170, 45)
        Me.btnshutdown.Text = "退出系统并关机"
        Me.btnshutdown.Font = New System.Drawing.Font("宋体", 11!)
        Me.btnshutdown.TabIndex = 2
        Me.btnshutdown.Name = "btnshutdown"
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(210, 105)
        Me.btncancel.Size = New System.Drawing.Size(170, 45)
        Me.btncancel.Text = "取消 Esc"
        Me.btncancel.Font = New System.Drawing.Font("宋体", 11!)
        Me.btncancel.TabIndex = 3
        Me.btncancel.Name = "btncancel"
        '
        'Frmqt_close
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 170)
        Me.KeyPreview = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "退出零售"
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.btnshutdown)
        Me.Controls.Add(Me.btnexit)
        Me.Controls.Add(Me.btnclose_ls)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Frmqt_close"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnclose_ls As System.Windows.Forms.Button
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents btnshutdown As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
End Class
