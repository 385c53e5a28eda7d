<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDOC_Tool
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
        Me.LBmain = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtspbh = New System.Windows.Forms.TextBox()
        Me.btnadd = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NUDsl = New System.Windows.Forms.NumericUpDown()
        Me.btnset_sl = New System.Windows.Forms.Button()
        Me.btndel = New System.Windows.Forms.Button()
        Me.btnclear = New System.Windows.Forms.Button()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lbhj = New System.Windows.Forms.Label()
        Me.btnprn = New System.Windows.Forms.Button()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.NUDsl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'LBmain
        '
        Me.LBmain.Dock = System.Windows.Forms.DockStyle.Top
        Me.LBmain.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LBmain.Location = New System.Drawing.Point(0, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Padding = New System.Windows.Forms.Padding(10, 8, 0, 0)
        Me.LBmain.Size = New System.Drawing.Size(900, 35)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "商品打印标签"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtspbh)
        Me.Panel1.Controls.Add(Me.btnadd)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.NUDsl)
        Me.Panel1.Controls.Add(Me.btnset_sl)
        Me.Panel1.Controls.Add(Me.btndel)
        Me.Panel1.Controls.Add(Me.btnclear)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 35)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(900, 48)
        Me.Panel1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "商品编号:"
        '
        'txtspbh
        '
        Me.txtspbh.Location = New System.Drawing.Point(88, 12)
        Me.txtspbh.Name = "txtspbh"
        Me.txtspbh.Size = New System.Drawing.Size(150, 25)
        Me.txtspbh.TabIndex = 1
        '
        'btnadd
        '
        Me.btnadd.Location = New System.Drawing.Point(245, 8)
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Size = New System.Drawing.Size(80, 32)
        Me.btnadd.TabIndex = 2
        Me.btnadd.Text = "&A 增加"
        Me.btnadd.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(345, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "打印数量:"
        '
        'NUDsl
        '
        Me.NUDsl.Location = New System.Drawing.Point(423, 12)
        Me.NUDsl.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NUDsl.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDsl.Name = "NUDsl"
        Me.NUDsl.Size = New System.Drawing.Size(70, 25)
        Me.NUDsl.TabIndex = 4
        Me.NUDsl.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btnset_sl
        '
        Me.btnset_sl.Location = New System.Drawing.Point(500, 8)
        Me.btnset_sl.Name = "btnset_sl"
        Me.btnset_sl.Size = New System.Drawing.Size(125, 32)
        Me.btnset_sl.TabIndex = 5
        Me.btnset_sl.Text = "所有行用此数量"
        Me.btnset_sl.UseVisualStyleBackColor = True
        '
        'btndel
        '
        Me.btndel.Location = New System.Drawing.Point(640, 8)
        Me.btndel.Name = "btndel"
        Me.btndel.Size = New System.Drawing.Size(110, 32)
        Me.btndel.TabIndex = 6
        Me.btndel.Text = "&D 删除选中行"
        Me.btndel.UseVisualStyleBackColor = True
        '
        'btnclear
        '
        Me.btnclear.Location = New System.Drawing.Point(758, 8)
        Me.btnclear.Name = "btnclear"
        Me.btnclear.Size = New System.Drawing.Size(90, 32)
        Me.btnclear.TabIndex = 7
        Me.btnclear.Text = "清空"
        Me.btnclear.UseVisualStyleBackColor = True
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV.Location = New System.Drawing.Point(0, 83)
        Me.DGV.Name = "DGV"
        Me.DGV.RowHeadersVisible = False
        Me.DGV.Size = New System.Drawing.Size(900, 360)
        Me.DGV.TabIndex = 2
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lbhj)
        Me.Panel2.Controls.Add(Me.btnprn)
        Me.Panel2.Controls.Add(Me.Btnclose)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 443)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(900, 55)
        Me.Panel2.TabIndex = 3
        '
        'lbhj
        '
        Me.lbhj.AutoSize = True
        Me.lbhj.Location = New System.Drawing.Point(10, 20)
        Me.lbhj.Name = "lbhj"
        Me.lbhj.Size = New System.Drawing.Size(0, 15)
        Me.lbhj.TabIndex = 0
        '
        'btnprn
        '
        Me.btnprn.Location = New System.Drawing.Point(670, 10)
        Me.btnprn.Name = "btnprn"
        Me.btnprn.Size = New System.Drawing.Size(105, 36)
        Me.btnprn.TabIndex = 1
        Me.btnprn.Text = "&P 打印"
        Me.btnprn.UseVisualStyleBackColor = True
        '
        'Btnclose
        '
        Me.Btnclose.Location = New System.Drawing.Point(783, 10)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(105, 36)
        Me.Btnclose.TabIndex = 2
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'frmDOC_Tool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 498)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LBmain)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "frmDOC_Tool"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "商品打印标签"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NUDsl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtspbh As System.Windows.Forms.TextBox
    Friend WithEvents btnadd As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NUDsl As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnset_sl As System.Windows.Forms.Button
    Friend WithEvents btndel As System.Windows.Forms.Button
    Friend WithEvents btnclear As System.Windows.Forms.Button
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lbhj As System.Windows.Forms.Label
    Friend WithEvents btnprn As System.Windows.Forms.Button
    Friend WithEvents Btnclose As System.Windows.Forms.Button
End Class
