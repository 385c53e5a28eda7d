<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmlb_jq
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

        Me.lbmc = New System.Windows.Forms.Label()
        Me.TxtMc = New System.Windows.Forms.TextBox()
        Me.lbbh = New System.Windows.Forms.Label()
        Me.TxtBh = New System.Windows.Forms.TextBox()
        Me.btnok = New System.Windows.Forms.Button()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbmc
        '
        Me.lbmc.AutoSize = True
        Me.lbmc.Location = New System.Drawing.Point(24, 28)
        Me.lbmc.Text = "门店名称:"
        Me.lbmc.Name = "lbmc"
        Me.lbmc.TabIndex = 0
        '
        'TxtMc
        '
        Me.TxtMc.Location = New System.Drawing.Point(100, 24)
        Me.TxtMc.Size = New System.Drawing.Size(200, 21)
        Me.TxtMc.Name = "TxtMc"
        Me.TxtMc.TabIndex = 1
        '
        'lbbh
        '
        Me.lbbh.AutoSize = True
        Me.lbbh.Location = New System.Drawing.Point(24, 64)
        Me.lbbh.Text = "门店编号:"
        Me.lbbh.Name = "lbbh"
        Me.lbbh.TabIndex = 2
        '
        'TxtBh
        '
        Me.TxtBh.Location = New System.Drawing.Point(100, 60)
        Me.TxtBh.Size = New System.Drawing.Size(200, 21)
        Me.TxtBh.Name = "TxtBh"
        Me.TxtBh.TabIndex = 3
        '
        'btnok
        '
        Me.btnok.Location = New System.Drawing.Point(118, 104)
        Me.btnok.Size = New System.Drawing.Size(88, 30)
        Me.btnok.Text = "确定(&Y)"
        Me.btnok.UseVisualStyleBackColor = True
        Me.btnok.Name = "btnok"
        Me.btnok.TabIndex = 4
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(212, 104)
        Me.btncancel.Size = New System.Drawing.Size(88, 30)
        Me.btncancel.Text = "取消(&C)"
        Me.btncancel.UseVisualStyleBackColor = True
        Me.btncancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btncancel.Name = "btncancel"
        Me.btncancel.TabIndex = 5
        '
        'Frmlb_jq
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
        Me.ClientSize = New System.Drawing.Size(330, 150)
        Me.Text = "门店信息"
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.btnok)
        Me.Controls.Add(Me.TxtBh)
        Me.Controls.Add(Me.lbbh)
        Me.Controls.Add(Me.TxtMc)
        Me.Controls.Add(Me.lbmc)
        Me.Name = "Frmlb_jq"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbmc As System.Windows.Forms.Label
    Friend WithEvents TxtMc As System.Windows.Forms.TextBox
    Friend WithEvents lbbh As System.Windows.Forms.Label
    Friend WithEvents TxtBh As System.Windows.Forms.TextBox
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
End Class
