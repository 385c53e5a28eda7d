<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmset_SendEsms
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

        Me.GrpSet = New System.Windows.Forms.GroupBox()
        Me.lburl = New System.Windows.Forms.Label()
        Me.txturl = New System.Windows.Forms.TextBox()
        Me.lbuser = New System.Windows.Forms.Label()
        Me.txtuser = New System.Windows.Forms.TextBox()
        Me.lbpass = New System.Windows.Forms.Label()
        Me.txtpass = New System.Windows.Forms.TextBox()
        Me.lbsign = New System.Windows.Forms.Label()
        Me.txtsign = New System.Windows.Forms.TextBox()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.GrpTest = New System.Windows.Forms.GroupBox()
        Me.lbsj = New System.Windows.Forms.Label()
        Me.txtsj = New System.Windows.Forms.TextBox()
        Me.lbnr = New System.Windows.Forms.Label()
        Me.txtnr = New System.Windows.Forms.TextBox()
        Me.btnsend = New System.Windows.Forms.Button()
        Me.GrpSet.SuspendLayout()
        Me.GrpTest.SuspendLayout()
        Me.SuspendLayout()
        '
        'GrpSet
        '
        Me.GrpSet.Controls.Add(Me.btnsave)
        Me.GrpSet.Controls.Add(Me.txtsign)
        Me.GrpSet.Controls.Add(Me.lbsign)
        Me.GrpSet.Controls.Add(Me.txtpass)
        Me.GrpSet.Controls.Add(Me.lbpass)
        Me.GrpSet.Controls.Add(Me.txtuser)
        Me.GrpSet.Controls.Add(Me.lbuser)
        Me.GrpSet.Controls.Add(Me.txturl)
        Me.GrpSet.Controls.Add(Me.lburl)
        Me.GrpSet.Location = New System.Drawing.Point(16, 12)
        Me.GrpSet.Size = New System.Drawing.Size(520, 196)
        Me.GrpSet.Text = "短信接口"
        Me.GrpSet.Name = "GrpSet"
        Me.GrpSet.TabIndex = 0
        '
        'lburl
        '
        Me.lburl.AutoSize = True
        Me.lburl.Location = New System.Drawing.Point(16, 30)
        Me.lburl.Text = "接口地址:"
        Me.lburl.Name = "lburl"
        Me.lburl.TabIndex = 1
        '
        'txturl
        '
        Me.txturl.Location = New System.Drawing.Point(100, 26)
        Me.txturl.Size = New System.Drawing.Size(400, 21)
        Me.txturl.Name = "txturl"
        Me.txturl.TabIndex = 2
        '
        'lbuser
        '
        Me.lbuser.AutoSize = True
        Me.lbuser.Location = New System.Drawing.Point(16, 66)
        Me.lbuser.Text = "帐    号:"
        Me.lbuser.Name = "lbuser"
        Me.lbuser.TabIndex = 3
        '
        'txtuser
        '
        Me.txtuser.Location = New System.Drawing.Point(100, 62)
        Me.txtuser.Size = New System.Drawing.Size(200, 21)
        Me.txtuser.Name = "txtuser"
        Me.txtuser.TabIndex = 4
        '
        'lbpass
        '
        Me.lbpass.AutoSize = True
        Me.lbpass.Location = New System.Drawing.Point(16, 102)
        Me.lbpass.Text = "密    码:"
        Me.lbpass.Name = "lbpass"
        Me.lbpass.TabIndex = 5
        '
        'txtpass
        '
        Me.txtpass.Location = New System.Drawing.Point(100, 98)
        Me.txtpass.Size = New System.Drawing.Size(200, 21)
        Me.txtpass.PasswordChar = "*"c
        Me.txtpass.Name = "txtpass"
        Me.txtpass.TabIndex = 6
        '
        'lbsign
        '
        Me.lbsign.AutoSize = True
        Me.lbsign.Location = New System.Drawing.Point(16, 138)
        Me.lbsign.Text = "短信签名:"
        Me.lbsign.Name = "lbsign"
        Me.lbsign.TabIndex = 7
        '
        'txtsign
        '
        Me.txtsign.Location = New System.Drawing.Point(100, 134)
        Me.txtsign.Size = New System.Drawing.Size(200, 21)
        Me.txtsign.Name = "txtsign"
        Me.txtsign.TabIndex = 8
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(412, 156)
        Me.btnsave.Size = New System.Drawing.Size(88, 30)
        Me.btnsave.Text = "保存(&S)"
        Me.btnsave.UseVisualStyleBackColor = True
        Me.btnsave.Name = "btnsave"
        Me.btnsave.TabIndex = 9
        '
        'GrpTest
        '
        Me.GrpTest.Controls.Add(Me.btnsend)
        Me.GrpTest.Controls.Add(Me.txtnr)
        Me.GrpTest.Controls.Add(Me.lbnr)
        Me.GrpTest.Controls.Add(Me.txtsj)
        Me.GrpTest.Controls.Add(Me.lbsj)
        Me.GrpTest.Location = New System.Drawing.Point(16, 220)
        Me.GrpTest.Size = New System.Drawing.Size(520, 170)
        Me.GrpTest.Text = "发送短信"
        Me.GrpTest.Name = "GrpTest"
        Me.GrpTest.TabIndex = 10
        '
        'lbsj
        '
        Me.lbsj.AutoSize = True
        Me.lbsj.Location = New System.Drawing.Point(16, 30)
        Me.lbsj.Text = "手机号码:"
        Me.lbsj.Name = "lbsj"
        Me.lbsj.TabIndex = 11
        '
        'txtsj
        '
        Me.txtsj.Location = New System.Drawing.Point(100, 26)
        Me.txtsj.Size = New System.Drawing.Size(200, 21)
        Me.txtsj.Name = "txtsj"
        Me.txtsj.TabIndex = 12
        '
        'lbnr
        '
        Me.lbnr.AutoSize = True
        Me.lbnr.Location = New System.Drawing.Point(16, 66)
        Me.lbnr.Text = "短信内容:"
        Me.lbnr.Name = "lbnr"
        Me.lbnr.TabIndex = 13
        '
        'txtnr
        '
        Me.txtnr.Location = New System.Drawing.Point(100, 62)
        Me.txtnr.Size = New System.Drawing.Size(400, 60)
        Me.txtnr.Multiline = True
        Me.txtnr.Name = "txtnr"
        Me.txtnr.TabIndex = 14
        '
        'btnsend
        '
        Me.btnsend.Location = New System.Drawing.Point(412, 130)
        Me.btnsend.Size = New System.Drawing.Size(88, 30)
        Me.btnsend.Text = "发送(&F)"
        Me.btnsend.UseVisualStyleBackColor = True
        Me.btnsend.Name = "btnsend"
        Me.btnsend.TabIndex = 15
        '
        'Frmset_SendEsms
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 410)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Text = "短信发送"
        Me.Controls.Add(Me.GrpTest)
        Me.Controls.Add(Me.GrpSet)
        Me.Name = "Frmset_SendEsms"
        Me.GrpSet.ResumeLayout(False)
        Me.GrpSet.PerformLayout()
        Me.GrpTest.ResumeLayout(False)
        Me.GrpTest.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GrpSet As System.Windows.Forms.GroupBox
    Friend WithEvents lburl As System.Windows.Forms.Label
    Friend WithEvents txturl As System.Windows.Forms.TextBox
    Friend WithEvents lbuser As System.Windows.Forms.Label
    Friend WithEvents txtuser As System.Windows.Forms.TextBox
    Friend WithEvents lbpass As System.Windows.Forms.Label
    Friend WithEvents txtpass As System.Windows.Forms.TextBox
    Friend WithEvents lbsign As System.Windows.Forms.Label
    Friend WithEvents txtsign As System.Windows.Forms.TextBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents GrpTest As System.Windows.Forms.GroupBox
    Friend WithEvents lbsj As System.Windows.Forms.Label
    Friend WithEvents txtsj As System.Windows.Forms.TextBox
    Friend WithEvents lbnr As System.Windows.Forms.Label
    Friend WithEvents txtnr As System.Windows.Forms.TextBox
    Friend WithEvents btnsend As System.Windows.Forms.Button
End Class
