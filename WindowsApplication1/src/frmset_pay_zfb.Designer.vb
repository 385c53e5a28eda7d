<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmset_pay_zfb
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
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtzfbzh = New System.Windows.Forms.TextBox()
        Me.chkonly_me = New System.Windows.Forms.CheckBox()
        Me.lbstate = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Btnsave = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(30, 40)
        Me.Label1.Text = "支付宝收款账号"
        '
        'txtzfbzh
        '
        Me.txtzfbzh.Name = "txtzfbzh"
        Me.txtzfbzh.Location = New System.Drawing.Point(130, 36)
        Me.txtzfbzh.Size = New System.Drawing.Size(260, 21)
        '
        'chkonly_me
        '
        Me.chkonly_me.Name = "chkonly_me"
        Me.chkonly_me.AutoSize = True
        Me.chkonly_me.Location = New System.Drawing.Point(130, 70)
        Me.chkonly_me.Text = "只用于本机（保存在本机的设置中）"
        Me.chkonly_me.UseVisualStyleBackColor = True
        '
        'lbstate
        '
        Me.lbstate.Name = "lbstate"
        Me.lbstate.AutoSize = True
        Me.lbstate.Location = New System.Drawing.Point(30, 104)
        Me.lbstate.Text = ""
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(30, 134)
        Me.Label2.Text = "顾客付款码以 25～30 开头的，走支付宝收款。"
        '
        'Btnsave
        '
        Me.Btnsave.Name = "Btnsave"
        Me.Btnsave.Location = New System.Drawing.Point(130, 170)
        Me.Btnsave.Size = New System.Drawing.Size(100, 32)
        Me.Btnsave.Text = "保存"
        Me.Btnsave.UseVisualStyleBackColor = True
        '
        'frmset_pay_zfb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtzfbzh)
        Me.Controls.Add(Me.chkonly_me)
        Me.Controls.Add(Me.lbstate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Btnsave)
        Me.Name = "frmset_pay_zfb"
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Text = "支付宝支付"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtzfbzh As System.Windows.Forms.TextBox
    Friend WithEvents chkonly_me As System.Windows.Forms.CheckBox
    Friend WithEvents lbstate As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Btnsave As System.Windows.Forms.Button
End Class
