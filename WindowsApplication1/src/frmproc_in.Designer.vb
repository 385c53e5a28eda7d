<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmproc_in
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
        Me.lbtext = New System.Windows.Forms.Label()
        Me.PB = New System.Windows.Forms.ProgressBar()
        Me.BtnStop = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbtext
        '
        Me.lbtext.Location = New System.Drawing.Point(20, 15)
        Me.lbtext.Name = "lbtext"
        Me.lbtext.Size = New System.Drawing.Size(440, 25)
        Me.lbtext.TabIndex = 0
        Me.lbtext.Text = "正在处理，请稍等。。。"
        '
        'PB
        '
        Me.PB.Location = New System.Drawing.Point(20, 45)
        Me.PB.Name = "PB"
        Me.PB.Size = New System.Drawing.Size(440, 25)
        Me.PB.TabIndex = 1
        '
        'BtnStop
        '
        Me.BtnStop.Location = New System.Drawing.Point(360, 80)
        Me.BtnStop.Name = "BtnStop"
        Me.BtnStop.Size = New System.Drawing.Size(100, 35)
        Me.BtnStop.TabIndex = 2
        Me.BtnStop.Text = "停止(&S)"
        Me.BtnStop.UseVisualStyleBackColor = True
        '
        'frmproc_in
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 125)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbtext)
        Me.Controls.Add(Me.PB)
        Me.Controls.Add(Me.BtnStop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmproc_in"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "处理进度"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbtext As System.Windows.Forms.Label
    Friend WithEvents PB As System.Windows.Forms.ProgressBar
    Friend WithEvents BtnStop As System.Windows.Forms.Button
End Class
