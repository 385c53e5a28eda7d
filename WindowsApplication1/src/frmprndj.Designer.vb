<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmprndj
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmprndj))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.btnprnset = New System.Windows.Forms.Button()
        Me.btnoutxls = New System.Windows.Forms.Button()
        Me.btnpre = New System.Windows.Forms.Button()
        Me.btnprn = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.CmbPrinter = New System.Windows.Forms.ComboBox()
        Me.NUDcopierNum = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbprnfile = New System.Windows.Forms.Label()
        Me.cmbprnfilename = New System.Windows.Forms.ComboBox()
        Me.Panel1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.NUDcopierNum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel1.Controls.Add(Me.btncancel)
        Me.Panel1.Controls.Add(Me.btnprnset)
        Me.Panel1.Controls.Add(Me.btnoutxls)
        Me.Panel1.Controls.Add(Me.btnpre)
        Me.Panel1.Controls.Add(Me.btnprn)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(6)
        Me.Panel1.Size = New System.Drawing.Size(730, 54)
        Me.Panel1.TabIndex = 0
        '
        'btncancel
        '
        Me.btncancel.AutoSize = True
        Me.btncancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btncancel.Dock = System.Windows.Forms.DockStyle.Left
        Me.btncancel.Location = New System.Drawing.Point(438, 6)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(100, 42)
        Me.btncancel.TabIndex = 4
        Me.btncancel.Text = "&X 关闭"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'btnprnset
        '
        Me.btnprnset.AutoSize = True
        Me.btnprnset.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnprnset.Location = New System.Drawing.Point(338, 6)
        Me.btnprnset.Name = "btnprnset"
        Me.btnprnset.Size = New System.Drawing.Size(100, 42)
        Me.btnprnset.TabIndex = 3
        Me.btnprnset.Text = "&S 打印设置"
        Me.btnprnset.UseVisualStyleBackColor = True
        '
        'btnoutxls
        '
        Me.btnoutxls.AutoSize = True
        Me.btnoutxls.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnoutxls.Location = New System.Drawing.Point(206, 6)
        Me.btnoutxls.Name = "btnoutxls"
        Me.btnoutxls.Size = New System.Drawing.Size(132, 42)
        Me.btnoutxls.TabIndex = 2
        Me.btnoutxls.Text = "&O 输出到xls文件"
        Me.btnoutxls.UseVisualStyleBackColor = True
        '
        'btnpre
        '
        Me.btnpre.AutoSize = True
        Me.btnpre.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnpre.Location = New System.Drawing.Point(106, 6)
        Me.btnpre.Name = "btnpre"
        Me.btnpre.Size = New System.Drawing.Size(100, 42)
        Me.btnpre.TabIndex = 1
        Me.btnpre.Text = "&V 打印预览"
        Me.btnpre.UseVisualStyleBackColor = True
        '
        'btnprn
        '
        Me.btnprn.AutoSize = True
        Me.btnprn.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnprn.Location = New System.Drawing.Point(6, 6)
        Me.btnprn.Name = "btnprn"
        Me.btnprn.Size = New System.Drawing.Size(100, 42)
        Me.btnprn.TabIndex = 0
        Me.btnprn.Text = "&P 打印"
        Me.btnprn.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CmbPrinter)
        Me.GroupBox4.Location = New System.Drawing.Point(13, 75)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(673, 56)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "选择打印机:"
        '
        'CmbPrinter
        '
        Me.CmbPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPrinter.FormattingEnabled = True
        Me.CmbPrinter.Location = New System.Drawing.Point(32, 25)
        Me.CmbPrinter.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbPrinter.Name = "CmbPrinter"
        Me.CmbPrinter.Size = New System.Drawing.Size(623, 23)
        Me.CmbPrinter.TabIndex = 0
        '
        'NUDcopierNum
        '
        Me.NUDcopierNum.Location = New System.Drawing.Point(123, 162)
        Me.NUDcopierNum.Margin = New System.Windows.Forms.Padding(4)
        Me.NUDcopierNum.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDcopierNum.Name = "NUDcopierNum"
        Me.NUDcopierNum.Size = New System.Drawing.Size(85, 25)
        Me.NUDcopierNum.TabIndex = 2
        Me.NUDcopierNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDcopierNum.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(31, 168)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 15)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "打印份数:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(31, 212)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 15)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "打印模板:"
        '
        'lbprnfile
        '
        Me.lbprnfile.AutoSize = True
        Me.lbprnfile.Location = New System.Drawing.Point(120, 212)
        Me.lbprnfile.Name = "lbprnfile"
        Me.lbprnfile.Size = New System.Drawing.Size(75, 15)
        Me.lbprnfile.TabIndex = 26
        Me.lbprnfile.Text = "打印模板:"
        '
        'cmbprnfilename
        '
        Me.cmbprnfilename.FormattingEnabled = True
        Me.cmbprnfilename.Location = New System.Drawing.Point(123, 204)
        Me.cmbprnfilename.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbprnfilename.Name = "cmbprnfilename"
        Me.cmbprnfilename.Size = New System.Drawing.Size(545, 23)
        Me.cmbprnfilename.TabIndex = 3
        Me.cmbprnfilename.Visible = False
        '
        'frmprndj
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btncancel
        Me.ClientSize = New System.Drawing.Size(730, 265)
        Me.Controls.Add(Me.cmbprnfilename)
        Me.Controls.Add(Me.lbprnfile)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NUDcopierNum)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmprndj"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "单据打印"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.NUDcopierNum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnprn As System.Windows.Forms.Button
    Friend WithEvents btnprnset As System.Windows.Forms.Button
    Friend WithEvents btnoutxls As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents CmbPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents btnpre As System.Windows.Forms.Button
    Friend WithEvents NUDcopierNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbprnfile As System.Windows.Forms.Label
    Friend WithEvents cmbprnfilename As System.Windows.Forms.ComboBox
End Class
