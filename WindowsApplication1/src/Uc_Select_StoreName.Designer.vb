<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Uc_Select_StoreName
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
        Me.ChkStoreName = New System.Windows.Forms.CheckedListBox()
        Me.SuspendLayout()
        '
        'lbtitle
        '
        Me.lbtitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbtitle.Location = New System.Drawing.Point(0, 0)
        Me.lbtitle.Size = New System.Drawing.Size(350, 18)
        Me.lbtitle.Text = "门店:"
        Me.lbtitle.Name = "lbtitle"
        Me.lbtitle.TabIndex = 0
        '
        'ChkStoreName
        '
        Me.ChkStoreName.CheckOnClick = True
        Me.ChkStoreName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChkStoreName.FormattingEnabled = True
        Me.ChkStoreName.IntegralHeight = False
        Me.ChkStoreName.Location = New System.Drawing.Point(0, 18)
        Me.ChkStoreName.Size = New System.Drawing.Size(350, 80)
        Me.ChkStoreName.Name = "ChkStoreName"
        Me.ChkStoreName.TabIndex = 1
        '
        'Uc_Select_StoreName
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Size = New System.Drawing.Size(350, 98)
        Me.Controls.Add(Me.ChkStoreName)
        Me.Controls.Add(Me.lbtitle)
        Me.Name = "Uc_Select_StoreName"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbtitle As System.Windows.Forms.Label
    Friend WithEvents ChkStoreName As System.Windows.Forms.CheckedListBox
End Class
