<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDgvMenu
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.clbcol = New System.Windows.Forms.CheckedListBox()
        Me.Panright = New System.Windows.Forms.Panel()
        Me.btnup = New System.Windows.Forms.Button()
        Me.btndown = New System.Windows.Forms.Button()
        Me.btnall = New System.Windows.Forms.Button()
        Me.lbwidth = New System.Windows.Forms.Label()
        Me.nudwidth = New System.Windows.Forms.NumericUpDown()
        Me.lbalig = New System.Windows.Forms.Label()
        Me.cmbalig = New System.Windows.Forms.ComboBox()
        Me.lbformat = New System.Windows.Forms.Label()
        Me.cmbformat = New System.Windows.Forms.ComboBox()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.btndefault = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.Panright.SuspendLayout()
        CType(Me.nudwidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LBmain
        '
        Me.LBmain.Dock = System.Windows.Forms.DockStyle.Top
        Me.LBmain.Location = New System.Drawing.Point(0, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(400, 24)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "勾选显示的列，选中一列可调整顺序、列宽、对齐和格式"
        Me.LBmain.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'clbcol
        '
        Me.clbcol.CheckOnClick = True
        Me.clbcol.Dock = System.Windows.Forms.DockStyle.Fill
        Me.clbcol.FormattingEnabled = True
        Me.clbcol.Location = New System.Drawing.Point(0, 24)
        Me.clbcol.Name = "clbcol"
        Me.clbcol.Size = New System.Drawing.Size(240, 356)
        Me.clbcol.TabIndex = 1
        '
        'Panright
        '
        Me.Panright.Controls.Add(Me.btnup)
        Me.Panright.Controls.Add(Me.btndown)
        Me.Panright.Controls.Add(Me.btnall)
        Me.Panright.Controls.Add(Me.lbwidth)
        Me.Panright.Controls.Add(Me.nudwidth)
        Me.Panright.Controls.Add(Me.lbalig)
        Me.Panright.Controls.Add(Me.cmbalig)
        Me.Panright.Controls.Add(Me.lbformat)
        Me.Panright.Controls.Add(Me.cmbformat)
        Me.Panright.Controls.Add(Me.btnsave)
        Me.Panright.Controls.Add(Me.btndefault)
        Me.Panright.Controls.Add(Me.btnclose)
        Me.Panright.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panright.Location = New System.Drawing.Point(240, 24)
        Me.Panright.Name = "Panright"
        Me.Panright.Size = New System.Drawing.Size(160, 356)
        Me.Panright.TabIndex = 2
        '
        'btnup
        '
        Me.btnup.Location = New System.Drawing.Point(8, 4)
        Me.btnup.Name = "btnup"
        Me.btnup.Size = New System.Drawing.Size(70, 28)
        Me.btnup.TabIndex = 0
        Me.btnup.Text = "上移"
        Me.btnup.UseVisualStyleBackColor = True
        '
        'btndown
        '
        Me.btndown.Location = New System.Drawing.Point(82, 4)
        Me.btndown.Name = "btndown"
        Me.btndown.Size = New System.Drawing.Size(70, 28)
        Me.btndown.TabIndex = 1
        Me.btndown.Text = "下移"
        Me.btndown.UseVisualStyleBackColor = True
        '
        'btnall
        '
        Me.btnall.Location = New System.Drawing.Point(8, 36)
        Me.btnall.Name = "btnall"
        Me.btnall.Size = New System.Drawing.Size(144, 28)
        Me.btnall.TabIndex = 2
        Me.btnall.Text = "显示所有列"
        Me.btnall.UseVisualStyleBackColor = True
        '
        'lbwidth
        '
        Me.lbwidth.AutoSize = True
        Me.lbwidth.Location = New System.Drawing.Point(8, 76)
        Me.lbwidth.Name = "lbwidth"
        Me.lbwidth.Size = New System.Drawing.Size(41, 12)
        Me.lbwidth.TabIndex = 3
        Me.lbwidth.Text = "列宽:"
        '
        'nudwidth
        '
        Me.nudwidth.Location = New System.Drawing.Point(56, 72)
        Me.nudwidth.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudwidth.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudwidth.Name = "nudwidth"
        Me.nudwidth.Size = New System.Drawing.Size(96, 21)
        Me.nudwidth.TabIndex = 4
        Me.nudwidth.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lbalig
        '
        Me.lbalig.AutoSize = True
        Me.lbalig.Location = New System.Drawing.Point(8, 106)
        Me.lbalig.Name = "lbalig"
        Me.lbalig.Size = New System.Drawing.Size(41, 12)
        Me.lbalig.TabIndex = 5
        Me.lbalig.Text = "对齐:"
        '
        'cmbalig
        '
        Me.cmbalig.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbalig.FormattingEnabled = True
        Me.cmbalig.Items.AddRange(New Object() {"左", "中", "右"})
        Me.cmbalig.Location = New System.Drawing.Point(56, 102)
        Me.cmbalig.Name = "cmbalig"
        Me.cmbalig.Size = New System.Drawing.Size(96, 20)
        Me.cmbalig.TabIndex = 6
        '
        'lbformat
        '
        Me.lbformat.AutoSize = True
        Me.lbformat.Location = New System.Drawing.Point(8, 136)
        Me.lbformat.Name = "lbformat"
        Me.lbformat.Size = New System.Drawing.Size(41, 12)
        Me.lbformat.TabIndex = 7
        Me.lbformat.Text = "格式:"
        '
        'cmbformat
        '
        Me.cmbformat.FormattingEnabled = True
        Me.cmbformat.Items.AddRange(New Object() {"", "OC_format_Num", "LOA_Str_dj_xsd", "OC_format_ZK_Xsd", "OC_format_ZK_Xsd_Per", "OC_format_Date", "OC_format_DateTime", "OC_format_Lsh", "0.00", "0"})
        Me.cmbformat.Location = New System.Drawing.Point(56, 132)
        Me.cmbformat.Name = "cmbformat"
        Me.cmbformat.Size = New System.Drawing.Size(96, 20)
        Me.cmbformat.TabIndex = 8
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(8, 236)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(144, 30)
        Me.btnsave.TabIndex = 9
        Me.btnsave.Text = "&S 保存设置"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'btndefault
        '
        Me.btndefault.Location = New System.Drawing.Point(8, 270)
        Me.btndefault.Name = "btndefault"
        Me.btndefault.Size = New System.Drawing.Size(144, 30)
        Me.btndefault.TabIndex = 10
        Me.btndefault.Text = "&D 恢复默认设置"
        Me.btndefault.UseVisualStyleBackColor = True
        '
        'btnclose
        '
        Me.btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnclose.Location = New System.Drawing.Point(8, 314)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(144, 30)
        Me.btnclose.TabIndex = 11
        Me.btnclose.Text = "&C 关闭"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'frmDgvMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnclose
        Me.ClientSize = New System.Drawing.Size(400, 380)
        Me.Controls.Add(Me.clbcol)
        Me.Controls.Add(Me.Panright)
        Me.Controls.Add(Me.LBmain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDgvMenu"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "表格设置"
        Me.Panright.ResumeLayout(False)
        Me.Panright.PerformLayout()
        CType(Me.nudwidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents clbcol As System.Windows.Forms.CheckedListBox
    Friend WithEvents Panright As System.Windows.Forms.Panel
    Friend WithEvents btnup As System.Windows.Forms.Button
    Friend WithEvents btndown As System.Windows.Forms.Button
    Friend WithEvents btnall As System.Windows.Forms.Button
    Friend WithEvents lbwidth As System.Windows.Forms.Label
    Friend WithEvents nudwidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbalig As System.Windows.Forms.Label
    Friend WithEvents cmbalig As System.Windows.Forms.ComboBox
    Friend WithEvents lbformat As System.Windows.Forms.Label
    Friend WithEvents cmbformat As System.Windows.Forms.ComboBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btndefault As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
End Class
