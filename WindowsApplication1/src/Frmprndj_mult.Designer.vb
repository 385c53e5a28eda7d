<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmprndj_mult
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
        Me.PanTop = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbdjlx = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DTP1 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DTP2 = New System.Windows.Forms.DateTimePicker()
        Me.Btnfind = New System.Windows.Forms.Button()
        Me.chkall = New System.Windows.Forms.CheckBox()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.PanBottom = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbPrinter = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NUDcopierNum = New System.Windows.Forms.NumericUpDown()
        Me.btnprn = New System.Windows.Forms.Button()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.lbinfo = New System.Windows.Forms.Label()
        Me.PanTop.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanBottom.SuspendLayout()
        CType(Me.NUDcopierNum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanTop
        '
        Me.PanTop.Controls.Add(Me.Label1)
        Me.PanTop.Controls.Add(Me.cmbdjlx)
        Me.PanTop.Controls.Add(Me.Label2)
        Me.PanTop.Controls.Add(Me.DTP1)
        Me.PanTop.Controls.Add(Me.Label3)
        Me.PanTop.Controls.Add(Me.DTP2)
        Me.PanTop.Controls.Add(Me.Btnfind)
        Me.PanTop.Controls.Add(Me.chkall)
        Me.PanTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanTop.Location = New System.Drawing.Point(0, 0)
        Me.PanTop.Name = "PanTop"
        Me.PanTop.Size = New System.Drawing.Size(860, 50)
        Me.PanTop.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "单据类型"
        '
        'cmbdjlx
        '
        Me.cmbdjlx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbdjlx.Location = New System.Drawing.Point(80, 13)
        Me.cmbdjlx.Name = "cmbdjlx"
        Me.cmbdjlx.Size = New System.Drawing.Size(140, 23)
        Me.cmbdjlx.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(235, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "日期"
        '
        'DTP1
        '
        Me.DTP1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DTP1.Location = New System.Drawing.Point(275, 13)
        Me.DTP1.Name = "DTP1"
        Me.DTP1.Size = New System.Drawing.Size(120, 25)
        Me.DTP1.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(400, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "至"
        '
        'DTP2
        '
        Me.DTP2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DTP2.Location = New System.Drawing.Point(425, 13)
        Me.DTP2.Name = "DTP2"
        Me.DTP2.Size = New System.Drawing.Size(120, 25)
        Me.DTP2.TabIndex = 5
        '
        'Btnfind
        '
        Me.Btnfind.Location = New System.Drawing.Point(560, 9)
        Me.Btnfind.Name = "Btnfind"
        Me.Btnfind.Size = New System.Drawing.Size(100, 32)
        Me.Btnfind.TabIndex = 6
        Me.Btnfind.Text = "查询(&F)"
        Me.Btnfind.UseVisualStyleBackColor = True
        '
        'chkall
        '
        Me.chkall.AutoSize = True
        Me.chkall.Location = New System.Drawing.Point(680, 16)
        Me.chkall.Name = "chkall"
        Me.chkall.Size = New System.Drawing.Size(59, 19)
        Me.chkall.TabIndex = 7
        Me.chkall.Text = "全选"
        Me.chkall.UseVisualStyleBackColor = True
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV.Location = New System.Drawing.Point(0, 50)
        Me.DGV.Name = "DGV"
        Me.DGV.RowHeadersVisible = False
        Me.DGV.Size = New System.Drawing.Size(860, 380)
        Me.DGV.TabIndex = 1
        '
        'PanBottom
        '
        Me.PanBottom.Controls.Add(Me.lbinfo)
        Me.PanBottom.Controls.Add(Me.Label4)
        Me.PanBottom.Controls.Add(Me.CmbPrinter)
        Me.PanBottom.Controls.Add(Me.Label5)
        Me.PanBottom.Controls.Add(Me.NUDcopierNum)
        Me.PanBottom.Controls.Add(Me.btnprn)
        Me.PanBottom.Controls.Add(Me.Btnclose)
        Me.PanBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanBottom.Location = New System.Drawing.Point(0, 430)
        Me.PanBottom.Name = "PanBottom"
        Me.PanBottom.Size = New System.Drawing.Size(860, 60)
        Me.PanBottom.TabIndex = 2
        '
        'lbinfo
        '
        Me.lbinfo.AutoSize = True
        Me.lbinfo.Location = New System.Drawing.Point(10, 22)
        Me.lbinfo.Name = "lbinfo"
        Me.lbinfo.Size = New System.Drawing.Size(0, 15)
        Me.lbinfo.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(230, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 15)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "打印机"
        '
        'CmbPrinter
        '
        Me.CmbPrinter.Location = New System.Drawing.Point(285, 18)
        Me.CmbPrinter.Name = "CmbPrinter"
        Me.CmbPrinter.Size = New System.Drawing.Size(220, 23)
        Me.CmbPrinter.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(515, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 15)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "份数"
        '
        'NUDcopierNum
        '
        Me.NUDcopierNum.Location = New System.Drawing.Point(555, 18)
        Me.NUDcopierNum.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUDcopierNum.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDcopierNum.Name = "NUDcopierNum"
        Me.NUDcopierNum.Size = New System.Drawing.Size(60, 25)
        Me.NUDcopierNum.TabIndex = 3
        Me.NUDcopierNum.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btnprn
        '
        Me.btnprn.Location = New System.Drawing.Point(630, 12)
        Me.btnprn.Name = "btnprn"
        Me.btnprn.Size = New System.Drawing.Size(105, 36)
        Me.btnprn.TabIndex = 4
        Me.btnprn.Text = "打印(&P)"
        Me.btnprn.UseVisualStyleBackColor = True
        '
        'Btnclose
        '
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Location = New System.Drawing.Point(745, 12)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(105, 36)
        Me.Btnclose.TabIndex = 5
        Me.Btnclose.Text = "关闭(&C)"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'Frmprndj_mult
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btnclose
        Me.ClientSize = New System.Drawing.Size(860, 490)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.PanTop)
        Me.Controls.Add(Me.PanBottom)
        Me.MinimizeBox = False
        Me.Name = "Frmprndj_mult"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "批量打印单据"
        Me.PanTop.ResumeLayout(False)
        Me.PanTop.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanBottom.ResumeLayout(False)
        Me.PanBottom.PerformLayout()
        CType(Me.NUDcopierNum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanTop As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbdjlx As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DTP1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DTP2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Btnfind As System.Windows.Forms.Button
    Friend WithEvents chkall As System.Windows.Forms.CheckBox
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents PanBottom As System.Windows.Forms.Panel
    Friend WithEvents lbinfo As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CmbPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NUDcopierNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnprn As System.Windows.Forms.Button
    Friend WithEvents Btnclose As System.Windows.Forms.Button
End Class
