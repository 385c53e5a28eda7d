<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Uc_Kczc_Splb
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbspbh = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbspbh
        '
        Me.lbspbh.BackColor = System.Drawing.Color.LimeGreen
        Me.lbspbh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbspbh.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbspbh.Location = New System.Drawing.Point(0, 0)
        Me.lbspbh.Margin = New System.Windows.Forms.Padding(1)
        Me.lbspbh.Name = "lbspbh"
        Me.lbspbh.Size = New System.Drawing.Size(80, 65)
        Me.lbspbh.TabIndex = 0
        Me.lbspbh.Text = "水果类"
        Me.lbspbh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Uc_Kczc_Splb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.lbspbh)
        Me.Name = "Uc_Kczc_Splb"
        Me.Size = New System.Drawing.Size(80, 65)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbspbh As System.Windows.Forms.Label
End Class
