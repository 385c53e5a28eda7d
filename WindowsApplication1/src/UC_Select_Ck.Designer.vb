<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UC_Select_Ck
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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

        Me.lbtitle = New System.Windows.Forms.Label()
        Me.ChkCk = New System.Windows.Forms.CheckedListBox()
        Me.SuspendLayout()
        '
        'lbtitle
        '
        Me.lbtitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbtitle.Location = New System.Drawing.Point(0, 0)
        Me.lbtitle.Size = New System.Drawing.Size(232, 18)
        Me.lbtitle.Text = "仓库:"
        Me.lbtitle.Name = "lbtitle"
        Me.lbtitle.TabIndex = 0
        '
        'ChkCk
        '
        Me.ChkCk.CheckOnClick = True
        Me.ChkCk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChkCk.FormattingEnabled = True
        Me.ChkCk.IntegralHeight = False
        Me.ChkCk.Location = New System.Drawing.Point(0, 18)
        Me.ChkCk.Size = New System.Drawing.Size(232, 129)
        Me.ChkCk.Name = "ChkCk"
        Me.ChkCk.TabIndex = 1
        '
        'UC_Select_Ck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Size = New System.Drawing.Size(232, 147)
        Me.Controls.Add(Me.ChkCk)
        Me.Controls.Add(Me.lbtitle)
        Me.Name = "UC_Select_Ck"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbtitle As System.Windows.Forms.Label
    Friend WithEvents ChkCk As System.Windows.Forms.CheckedListBox
End Class
