<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSelect_Info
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
        Me.btnclose = New System.Windows.Forms.Button
        Me.btnok = New System.Windows.Forms.Button
        Me.Lbname = New System.Windows.Forms.Label
        Me.cmblb = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'btnclose
        '
        Me.btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnclose.Location = New System.Drawing.Point(306, 98)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(93, 38)
        Me.btnclose.TabIndex = 2
        Me.btnclose.Text = "Esc 关闭"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'btnok
        '
        Me.btnok.Location = New System.Drawing.Point(207, 98)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(93, 38)
        Me.btnok.TabIndex = 1
        Me.btnok.Text = "&Y 确认"
        Me.btnok.UseVisualStyleBackColor = True
        '
        'Lbname
        '
        Me.Lbname.AutoSize = True
        Me.Lbname.Location = New System.Drawing.Point(20, 56)
        Me.Lbname.Name = "Lbname"
        Me.Lbname.Size = New System.Drawing.Size(90, 15)
        Me.Lbname.TabIndex = 5
        Me.Lbname.Text = "选择业务员:"
        '
        'cmblb
        '
        Me.cmblb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmblb.FormattingEnabled = True
        Me.cmblb.Location = New System.Drawing.Point(123, 48)
        Me.cmblb.Name = "cmblb"
        Me.cmblb.Size = New System.Drawing.Size(276, 23)
        Me.cmblb.TabIndex = 0
        '
        'FrmSelect_Info
        '
        Me.AcceptButton = Me.btnok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnclose
        Me.ClientSize = New System.Drawing.Size(429, 171)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.btnok)
        Me.Controls.Add(Me.Lbname)
        Me.Controls.Add(Me.cmblb)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FrmSelect_Info"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "选择业务员"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents Lbname As System.Windows.Forms.Label
    Friend WithEvents cmblb As System.Windows.Forms.ComboBox
End Class
