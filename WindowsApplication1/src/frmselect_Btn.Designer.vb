<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmselect_Btn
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

        Me.FlowBtn = New System.Windows.Forms.FlowLayoutPanel()
        Me.PanBottom = New System.Windows.Forms.Panel()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.FlowBtn.SuspendLayout()
        Me.PanBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'FlowBtn
        '
        Me.FlowBtn.AutoScroll = True
        Me.FlowBtn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowBtn.Location = New System.Drawing.Point(0, 0)
        Me.FlowBtn.Padding = New System.Windows.Forms.Padding(6)
        Me.FlowBtn.Size = New System.Drawing.Size(560, 300)
        Me.FlowBtn.Name = "FlowBtn"
        Me.FlowBtn.TabIndex = 0
        '
        'PanBottom
        '
        Me.PanBottom.Controls.Add(Me.btncancel)
        Me.PanBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanBottom.Size = New System.Drawing.Size(560, 48)
        Me.PanBottom.Name = "PanBottom"
        Me.PanBottom.TabIndex = 1
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(452, 8)
        Me.btncancel.Size = New System.Drawing.Size(96, 32)
        Me.btncancel.Text = "取消(&C)"
        Me.btncancel.UseVisualStyleBackColor = True
        Me.btncancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btncancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.TabIndex = 2
        '
        'frmselect_Btn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ShowInTaskbar = False
        Me.CancelButton = Me.btncancel
        Me.ClientSize = New System.Drawing.Size(560, 348)
        Me.Text = "选择"
        Me.Controls.Add(Me.PanBottom)
        Me.Controls.Add(Me.FlowBtn)
        Me.Name = "frmselect_Btn"
        Me.FlowBtn.ResumeLayout(False)
        Me.FlowBtn.PerformLayout()
        Me.PanBottom.ResumeLayout(False)
        Me.PanBottom.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FlowBtn As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents PanBottom As System.Windows.Forms.Panel
    Friend WithEvents btncancel As System.Windows.Forms.Button
End Class
