<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmchart
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Pan_btn = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbcharttype = New System.Windows.Forms.ComboBox()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.PanChart = New System.Windows.Forms.PictureBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Pan_btn.SuspendLayout()
        CType(Me.PanChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Pan_btn
        '
        Me.Pan_btn.Controls.Add(Me.Label1)
        Me.Pan_btn.Controls.Add(Me.cmbcharttype)
        Me.Pan_btn.Controls.Add(Me.BtnSave)
        Me.Pan_btn.Controls.Add(Me.Btnclose)
        Me.Pan_btn.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_btn.Location = New System.Drawing.Point(0, 0)
        Me.Pan_btn.Name = "Pan_btn"
        Me.Pan_btn.Size = New System.Drawing.Size(800, 40)
        Me.Pan_btn.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "图表类型:"
        '
        'cmbcharttype
        '
        Me.cmbcharttype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcharttype.FormattingEnabled = True
        Me.cmbcharttype.Items.AddRange(New Object() {"柱形图", "折线图", "饼图"})
        Me.cmbcharttype.Location = New System.Drawing.Point(80, 10)
        Me.cmbcharttype.Name = "cmbcharttype"
        Me.cmbcharttype.Size = New System.Drawing.Size(100, 20)
        Me.cmbcharttype.TabIndex = 1
        '
        'BtnSave
        '
        Me.BtnSave.Location = New System.Drawing.Point(200, 6)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(100, 28)
        Me.BtnSave.TabIndex = 2
        Me.BtnSave.Text = "&S 保存图片"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'Btnclose
        '
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Location = New System.Drawing.Point(310, 6)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(100, 28)
        Me.Btnclose.TabIndex = 3
        Me.Btnclose.Text = "&C 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'PanChart
        '
        Me.PanChart.BackColor = System.Drawing.Color.White
        Me.PanChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanChart.Location = New System.Drawing.Point(0, 40)
        Me.PanChart.Name = "PanChart"
        Me.PanChart.Size = New System.Drawing.Size(800, 460)
        Me.PanChart.TabIndex = 1
        Me.PanChart.TabStop = False
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "PNG 图片|*.png"
        '
        'frmchart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btnclose
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.PanChart)
        Me.Controls.Add(Me.Pan_btn)
        Me.Name = "frmchart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "统计图表"
        Me.Pan_btn.ResumeLayout(False)
        Me.Pan_btn.PerformLayout()
        CType(Me.PanChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Pan_btn As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbcharttype As System.Windows.Forms.ComboBox
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents PanChart As System.Windows.Forms.PictureBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class
