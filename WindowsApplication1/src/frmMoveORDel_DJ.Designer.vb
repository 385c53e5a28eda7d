<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMoveORDel_DJ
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
        Me.DTPrq1 = New System.Windows.Forms.DateTimePicker()
        Me.DTPrq2 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.chklsd = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkcrj = New System.Windows.Forms.CheckBox()
        Me.chkfyzc = New System.Windows.Forms.CheckBox()
        Me.chkqtsr = New System.Windows.Forms.CheckBox()
        Me.chkkcby = New System.Windows.Forms.CheckBox()
        Me.chkkcbs = New System.Windows.Forms.CheckBox()
        Me.chkkczc = New System.Windows.Forms.CheckBox()
        Me.chkkcpd = New System.Windows.Forms.CheckBox()
        Me.chkjhd = New System.Windows.Forms.CheckBox()
        Me.chkpfd = New System.Windows.Forms.CheckBox()
        Me.btndel = New System.Windows.Forms.Button()
        Me.btnmove = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Uc_Gys1 = New WindowsApplication1.Uc_Gys()
        Me.Uc_kh1 = New WindowsApplication1.Uc_kh()
        Me.chkdb = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'DTPrq1
        '
        Me.DTPrq1.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPrq1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPrq1.Location = New System.Drawing.Point(123, 25)
        Me.DTPrq1.Margin = New System.Windows.Forms.Padding(4)
        Me.DTPrq1.Name = "DTPrq1"
        Me.DTPrq1.Size = New System.Drawing.Size(278, 25)
        Me.DTPrq1.TabIndex = 0
        '
        'DTPrq2
        '
        Me.DTPrq2.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPrq2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPrq2.Location = New System.Drawing.Point(123, 61)
        Me.DTPrq2.Margin = New System.Windows.Forms.Padding(4)
        Me.DTPrq2.Name = "DTPrq2"
        Me.DTPrq2.Size = New System.Drawing.Size(278, 25)
        Me.DTPrq2.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(33, 67)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 15)
        Me.Label1.TabIndex = 696
        Me.Label1.Text = "终止时间:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(33, 32)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(75, 15)
        Me.Label29.TabIndex = 695
        Me.Label29.Text = "起始时间:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.LBmain)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(500, 44)
        Me.Panel1.TabIndex = 698
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(13, 9)
        Me.LBmain.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(246, 25)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "移出单据、删除单据"
        '
        'chklsd
        '
        Me.chklsd.AutoSize = True
        Me.chklsd.Checked = True
        Me.chklsd.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chklsd.Location = New System.Drawing.Point(60, 140)
        Me.chklsd.Name = "chklsd"
        Me.chklsd.Size = New System.Drawing.Size(74, 19)
        Me.chklsd.TabIndex = 2
        Me.chklsd.Text = "零售单"
        Me.chklsd.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(33, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 15)
        Me.Label2.TabIndex = 701
        Me.Label2.Text = "单据类型:"
        '
        'chkcrj
        '
        Me.chkcrj.AutoSize = True
        Me.chkcrj.Checked = True
        Me.chkcrj.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkcrj.Location = New System.Drawing.Point(60, 165)
        Me.chkcrj.Name = "chkcrj"
        Me.chkcrj.Size = New System.Drawing.Size(104, 19)
        Me.chkcrj.TabIndex = 3
        Me.chkcrj.Text = "出入金记录"
        Me.chkcrj.UseVisualStyleBackColor = True
        '
        'chkfyzc
        '
        Me.chkfyzc.AutoSize = True
        Me.chkfyzc.Checked = True
        Me.chkfyzc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkfyzc.Location = New System.Drawing.Point(60, 215)
        Me.chkfyzc.Name = "chkfyzc"
        Me.chkfyzc.Size = New System.Drawing.Size(89, 19)
        Me.chkfyzc.TabIndex = 5
        Me.chkfyzc.Text = "费用支出"
        Me.chkfyzc.UseVisualStyleBackColor = True
        '
        'chkqtsr
        '
        Me.chkqtsr.AutoSize = True
        Me.chkqtsr.Checked = True
        Me.chkqtsr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkqtsr.Location = New System.Drawing.Point(60, 190)
        Me.chkqtsr.Name = "chkqtsr"
        Me.chkqtsr.Size = New System.Drawing.Size(89, 19)
        Me.chkqtsr.TabIndex = 4
        Me.chkqtsr.Text = "其它收入"
        Me.chkqtsr.UseVisualStyleBackColor = True
        '
        'chkkcby
        '
        Me.chkkcby.AutoSize = True
        Me.chkkcby.Checked = True
        Me.chkkcby.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkkcby.Location = New System.Drawing.Point(236, 215)
        Me.chkkcby.Name = "chkkcby"
        Me.chkkcby.Size = New System.Drawing.Size(104, 19)
        Me.chkkcby.TabIndex = 9
        Me.chkkcby.Text = "库存报溢单"
        Me.chkkcby.UseVisualStyleBackColor = True
        '
        'chkkcbs
        '
        Me.chkkcbs.AutoSize = True
        Me.chkkcbs.Checked = True
        Me.chkkcbs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkkcbs.Location = New System.Drawing.Point(236, 190)
        Me.chkkcbs.Name = "chkkcbs"
        Me.chkkcbs.Size = New System.Drawing.Size(104, 19)
        Me.chkkcbs.TabIndex = 8
        Me.chkkcbs.Text = "库存报损单"
        Me.chkkcbs.UseVisualStyleBackColor = True
        '
        'chkkczc
        '
        Me.chkkczc.AutoSize = True
        Me.chkkczc.Checked = True
        Me.chkkczc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkkczc.Location = New System.Drawing.Point(236, 165)
        Me.chkkczc.Name = "chkkczc"
        Me.chkkczc.Size = New System.Drawing.Size(104, 19)
        Me.chkkczc.TabIndex = 7
        Me.chkkczc.Text = "库存转仓单"
        Me.chkkczc.UseVisualStyleBackColor = True
        '
        'chkkcpd
        '
        Me.chkkcpd.AutoSize = True
        Me.chkkcpd.Checked = True
        Me.chkkcpd.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkkcpd.Location = New System.Drawing.Point(236, 140)
        Me.chkkcpd.Name = "chkkcpd"
        Me.chkkcpd.Size = New System.Drawing.Size(104, 19)
        Me.chkkcpd.TabIndex = 6
        Me.chkkcpd.Text = "库存盘点单"
        Me.chkkcpd.UseVisualStyleBackColor = True
        '
        'chkjhd
        '
        Me.chkjhd.AutoSize = True
        Me.chkjhd.Checked = True
        Me.chkjhd.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkjhd.Location = New System.Drawing.Point(60, 376)
        Me.chkjhd.Name = "chkjhd"
        Me.chkjhd.Size = New System.Drawing.Size(104, 19)
        Me.chkjhd.TabIndex = 13
        Me.chkjhd.Text = "采购进货单"
        Me.chkjhd.UseVisualStyleBackColor = True
        '
        'chkpfd
        '
        Me.chkpfd.AutoSize = True
        Me.chkpfd.Checked = True
        Me.chkpfd.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkpfd.Location = New System.Drawing.Point(60, 286)
        Me.chkpfd.Name = "chkpfd"
        Me.chkpfd.Size = New System.Drawing.Size(104, 19)
        Me.chkpfd.TabIndex = 11
        Me.chkpfd.Text = "批发销售单"
        Me.chkpfd.UseVisualStyleBackColor = True
        '
        'btndel
        '
        Me.btndel.Location = New System.Drawing.Point(97, 543)
        Me.btndel.Name = "btndel"
        Me.btndel.Size = New System.Drawing.Size(98, 41)
        Me.btndel.TabIndex = 1
        Me.btndel.Text = "&D 删除"
        Me.btndel.UseVisualStyleBackColor = True
        '
        'btnmove
        '
        Me.btnmove.Location = New System.Drawing.Point(201, 543)
        Me.btnmove.Name = "btnmove"
        Me.btnmove.Size = New System.Drawing.Size(98, 41)
        Me.btnmove.TabIndex = 2
        Me.btnmove.Text = "&M 移出"
        Me.btnmove.UseVisualStyleBackColor = True
        '
        'btnclose
        '
        Me.btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnclose.Location = New System.Drawing.Point(305, 543)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(98, 41)
        Me.btnclose.TabIndex = 3
        Me.btnclose.Text = "&X 关闭"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Uc_Gys1)
        Me.Panel2.Controls.Add(Me.Uc_kh1)
        Me.Panel2.Controls.Add(Me.chkdb)
        Me.Panel2.Controls.Add(Me.chkjhd)
        Me.Panel2.Controls.Add(Me.chkpfd)
        Me.Panel2.Controls.Add(Me.chkkcby)
        Me.Panel2.Controls.Add(Me.chkkcbs)
        Me.Panel2.Controls.Add(Me.chkkczc)
        Me.Panel2.Controls.Add(Me.chkkcpd)
        Me.Panel2.Controls.Add(Me.chkfyzc)
        Me.Panel2.Controls.Add(Me.chkqtsr)
        Me.Panel2.Controls.Add(Me.chkcrj)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.chklsd)
        Me.Panel2.Controls.Add(Me.DTPrq1)
        Me.Panel2.Controls.Add(Me.DTPrq2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Location = New System.Drawing.Point(18, 51)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(459, 475)
        Me.Panel2.TabIndex = 0
        '
        'Uc_Gys1
        '
        Me.Uc_Gys1.BackColor = System.Drawing.Color.Transparent
        Me.Uc_Gys1.Location = New System.Drawing.Point(54, 409)
        Me.Uc_Gys1.Name = "Uc_Gys1"
        Me.Uc_Gys1.Size = New System.Drawing.Size(375, 34)
        Me.Uc_Gys1.TabIndex = 14
        '
        'Uc_kh1
        '
        Me.Uc_kh1.BackColor = System.Drawing.Color.Transparent
        Me.Uc_kh1.Location = New System.Drawing.Point(54, 317)
        Me.Uc_kh1.Name = "Uc_kh1"
        Me.Uc_kh1.Size = New System.Drawing.Size(375, 36)
        Me.Uc_kh1.TabIndex = 12
        '
        'chkdb
        '
        Me.chkdb.AutoSize = True
        Me.chkdb.Checked = True
        Me.chkdb.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkdb.Location = New System.Drawing.Point(236, 240)
        Me.chkdb.Name = "chkdb"
        Me.chkdb.Size = New System.Drawing.Size(74, 19)
        Me.chkdb.TabIndex = 10
        Me.chkdb.Text = "调拨单"
        Me.chkdb.UseVisualStyleBackColor = True
        '
        'frmMoveORDel_DJ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnclose
        Me.ClientSize = New System.Drawing.Size(500, 619)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.btnmove)
        Me.Controls.Add(Me.btndel)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMoveORDel_DJ"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "移出单据、删除单据"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DTPrq1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTPrq2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents chklsd As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkcrj As System.Windows.Forms.CheckBox
    Friend WithEvents chkfyzc As System.Windows.Forms.CheckBox
    Friend WithEvents chkqtsr As System.Windows.Forms.CheckBox
    Friend WithEvents chkkcby As System.Windows.Forms.CheckBox
    Friend WithEvents chkkcbs As System.Windows.Forms.CheckBox
    Friend WithEvents chkkczc As System.Windows.Forms.CheckBox
    Friend WithEvents chkkcpd As System.Windows.Forms.CheckBox
    Friend WithEvents chkjhd As System.Windows.Forms.CheckBox
    Friend WithEvents chkpfd As System.Windows.Forms.CheckBox
    Friend WithEvents btndel As System.Windows.Forms.Button
    Friend WithEvents btnmove As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents chkdb As System.Windows.Forms.CheckBox
    Friend WithEvents Uc_Gys1 As WindowsApplication1.Uc_Gys
    Friend WithEvents Uc_kh1 As WindowsApplication1.Uc_kh
End Class
