<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsystem_prompt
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

        Me.txtinfo = New System.Windows.Forms.TextBox()
        Me.btnnoprompt = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtinfo
        '
        Me.txtinfo.BackColor = System.Drawing.Color.White
        Me.txtinfo.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtinfo.Location = New System.Drawing.Point(12, 12)
        Me.txtinfo.Multiline = True
        Me.txtinfo.ReadOnly = True
        Me.txtinfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtinfo.Size = New System.Drawing.Size(476, 236)
        Me.txtinfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtinfo.Name = "txtinfo"
        Me.txtinfo.TabIndex = 0
        '
        'btnnoprompt
        '
        Me.btnnoprompt.Location = New System.Drawing.Point(268, 260)
        Me.btnnoprompt.Size = New System.Drawing.Size(110, 30)
        Me.btnnoprompt.Text = "以后不再提示"
        Me.btnnoprompt.UseVisualStyleBackColor = True
        Me.btnnoprompt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnnoprompt.Name = "btnnoprompt"
        Me.btnnoprompt.TabIndex = 1
        '
        'btnclose
        '
        Me.btnclose.Location = New System.Drawing.Point(388, 260)
        Me.btnclose.Size = New System.Drawing.Size(100, 30)
        Me.btnclose.Text = "关闭(&C)"
        Me.btnclose.UseVisualStyleBackColor = True
        Me.btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnclose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.TabIndex = 2
        '
        'frmsystem_prompt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnclose
        Me.ClientSize = New System.Drawing.Size(500, 302)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MinimizeBox = False
        Me.Text = "系统通知"
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.btnnoprompt)
        Me.Controls.Add(Me.txtinfo)
        Me.Name = "frmsystem_prompt"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtinfo As System.Windows.Forms.TextBox
    Friend WithEvents btnnoprompt As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
End Class
