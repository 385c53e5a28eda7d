<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmreport_sysrec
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

        Me.Pan_find = New System.Windows.Forms.Panel()
        Me.lbrq = New System.Windows.Forms.Label()
        Me.DTPrq1 = New System.Windows.Forms.DateTimePicker()
        Me.lbrq2 = New System.Windows.Forms.Label()
        Me.DTPrq2 = New System.Windows.Forms.DateTimePicker()
        Me.lbgh = New System.Windows.Forms.Label()
        Me.cmbgh = New System.Windows.Forms.ComboBox()
        Me.lbStoreName = New System.Windows.Forms.Label()
        Me.CmbStoreName = New System.Windows.Forms.ComboBox()
        Me.lbnr = New System.Windows.Forms.Label()
        Me.txtnr = New System.Windows.Forms.TextBox()
        Me.btnfind = New System.Windows.Forms.Button()
        Me.btndel = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.lbsum = New System.Windows.Forms.Label()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.Pan_find.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Pan_find
        '
        Me.Pan_find.Controls.Add(Me.lbsum)
        Me.Pan_find.Controls.Add(Me.btnclose)
        Me.Pan_find.Controls.Add(Me.btndel)
        Me.Pan_find.Controls.Add(Me.btnfind)
        Me.Pan_find.Controls.Add(Me.txtnr)
        Me.Pan_find.Controls.Add(Me.lbnr)
        Me.Pan_find.Controls.Add(Me.CmbStoreName)
        Me.Pan_find.Controls.Add(Me.lbStoreName)
        Me.Pan_find.Controls.Add(Me.cmbgh)
        Me.Pan_find.Controls.Add(Me.lbgh)
        Me.Pan_find.Controls.Add(Me.DTPrq2)
        Me.Pan_find.Controls.Add(Me.lbrq2)
        Me.Pan_find.Controls.Add(Me.DTPrq1)
        Me.Pan_find.Controls.Add(Me.lbrq)
        Me.Pan_find.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_find.Size = New System.Drawing.Size(900, 76)
        Me.Pan_find.Name = "Pan_find"
        Me.Pan_find.TabIndex = 0
        '
        'lbrq
        '
        Me.lbrq.AutoSize = True
        Me.lbrq.Location = New System.Drawing.Point(10, 14)
        Me.lbrq.Text = "日期:"
        Me.lbrq.Name = "lbrq"
        Me.lbrq.TabIndex = 1
        '
        'DTPrq1
        '
        Me.DTPrq1.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPrq1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPrq1.Location = New System.Drawing.Point(50, 10)
        Me.DTPrq1.Size = New System.Drawing.Size(160, 21)
        Me.DTPrq1.Name = "DTPrq1"
        Me.DTPrq1.TabIndex = 2
        '
        'lbrq2
        '
        Me.lbrq2.AutoSize = True
        Me.lbrq2.Location = New System.Drawing.Point(216, 14)
        Me.lbrq2.Text = "至"
        Me.lbrq2.Name = "lbrq2"
        Me.lbrq2.TabIndex = 3
        '
        'DTPrq2
        '
        Me.DTPrq2.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPrq2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPrq2.Location = New System.Drawing.Point(236, 10)
        Me.DTPrq2.Size = New System.Drawing.Size(160, 21)
        Me.DTPrq2.Name = "DTPrq2"
        Me.DTPrq2.TabIndex = 4
        '
        'lbgh
        '
        Me.lbgh.AutoSize = True
        Me.lbgh.Location = New System.Drawing.Point(410, 14)
        Me.lbgh.Text = "工号:"
        Me.lbgh.Name = "lbgh"
        Me.lbgh.TabIndex = 5
        '
        'cmbgh
        '
        Me.cmbgh.FormattingEnabled = True
        Me.cmbgh.Location = New System.Drawing.Point(450, 10)
        Me.cmbgh.Size = New System.Drawing.Size(120, 20)
        Me.cmbgh.Name = "cmbgh"
        Me.cmbgh.TabIndex = 6
        '
        'lbStoreName
        '
        Me.lbStoreName.AutoSize = True
        Me.lbStoreName.Location = New System.Drawing.Point(584, 14)
        Me.lbStoreName.Text = "门店:"
        Me.lbStoreName.Name = "lbStoreName"
        Me.lbStoreName.TabIndex = 7
        '
        'CmbStoreName
        '
        Me.CmbStoreName.FormattingEnabled = True
        Me.CmbStoreName.Location = New System.Drawing.Point(624, 10)
        Me.CmbStoreName.Size = New System.Drawing.Size(130, 20)
        Me.CmbStoreName.Name = "CmbStoreName"
        Me.CmbStoreName.TabIndex = 8
        '
        'lbnr
        '
        Me.lbnr.AutoSize = True
        Me.lbnr.Location = New System.Drawing.Point(10, 46)
        Me.lbnr.Text = "内容:"
        Me.lbnr.Name = "lbnr"
        Me.lbnr.TabIndex = 9
        '
        'txtnr
        '
        Me.txtnr.Location = New System.Drawing.Point(50, 42)
        Me.txtnr.Size = New System.Drawing.Size(346, 21)
        Me.txtnr.Name = "txtnr"
        Me.txtnr.TabIndex = 10
        '
        'btnfind
        '
        Me.btnfind.Location = New System.Drawing.Point(410, 40)
        Me.btnfind.Size = New System.Drawing.Size(80, 28)
        Me.btnfind.Text = "查询(&F)"
        Me.btnfind.UseVisualStyleBackColor = True
        Me.btnfind.Name = "btnfind"
        Me.btnfind.TabIndex = 11
        '
        'btndel
        '
        Me.btndel.Location = New System.Drawing.Point(496, 40)
        Me.btndel.Size = New System.Drawing.Size(80, 28)
        Me.btndel.Text = "删除(&D)"
        Me.btndel.UseVisualStyleBackColor = True
        Me.btndel.Name = "btndel"
        Me.btndel.TabIndex = 12
        '
        'btnclose
        '
        Me.btnclose.Location = New System.Drawing.Point(582, 40)
        Me.btnclose.Size = New System.Drawing.Size(80, 28)
        Me.btnclose.Text = "关闭(&C)"
        Me.btnclose.UseVisualStyleBackColor = True
        Me.btnclose.Name = "btnclose"
        Me.btnclose.TabIndex = 13
        '
        'lbsum
        '
        Me.lbsum.AutoSize = True
        Me.lbsum.Location = New System.Drawing.Point(680, 46)
        Me.lbsum.Text = ""
        Me.lbsum.Name = "lbsum"
        Me.lbsum.TabIndex = 14
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.BackgroundColor = System.Drawing.Color.White
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV.ReadOnly = True
        Me.DGV.RowTemplate.Height = 23
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.Location = New System.Drawing.Point(0, 76)
        Me.DGV.Size = New System.Drawing.Size(900, 424)
        Me.DGV.Name = "DGV"
        Me.DGV.TabIndex = 15
        '
        'frmreport_sysrec
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 500)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "系统日志"
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.Pan_find)
        Me.Name = "frmreport_sysrec"
        Me.Pan_find.ResumeLayout(False)
        Me.Pan_find.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Pan_find As System.Windows.Forms.Panel
    Friend WithEvents lbrq As System.Windows.Forms.Label
    Friend WithEvents DTPrq1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbrq2 As System.Windows.Forms.Label
    Friend WithEvents DTPrq2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbgh As System.Windows.Forms.Label
    Friend WithEvents cmbgh As System.Windows.Forms.ComboBox
    Friend WithEvents lbStoreName As System.Windows.Forms.Label
    Friend WithEvents CmbStoreName As System.Windows.Forms.ComboBox
    Friend WithEvents lbnr As System.Windows.Forms.Label
    Friend WithEvents txtnr As System.Windows.Forms.TextBox
    Friend WithEvents btnfind As System.Windows.Forms.Button
    Friend WithEvents btndel As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents lbsum As System.Windows.Forms.Label
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
End Class
