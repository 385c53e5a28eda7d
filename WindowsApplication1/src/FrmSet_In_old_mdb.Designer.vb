<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSet_In_old_mdb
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
        Me.btnclose = New System.Windows.Forms.Button()
        Me.btnStartIn = New System.Windows.Forms.Button()
        Me.BtnSelectFile = New System.Windows.Forms.Button()
        Me.Btntestmdb = New System.Windows.Forms.Button()
        Me.TxtDbPath = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.optmdb = New System.Windows.Forms.RadioButton()
        Me.Btntestsql = New System.Windows.Forms.Button()
        Me.TxtSQLPassword = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtSQLUsername = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtSQLDBname = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtSQLServerName = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.optsql = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.BtnCls_All_Data = New System.Windows.Forms.Button()
        Me.BtnBak = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chkhyjfje = New System.Windows.Forms.CheckBox()
        Me.chkkhje = New System.Windows.Forms.CheckBox()
        Me.chkgysje = New System.Windows.Forms.CheckBox()
        Me.chkKcsl = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnclose
        '
        Me.btnclose.AutoSize = True
        Me.btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnclose.Location = New System.Drawing.Point(138, 483)
        Me.btnclose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(100, 38)
        Me.btnclose.TabIndex = 12
        Me.btnclose.Text = "&X 退出"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'btnStartIn
        '
        Me.btnStartIn.AutoSize = True
        Me.btnStartIn.Location = New System.Drawing.Point(38, 483)
        Me.btnStartIn.Margin = New System.Windows.Forms.Padding(4)
        Me.btnStartIn.Name = "btnStartIn"
        Me.btnStartIn.Size = New System.Drawing.Size(100, 38)
        Me.btnStartIn.TabIndex = 11
        Me.btnStartIn.Text = "&I 开始导入"
        Me.btnStartIn.UseVisualStyleBackColor = True
        '
        'BtnSelectFile
        '
        Me.BtnSelectFile.Image = My.Resources.Resources.文件夹
        Me.BtnSelectFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelectFile.Location = New System.Drawing.Point(554, 174)
        Me.BtnSelectFile.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSelectFile.Name = "BtnSelectFile"
        Me.BtnSelectFile.Size = New System.Drawing.Size(87, 28)
        Me.BtnSelectFile.TabIndex = 3
        Me.BtnSelectFile.Text = "   &O选择"
        Me.BtnSelectFile.UseVisualStyleBackColor = True
        '
        'Btntestmdb
        '
        Me.Btntestmdb.Location = New System.Drawing.Point(649, 173)
        Me.Btntestmdb.Margin = New System.Windows.Forms.Padding(4)
        Me.Btntestmdb.Name = "Btntestmdb"
        Me.Btntestmdb.Size = New System.Drawing.Size(105, 28)
        Me.Btntestmdb.TabIndex = 4
        Me.Btntestmdb.Text = "&T 测试打开"
        Me.Btntestmdb.UseVisualStyleBackColor = True
        '
        'TxtDbPath
        '
        Me.TxtDbPath.Location = New System.Drawing.Point(59, 177)
        Me.TxtDbPath.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtDbPath.Name = "TxtDbPath"
        Me.TxtDbPath.Size = New System.Drawing.Size(487, 25)
        Me.TxtDbPath.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 118)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(271, 19)
        Me.Label1.TabIndex = 115
        Me.Label1.Text = "2、选择要导入的旧版数据库:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.LBmain)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(786, 44)
        Me.Panel1.TabIndex = 117
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(13, 12)
        Me.LBmain.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(168, 25)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "导入旧版数据"
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv.Location = New System.Drawing.Point(20, 0)
        Me.dgv.Name = "dgv"
        Me.dgv.RowTemplate.Height = 27
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.Size = New System.Drawing.Size(746, 218)
        Me.dgv.TabIndex = 13
        '
        'optmdb
        '
        Me.optmdb.AutoSize = True
        Me.optmdb.Checked = True
        Me.optmdb.Location = New System.Drawing.Point(38, 151)
        Me.optmdb.Name = "optmdb"
        Me.optmdb.Size = New System.Drawing.Size(399, 19)
        Me.optmdb.TabIndex = 2
        Me.optmdb.TabStop = True
        Me.optmdb.Text = "数据库文件名是 wjjxc.mdb  或是备份文件 wjjxc.bak"
        Me.optmdb.UseVisualStyleBackColor = True
        '
        'Btntestsql
        '
        Me.Btntestsql.Location = New System.Drawing.Point(649, 258)
        Me.Btntestsql.Margin = New System.Windows.Forms.Padding(4)
        Me.Btntestsql.Name = "Btntestsql"
        Me.Btntestsql.Size = New System.Drawing.Size(105, 38)
        Me.Btntestsql.TabIndex = 10
        Me.Btntestsql.Text = "测试连接"
        Me.Btntestsql.UseVisualStyleBackColor = True
        '
        'TxtSQLPassword
        '
        Me.TxtSQLPassword.Location = New System.Drawing.Point(448, 271)
        Me.TxtSQLPassword.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtSQLPassword.Name = "TxtSQLPassword"
        Me.TxtSQLPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtSQLPassword.Size = New System.Drawing.Size(167, 25)
        Me.TxtSQLPassword.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(352, 281)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 15)
        Me.Label4.TabIndex = 127
        Me.Label4.Text = "用户密码:"
        '
        'TxtSQLUsername
        '
        Me.TxtSQLUsername.Location = New System.Drawing.Point(448, 238)
        Me.TxtSQLUsername.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtSQLUsername.Name = "TxtSQLUsername"
        Me.TxtSQLUsername.Size = New System.Drawing.Size(167, 25)
        Me.TxtSQLUsername.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(354, 248)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 15)
        Me.Label3.TabIndex = 126
        Me.Label3.Text = "登录用户:"
        '
        'TxtSQLDBname
        '
        Me.TxtSQLDBname.Location = New System.Drawing.Point(161, 271)
        Me.TxtSQLDBname.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtSQLDBname.Name = "TxtSQLDBname"
        Me.TxtSQLDBname.Size = New System.Drawing.Size(167, 25)
        Me.TxtSQLDBname.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(56, 281)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 15)
        Me.Label2.TabIndex = 125
        Me.Label2.Text = "数据库名称:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtSQLServerName
        '
        Me.TxtSQLServerName.Location = New System.Drawing.Point(161, 238)
        Me.TxtSQLServerName.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtSQLServerName.Name = "TxtSQLServerName"
        Me.TxtSQLServerName.Size = New System.Drawing.Size(167, 25)
        Me.TxtSQLServerName.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(56, 248)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 15)
        Me.Label5.TabIndex = 124
        Me.Label5.Text = "服务器地址:"
        '
        'optsql
        '
        Me.optsql.AutoSize = True
        Me.optsql.Location = New System.Drawing.Point(38, 214)
        Me.optsql.Name = "optsql"
        Me.optsql.Size = New System.Drawing.Size(97, 19)
        Me.optsql.TabIndex = 5
        Me.optsql.TabStop = True
        Me.optsql.Text = "SQL数据库"
        Me.optsql.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 25)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(400, 19)
        Me.Label6.TabIndex = 128
        Me.Label6.Text = "1、导入前要先清空当前软件里的所有的数据"
        '
        'BtnCls_All_Data
        '
        Me.BtnCls_All_Data.AutoSize = True
        Me.BtnCls_All_Data.Location = New System.Drawing.Point(248, 57)
        Me.BtnCls_All_Data.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCls_All_Data.Name = "BtnCls_All_Data"
        Me.BtnCls_All_Data.Size = New System.Drawing.Size(174, 38)
        Me.BtnCls_All_Data.TabIndex = 1
        Me.BtnCls_All_Data.Text = "清空所有数据"
        Me.BtnCls_All_Data.UseVisualStyleBackColor = True
        '
        'BtnBak
        '
        Me.BtnBak.AutoSize = True
        Me.BtnBak.Location = New System.Drawing.Point(47, 57)
        Me.BtnBak.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBak.Name = "BtnBak"
        Me.BtnBak.Size = New System.Drawing.Size(191, 38)
        Me.BtnBak.TabIndex = 0
        Me.BtnBak.Text = "建议清空前先备份数据"
        Me.BtnBak.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 452)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 19)
        Me.Label7.TabIndex = 131
        Me.Label7.Text = "4、开始导入"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.chkhyjfje)
        Me.Panel2.Controls.Add(Me.chkkhje)
        Me.Panel2.Controls.Add(Me.chkgysje)
        Me.Panel2.Controls.Add(Me.chkKcsl)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.btnclose)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.btnStartIn)
        Me.Panel2.Controls.Add(Me.BtnBak)
        Me.Panel2.Controls.Add(Me.BtnCls_All_Data)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.optsql)
        Me.Panel2.Controls.Add(Me.Btntestsql)
        Me.Panel2.Controls.Add(Me.TxtSQLPassword)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.TxtSQLUsername)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.TxtSQLDBname)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.TxtSQLServerName)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.optmdb)
        Me.Panel2.Controls.Add(Me.BtnSelectFile)
        Me.Panel2.Controls.Add(Me.Btntestmdb)
        Me.Panel2.Controls.Add(Me.TxtDbPath)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 44)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(786, 528)
        Me.Panel2.TabIndex = 132
        '
        'chkhyjfje
        '
        Me.chkhyjfje.AutoSize = True
        Me.chkhyjfje.Checked = True
        Me.chkhyjfje.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkhyjfje.Location = New System.Drawing.Point(258, 386)
        Me.chkhyjfje.Name = "chkhyjfje"
        Me.chkhyjfje.Size = New System.Drawing.Size(209, 19)
        Me.chkhyjfje.TabIndex = 138
        Me.chkhyjfje.Text = "导入会员的积分与卡内余额"
        Me.chkhyjfje.UseVisualStyleBackColor = True
        '
        'chkkhje
        '
        Me.chkkhje.AutoSize = True
        Me.chkkhje.Checked = True
        Me.chkkhje.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkkhje.Location = New System.Drawing.Point(258, 413)
        Me.chkkhje.Name = "chkkhje"
        Me.chkkhje.Size = New System.Drawing.Size(164, 19)
        Me.chkkhje.TabIndex = 137
        Me.chkkhje.Text = "导入客户的应收金额"
        Me.chkkhje.UseVisualStyleBackColor = True
        '
        'chkgysje
        '
        Me.chkgysje.AutoSize = True
        Me.chkgysje.Checked = True
        Me.chkgysje.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkgysje.Location = New System.Drawing.Point(38, 413)
        Me.chkgysje.Name = "chkgysje"
        Me.chkgysje.Size = New System.Drawing.Size(179, 19)
        Me.chkgysje.TabIndex = 136
        Me.chkgysje.Text = "导入供应商的应付金额"
        Me.chkgysje.UseVisualStyleBackColor = True
        '
        'chkKcsl
        '
        Me.chkKcsl.AutoSize = True
        Me.chkKcsl.Checked = True
        Me.chkKcsl.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKcsl.Location = New System.Drawing.Point(38, 386)
        Me.chkKcsl.Name = "chkKcsl"
        Me.chkKcsl.Size = New System.Drawing.Size(149, 19)
        Me.chkKcsl.TabIndex = 135
        Me.chkKcsl.Text = "导入商品库存数量"
        Me.chkKcsl.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(35, 359)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(662, 15)
        Me.Label9.TabIndex = 134
        Me.Label9.Text = "仅导入商品信息、客户信息、供应商信息、会员信息,业务单据不会导入(如批发\零售\进货等单据)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 320)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 19)
        Me.Label8.TabIndex = 132
        Me.Label8.Text = "导入说明:"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.dgv)
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 572)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(786, 218)
        Me.Panel3.TabIndex = 133
        '
        'Panel5
        '
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel5.Location = New System.Drawing.Point(766, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(20, 218)
        Me.Panel5.TabIndex = 15
        '
        'Panel4
        '
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(20, 218)
        Me.Panel4.TabIndex = 14
        '
        'FrmSet_In_old_mdb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnclose
        Me.ClientSize = New System.Drawing.Size(786, 790)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmSet_In_old_mdb"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "导入旧版数据"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents BtnSelectFile As System.Windows.Forms.Button
    Friend WithEvents Btntestmdb As System.Windows.Forms.Button
    Friend WithEvents TxtDbPath As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents btnStartIn As System.Windows.Forms.Button
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents optmdb As System.Windows.Forms.RadioButton
    Friend WithEvents Btntestsql As System.Windows.Forms.Button
    Friend WithEvents TxtSQLPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtSQLUsername As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtSQLDBname As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtSQLServerName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents optsql As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents BtnCls_All_Data As System.Windows.Forms.Button
    Friend WithEvents BtnBak As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkhyjfje As System.Windows.Forms.CheckBox
    Friend WithEvents chkkhje As System.Windows.Forms.CheckBox
    Friend WithEvents chkgysje As System.Windows.Forms.CheckBox
    Friend WithEvents chkKcsl As System.Windows.Forms.CheckBox
End Class
