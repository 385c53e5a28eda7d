<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSet_sp_find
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
        Me.Chkspbh = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.optspbh_0 = New System.Windows.Forms.RadioButton()
        Me.optspbh_1 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.opttxm_0 = New System.Windows.Forms.RadioButton()
        Me.opttxm_1 = New System.Windows.Forms.RadioButton()
        Me.Chktxm = New System.Windows.Forms.CheckBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.optname_0 = New System.Windows.Forms.RadioButton()
        Me.optname_1 = New System.Windows.Forms.RadioButton()
        Me.chkname = New System.Windows.Forms.CheckBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.optpy_0 = New System.Windows.Forms.RadioButton()
        Me.optpy_1 = New System.Windows.Forms.RadioButton()
        Me.chkpy = New System.Windows.Forms.CheckBox()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.Btncancel = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkjg_lsj = New System.Windows.Forms.CheckBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.nudFind_Doc_Max_Prompt_Num = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.nudFind_Doc_Max_Prompt_Num, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Chkspbh
        '
        Me.Chkspbh.AutoSize = True
        Me.Chkspbh.Location = New System.Drawing.Point(43, 7)
        Me.Chkspbh.Margin = New System.Windows.Forms.Padding(4)
        Me.Chkspbh.Name = "Chkspbh"
        Me.Chkspbh.Size = New System.Drawing.Size(89, 19)
        Me.Chkspbh.TabIndex = 0
        Me.Chkspbh.Text = "商品编号"
        Me.Chkspbh.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(40, 10)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "筛选项目:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.optspbh_0)
        Me.Panel1.Controls.Add(Me.optspbh_1)
        Me.Panel1.Controls.Add(Me.Chkspbh)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 151)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(797, 32)
        Me.Panel1.TabIndex = 2
        '
        'optspbh_0
        '
        Me.optspbh_0.AutoSize = True
        Me.optspbh_0.Location = New System.Drawing.Point(308, 6)
        Me.optspbh_0.Margin = New System.Windows.Forms.Padding(4)
        Me.optspbh_0.Name = "optspbh_0"
        Me.optspbh_0.Size = New System.Drawing.Size(88, 19)
        Me.optspbh_0.TabIndex = 2
        Me.optspbh_0.TabStop = True
        Me.optspbh_0.Text = "完全相同"
        Me.optspbh_0.UseVisualStyleBackColor = True
        '
        'optspbh_1
        '
        Me.optspbh_1.AutoSize = True
        Me.optspbh_1.Location = New System.Drawing.Point(205, 7)
        Me.optspbh_1.Margin = New System.Windows.Forms.Padding(4)
        Me.optspbh_1.Name = "optspbh_1"
        Me.optspbh_1.Size = New System.Drawing.Size(88, 19)
        Me.optspbh_1.TabIndex = 1
        Me.optspbh_1.TabStop = True
        Me.optspbh_1.Text = "模糊查询"
        Me.optspbh_1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(203, 10)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 18)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "筛选方式:"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Silver
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 116)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(797, 35)
        Me.Panel2.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel3.Controls.Add(Me.opttxm_0)
        Me.Panel3.Controls.Add(Me.opttxm_1)
        Me.Panel3.Controls.Add(Me.Chktxm)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 183)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(797, 32)
        Me.Panel3.TabIndex = 3
        '
        'opttxm_0
        '
        Me.opttxm_0.AutoSize = True
        Me.opttxm_0.Location = New System.Drawing.Point(308, 6)
        Me.opttxm_0.Margin = New System.Windows.Forms.Padding(4)
        Me.opttxm_0.Name = "opttxm_0"
        Me.opttxm_0.Size = New System.Drawing.Size(88, 19)
        Me.opttxm_0.TabIndex = 2
        Me.opttxm_0.TabStop = True
        Me.opttxm_0.Text = "完全相同"
        Me.opttxm_0.UseVisualStyleBackColor = True
        '
        'opttxm_1
        '
        Me.opttxm_1.AutoSize = True
        Me.opttxm_1.Location = New System.Drawing.Point(205, 7)
        Me.opttxm_1.Margin = New System.Windows.Forms.Padding(4)
        Me.opttxm_1.Name = "opttxm_1"
        Me.opttxm_1.Size = New System.Drawing.Size(88, 19)
        Me.opttxm_1.TabIndex = 1
        Me.opttxm_1.TabStop = True
        Me.opttxm_1.Text = "模糊查询"
        Me.opttxm_1.UseVisualStyleBackColor = True
        '
        'Chktxm
        '
        Me.Chktxm.AutoSize = True
        Me.Chktxm.Location = New System.Drawing.Point(43, 7)
        Me.Chktxm.Margin = New System.Windows.Forms.Padding(4)
        Me.Chktxm.Name = "Chktxm"
        Me.Chktxm.Size = New System.Drawing.Size(74, 19)
        Me.Chktxm.TabIndex = 0
        Me.Chktxm.Text = "条形码"
        Me.Chktxm.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.optname_0)
        Me.Panel4.Controls.Add(Me.optname_1)
        Me.Panel4.Controls.Add(Me.chkname)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 215)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(797, 32)
        Me.Panel4.TabIndex = 4
        '
        'optname_0
        '
        Me.optname_0.AutoSize = True
        Me.optname_0.Location = New System.Drawing.Point(308, 6)
        Me.optname_0.Margin = New System.Windows.Forms.Padding(4)
        Me.optname_0.Name = "optname_0"
        Me.optname_0.Size = New System.Drawing.Size(88, 19)
        Me.optname_0.TabIndex = 2
        Me.optname_0.TabStop = True
        Me.optname_0.Text = "完全相同"
        Me.optname_0.UseVisualStyleBackColor = True
        '
        'optname_1
        '
        Me.optname_1.AutoSize = True
        Me.optname_1.Location = New System.Drawing.Point(205, 7)
        Me.optname_1.Margin = New System.Windows.Forms.Padding(4)
        Me.optname_1.Name = "optname_1"
        Me.optname_1.Size = New System.Drawing.Size(88, 19)
        Me.optname_1.TabIndex = 1
        Me.optname_1.TabStop = True
        Me.optname_1.Text = "模糊查询"
        Me.optname_1.UseVisualStyleBackColor = True
        '
        'chkname
        '
        Me.chkname.AutoSize = True
        Me.chkname.Location = New System.Drawing.Point(43, 7)
        Me.chkname.Margin = New System.Windows.Forms.Padding(4)
        Me.chkname.Name = "chkname"
        Me.chkname.Size = New System.Drawing.Size(89, 19)
        Me.chkname.TabIndex = 0
        Me.chkname.Text = "商品名称"
        Me.chkname.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel5.Controls.Add(Me.optpy_0)
        Me.Panel5.Controls.Add(Me.optpy_1)
        Me.Panel5.Controls.Add(Me.chkpy)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 247)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(797, 32)
        Me.Panel5.TabIndex = 5
        '
        'optpy_0
        '
        Me.optpy_0.AutoSize = True
        Me.optpy_0.Location = New System.Drawing.Point(308, 6)
        Me.optpy_0.Margin = New System.Windows.Forms.Padding(4)
        Me.optpy_0.Name = "optpy_0"
        Me.optpy_0.Size = New System.Drawing.Size(88, 19)
        Me.optpy_0.TabIndex = 2
        Me.optpy_0.TabStop = True
        Me.optpy_0.Text = "完全相同"
        Me.optpy_0.UseVisualStyleBackColor = True
        '
        'optpy_1
        '
        Me.optpy_1.AutoSize = True
        Me.optpy_1.Location = New System.Drawing.Point(205, 7)
        Me.optpy_1.Margin = New System.Windows.Forms.Padding(4)
        Me.optpy_1.Name = "optpy_1"
        Me.optpy_1.Size = New System.Drawing.Size(88, 19)
        Me.optpy_1.TabIndex = 1
        Me.optpy_1.TabStop = True
        Me.optpy_1.Text = "模糊查询"
        Me.optpy_1.UseVisualStyleBackColor = True
        '
        'chkpy
        '
        Me.chkpy.AutoSize = True
        Me.chkpy.Location = New System.Drawing.Point(43, 7)
        Me.chkpy.Margin = New System.Windows.Forms.Padding(4)
        Me.chkpy.Name = "chkpy"
        Me.chkpy.Size = New System.Drawing.Size(134, 19)
        Me.chkpy.TabIndex = 0
        Me.chkpy.Text = "名称拼音首字母"
        Me.chkpy.UseVisualStyleBackColor = True
        '
        'BtnOk
        '
        Me.BtnOk.AutoSize = True
        Me.BtnOk.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnOk.Location = New System.Drawing.Point(6, 6)
        Me.BtnOk.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(100, 38)
        Me.BtnOk.TabIndex = 0
        Me.BtnOk.Text = "&S 保存"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'Btncancel
        '
        Me.Btncancel.AutoSize = True
        Me.Btncancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btncancel.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btncancel.Location = New System.Drawing.Point(106, 6)
        Me.Btncancel.Margin = New System.Windows.Forms.Padding(4)
        Me.Btncancel.Name = "Btncancel"
        Me.Btncancel.Size = New System.Drawing.Size(100, 38)
        Me.Btncancel.TabIndex = 1
        Me.Btncancel.Text = "&X 关闭"
        Me.Btncancel.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.Controls.Add(Me.LBmain)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(797, 62)
        Me.Panel6.TabIndex = 126
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LBmain.Location = New System.Drawing.Point(13, 21)
        Me.LBmain.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(194, 25)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "商品的筛选条件"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Silver
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Controls.Add(Me.Btncancel)
        Me.Panel7.Controls.Add(Me.BtnOk)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(0, 62)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Padding = New System.Windows.Forms.Padding(6)
        Me.Panel7.Size = New System.Drawing.Size(797, 54)
        Me.Panel7.TabIndex = 5
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Label3)
        Me.Panel8.Controls.Add(Me.chkjg_lsj)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(0, 279)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(797, 32)
        Me.Panel8.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(41, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 15)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "使用价格查询"
        '
        'chkjg_lsj
        '
        Me.chkjg_lsj.AutoSize = True
        Me.chkjg_lsj.Location = New System.Drawing.Point(206, 7)
        Me.chkjg_lsj.Margin = New System.Windows.Forms.Padding(4)
        Me.chkjg_lsj.Name = "chkjg_lsj"
        Me.chkjg_lsj.Size = New System.Drawing.Size(74, 19)
        Me.chkjg_lsj.TabIndex = 0
        Me.chkjg_lsj.Text = "零售价"
        Me.chkjg_lsj.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.Silver
        Me.Panel10.Controls.Add(Me.nudFind_Doc_Max_Prompt_Num)
        Me.Panel10.Controls.Add(Me.Label4)
        Me.Panel10.Controls.Add(Me.Label5)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel10.Location = New System.Drawing.Point(0, 311)
        Me.Panel10.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(797, 67)
        Me.Panel10.TabIndex = 7
        '
        'nudFind_Doc_Max_Prompt_Num
        '
        Me.nudFind_Doc_Max_Prompt_Num.Location = New System.Drawing.Point(674, 6)
        Me.nudFind_Doc_Max_Prompt_Num.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudFind_Doc_Max_Prompt_Num.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudFind_Doc_Max_Prompt_Num.Name = "nudFind_Doc_Max_Prompt_Num"
        Me.nudFind_Doc_Max_Prompt_Num.Size = New System.Drawing.Size(72, 25)
        Me.nudFind_Doc_Max_Prompt_Num.TabIndex = 0
        Me.nudFind_Doc_Max_Prompt_Num.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudFind_Doc_Max_Prompt_Num.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(62, 40)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(569, 18)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "注:此设置是为了防止一次性筛选出太多的商品，影响软件操作速度"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(40, 13)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(618, 18)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "当筛选出的商品数超出指定的数量后，软件会进行提醒   提醒的商品数:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'FrmSet_sp_find
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.Btncancel
        Me.ClientSize = New System.Drawing.Size(797, 429)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FrmSet_sp_find"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "商品的筛选条件"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.nudFind_Doc_Max_Prompt_Num, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Chkspbh As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents optspbh_0 As System.Windows.Forms.RadioButton
    Friend WithEvents optspbh_1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents opttxm_0 As System.Windows.Forms.RadioButton
    Friend WithEvents opttxm_1 As System.Windows.Forms.RadioButton
    Friend WithEvents Chktxm As System.Windows.Forms.CheckBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents optname_0 As System.Windows.Forms.RadioButton
    Friend WithEvents optname_1 As System.Windows.Forms.RadioButton
    Friend WithEvents chkname As System.Windows.Forms.CheckBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents optpy_0 As System.Windows.Forms.RadioButton
    Friend WithEvents optpy_1 As System.Windows.Forms.RadioButton
    Friend WithEvents chkpy As System.Windows.Forms.CheckBox
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents Btncancel As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents chkjg_lsj As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudFind_Doc_Max_Prompt_Num As System.Windows.Forms.NumericUpDown
End Class
