Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmprompt_nosp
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbtext = New System.Windows.Forms.Label()
        Me.btnok = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbtext
        '
        Me.lbtext.Location = New System.Drawing.Point(20, 20)
        Me.lbtext.Size = New System.Drawing.Size(380, 70)
        Me.lbtext.Text = "查不到该商品!"
        Me.lbtext.AutoSize = False
        Me.lbtext.Font = New System.Drawing.Font("宋体", 14!, System.Drawing.FontStyle.Bold)
        Me.lbtext.ForeColor = System.Drawing.Color.Red
        Me.lbtext.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbtext.Name = "lbtext"
        '
        'btnok
        '
        Me.btnok.Location = New System.Drawing.Point(150, 100)
        Me.btnok.Size = New System.Drawing.Size(120, 40)
        Me.btnok.Text = "确定"
        Me.btnok.Font = New System.Drawing.Font("宋体", 11!)
        Me.btnok.TabIndex = 0
        Me.btnok.Name = "btnok"
        '
        'frmprompt_nosp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 155)
        Me.KeyPreview = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "提示"
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.TopMost = True
        Me.Controls.Add(Me.btnok)
        Me.Controls.Add(Me.lbtext)
        Me.Name = "frmprompt_nosp"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbtext As System.Windows.Forms.Label
    Friend WithEvents btnok As System.Windows.Forms.Button
End Class
