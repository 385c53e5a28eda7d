<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmYsCm_Dgv_set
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudwidth = New System.Windows.Forms.NumericUpDown()
        Me.nudheigh = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Btnok = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        CType(Me.nudwidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudheigh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(51, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "表格列宽:"
        '
        'nudwidth
        '
        Me.nudwidth.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.nudwidth.Location = New System.Drawing.Point(171, 44)
        Me.nudwidth.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudwidth.Minimum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudwidth.Name = "nudwidth"
        Me.nudwidth.Size = New System.Drawing.Size(87, 30)
        Me.nudwidth.TabIndex = 0
        Me.nudwidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudwidth.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'nudheigh
        '
        Me.nudheigh.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.nudheigh.Location = New System.Drawing.Point(171, 103)
        Me.nudheigh.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudheigh.Minimum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudheigh.Name = "nudheigh"
        Me.nudheigh.Size = New System.Drawing.Size(87, 30)
        Me.nudheigh.TabIndex = 1
        Me.nudheigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudheigh.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(51, 113)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "表格行高:"
        '
        'Btnok
        '
        Me.Btnok.AutoSize = True
        Me.Btnok.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btnok.Location = New System.Drawing.Point(53, 169)
        Me.Btnok.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnok.Name = "Btnok"
        Me.Btnok.Size = New System.Drawing.Size(101, 49)
        Me.Btnok.TabIndex = 2
        Me.Btnok.Text = "F5 确认"
        Me.Btnok.UseVisualStyleBackColor = True
        '
        'btnclose
        '
        Me.btnclose.AutoSize = True
        Me.btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnclose.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnclose.Location = New System.Drawing.Point(164, 169)
        Me.btnclose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(105, 49)
        Me.btnclose.TabIndex = 3
        Me.btnclose.Text = "Esc 取消"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'frmYsCm_Dgv_set
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(331, 238)
        Me.ControlBox = False
        Me.Controls.Add(Me.Btnok)
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.nudheigh)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nudwidth)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmYsCm_Dgv_set"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "表格设置"
        CType(Me.nudwidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudheigh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudwidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudheigh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Btnok As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
End Class
