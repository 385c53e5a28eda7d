Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uc_lb_min
    Inherits System.Windows.Forms.UserControl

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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Btn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Btn
        '
        Me.Btn.BackColor = System.Drawing.Color.PapayaWhip
        Me.Btn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn.Font = New System.Drawing.Font("宋体", 10!, System.Drawing.FontStyle.Bold)
        Me.Btn.Location = New System.Drawing.Point(0, 0)
        Me.Btn.Size = New System.Drawing.Size(100, 50)
        Me.Btn.TabIndex = 0
        Me.Btn.UseVisualStyleBackColor = False
        Me.Btn.Name = "Btn"
        '
        'uc_lb_min
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Margin = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(100, 50)
        Me.Controls.Add(Me.Btn)
        Me.Name = "uc_lb_min"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Btn As System.Windows.Forms.Button
End Class
