<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmexitsystem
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

        Me.lbtext = New System.Windows.Forms.Label()
        Me.chkbak = New System.Windows.Forms.CheckBox()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbtext
        '
        Me.lbtext.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbtext.Location = New System.Drawing.Point(24, 24)
        Me.lbtext.Size = New System.Drawing.Size(400, 50)
        Me.lbtext.Text = "确定要退出系统吗？"
        Me.lbtext.Name = "lbtext"
        Me.lbtext.TabIndex = 0
        '
        'chkbak
        '
        Me.chkbak.AutoSize = True
        Me.chkbak.Location = New System.Drawing.Point(28, 80)
        Me.chkbak.Text = "退出前备份数据库"
        Me.chkbak.UseVisualStyleBackColor = True
        Me.chkbak.Name = "chkbak"
        Me.chkbak.TabIndex = 1
        '
        'btnexit
        '
        Me.btnexit.Location = New System.Drawing.Point(150, 116)
        Me.btnexit.Size = New System.Drawing.Size(100, 32)
        Me.btnexit.Text = "退出系统(&Y)"
        Me.btnexit.UseVisualStyleBackColor = True
        Me.btnexit.Name = "btnexit"
        Me.btnexit.TabIndex = 2
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(262, 116)
        Me.btncancel.Size = New System.Drawing.Size(100, 32)
        Me.btncancel.Text = "取消(&C)"
        Me.btncancel.UseVisualStyleBackColor = True
        Me.btncancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btncancel.Name = "btncancel"
        Me.btncancel.TabIndex = 3
        '
        'frmexitsystem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ShowInTaskbar = False
        Me.AcceptButton = Me.btnexit
        Me.CancelButton = Me.btncancel
        Me.ClientSize = New System.Drawing.Size(390, 168)
        Me.Text = "退出系统"
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.btnexit)
        Me.Controls.Add(Me.chkbak)
        Me.Controls.Add(Me.lbtext)
        Me.Name = "frmexitsystem"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbtext As System.Windows.Forms.Label
    Friend WithEvents chkbak As System.Windows.Forms.CheckBox
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
End Class
