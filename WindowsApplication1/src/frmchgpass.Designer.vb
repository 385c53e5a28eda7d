<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmchgpass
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

        Me.lbgh = New System.Windows.Forms.Label()
        Me.cmbgh = New System.Windows.Forms.ComboBox()
        Me.lboldpass = New System.Windows.Forms.Label()
        Me.txtoldpass = New System.Windows.Forms.TextBox()
        Me.lbnewpass = New System.Windows.Forms.Label()
        Me.txtnewpass = New System.Windows.Forms.TextBox()
        Me.lbnewpass2 = New System.Windows.Forms.Label()
        Me.txtnewpass2 = New System.Windows.Forms.TextBox()
        Me.btnok = New System.Windows.Forms.Button()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbgh
        '
        Me.lbgh.AutoSize = True
        Me.lbgh.Location = New System.Drawing.Point(30, 28)
        Me.lbgh.Text = "工    号:"
        Me.lbgh.Name = "lbgh"
        Me.lbgh.TabIndex = 0
        '
        'cmbgh
        '
        Me.cmbgh.FormattingEnabled = True
        Me.cmbgh.Location = New System.Drawing.Point(110, 24)
        Me.cmbgh.Size = New System.Drawing.Size(180, 20)
        Me.cmbgh.Name = "cmbgh"
        Me.cmbgh.TabIndex = 1
        '
        'lboldpass
        '
        Me.lboldpass.AutoSize = True
        Me.lboldpass.Location = New System.Drawing.Point(30, 64)
        Me.lboldpass.Text = "原 密 码:"
        Me.lboldpass.Name = "lboldpass"
        Me.lboldpass.TabIndex = 2
        '
        'txtoldpass
        '
        Me.txtoldpass.Location = New System.Drawing.Point(110, 60)
        Me.txtoldpass.Size = New System.Drawing.Size(180, 21)
        Me.txtoldpass.PasswordChar = "*"c
        Me.txtoldpass.Name = "txtoldpass"
        Me.txtoldpass.TabIndex = 3
        '
        'lbnewpass
        '
        Me.lbnewpass.AutoSize = True
        Me.lbnewpass.Location = New System.Drawing.Point(30, 100)
        Me.lbnewpass.Text = "新 密 码:"
        Me.lbnewpass.Name = "lbnewpass"
        Me.lbnewpass.TabIndex = 4
        '
        'txtnewpass
        '
        Me.txtnewpass.Location = New System.Drawing.Point(110, 96)
        Me.txtnewpass.Size = New System.Drawing.Size(180, 21)
        Me.txtnewpass.PasswordChar = "*"c
        Me.txtnewpass.Name = "txtnewpass"
        Me.txtnewpass.TabIndex = 5
        '
        'lbnewpass2
        '
        Me.lbnewpass2.AutoSize = True
        Me.lbnewpass2.Location = New System.Drawing.Point(30, 136)
        Me.lbnewpass2.Text = "确认密码:"
        Me.lbnewpass2.Name = "lbnewpass2"
        Me.lbnewpass2.TabIndex = 6
        '
        'txtnewpass2
        '
        Me.txtnewpass2.Location = New System.Drawing.Point(110, 132)
        Me.txtnewpass2.Size = New System.Drawing.Size(180, 21)
        Me.txtnewpass2.PasswordChar = "*"c
        Me.txtnewpass2.Name = "txtnewpass2"
        Me.txtnewpass2.TabIndex = 7
        '
        'btnok
        '
        Me.btnok.Location = New System.Drawing.Point(110, 176)
        Me.btnok.Size = New System.Drawing.Size(88, 30)
        Me.btnok.Text = "确定(&Y)"
        Me.btnok.UseVisualStyleBackColor = True
        Me.btnok.Name = "btnok"
        Me.btnok.TabIndex = 8
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(202, 176)
        Me.btncancel.Size = New System.Drawing.Size(88, 30)
        Me.btncancel.Text = "取消(&C)"
        Me.btncancel.UseVisualStyleBackColor = True
        Me.btncancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btncancel.Name = "btncancel"
        Me.btncancel.TabIndex = 9
        '
        'frmchgpass
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ShowInTaskbar = False
        Me.AcceptButton = Me.btnok
        Me.CancelButton = Me.btncancel
        Me.ClientSize = New System.Drawing.Size(330, 226)
        Me.Text = "更改密码"
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.btnok)
        Me.Controls.Add(Me.txtnewpass2)
        Me.Controls.Add(Me.lbnewpass2)
        Me.Controls.Add(Me.txtnewpass)
        Me.Controls.Add(Me.lbnewpass)
        Me.Controls.Add(Me.txtoldpass)
        Me.Controls.Add(Me.lboldpass)
        Me.Controls.Add(Me.cmbgh)
        Me.Controls.Add(Me.lbgh)
        Me.Name = "frmchgpass"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbgh As System.Windows.Forms.Label
    Friend WithEvents cmbgh As System.Windows.Forms.ComboBox
    Friend WithEvents lboldpass As System.Windows.Forms.Label
    Friend WithEvents txtoldpass As System.Windows.Forms.TextBox
    Friend WithEvents lbnewpass As System.Windows.Forms.Label
    Friend WithEvents txtnewpass As System.Windows.Forms.TextBox
    Friend WithEvents lbnewpass2 As System.Windows.Forms.Label
    Friend WithEvents txtnewpass2 As System.Windows.Forms.TextBox
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
End Class
