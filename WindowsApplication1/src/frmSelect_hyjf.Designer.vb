<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelect_hyjf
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtjfds = New System.Windows.Forms.TextBox
        Me.btnclose = New System.Windows.Forms.Button
        Me.btnok = New System.Windows.Forms.Button
        Me.lbjf = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbdjbz = New System.Windows.Forms.ComboBox
        Me.panjf = New System.Windows.Forms.Panel
        Me.panjf.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtjfds
        '
        Me.txtjfds.Location = New System.Drawing.Point(117, 30)
        Me.txtjfds.Name = "txtjfds"
        Me.txtjfds.Size = New System.Drawing.Size(116, 25)
        Me.txtjfds.TabIndex = 0
        '
        'btnclose
        '
        Me.btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnclose.Location = New System.Drawing.Point(216, 138)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(93, 38)
        Me.btnclose.TabIndex = 3
        Me.btnclose.Text = "&X 关闭"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'btnok
        '
        Me.btnok.Location = New System.Drawing.Point(117, 138)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(93, 38)
        Me.btnok.TabIndex = 2
        Me.btnok.Text = "&Y 确认"
        Me.btnok.UseVisualStyleBackColor = True
        '
        'lbjf
        '
        Me.lbjf.AutoSize = True
        Me.lbjf.Location = New System.Drawing.Point(29, 40)
        Me.lbjf.Name = "lbjf"
        Me.lbjf.Size = New System.Drawing.Size(75, 15)
        Me.lbjf.TabIndex = 9
        Me.lbjf.Text = "积分点数:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(29, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 15)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "备注:"
        '
        'cmbdjbz
        '
        Me.cmbdjbz.FormattingEnabled = True
        Me.cmbdjbz.Location = New System.Drawing.Point(117, 78)
        Me.cmbdjbz.Name = "cmbdjbz"
        Me.cmbdjbz.Size = New System.Drawing.Size(332, 23)
        Me.cmbdjbz.TabIndex = 1
        '
        'panjf
        '
        Me.panjf.Controls.Add(Me.txtjfds)
        Me.panjf.Controls.Add(Me.lbjf)
        Me.panjf.Location = New System.Drawing.Point(0, 3)
        Me.panjf.Name = "panjf"
        Me.panjf.Size = New System.Drawing.Size(482, 63)
        Me.panjf.TabIndex = 0
        '
        'frmSelect_hyjf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnclose
        Me.ClientSize = New System.Drawing.Size(482, 206)
        Me.ControlBox = False
        Me.Controls.Add(Me.panjf)
        Me.Controls.Add(Me.cmbdjbz)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.btnok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmSelect_hyjf"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "积分"
        Me.panjf.ResumeLayout(False)
        Me.panjf.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtjfds As System.Windows.Forms.TextBox
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents lbjf As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbdjbz As System.Windows.Forms.ComboBox
    Friend WithEvents panjf As System.Windows.Forms.Panel
End Class
