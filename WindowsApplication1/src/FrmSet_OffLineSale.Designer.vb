<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSet_OffLineSale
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
        Me.Btnsave = New System.Windows.Forms.Button
        Me.LBmain = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.chkOffLineSale_Use = New System.Windows.Forms.CheckBox
        Me.chkOffLineSale_Must = New System.Windows.Forms.CheckBox
        Me.ChkOffLineSale_Upload_Mode_ExitSystem = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.ChkOffLineSale_Upload_Mode_Sleep = New System.Windows.Forms.CheckBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.NUDOffLineSale_Upload_Mode_Sleep_Time = New System.Windows.Forms.NumericUpDown
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.chkOffLineSale_Down_LinkState = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.OptOffLineSale_Down_No = New System.Windows.Forms.RadioButton
        Me.OptOffLineSale_Down_Date = New System.Windows.Forms.RadioButton
        Me.OptOffLineSale_Down_EnterSoft = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.NUDOffLineSale_Upload_Mode_Sleep_Time, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btnsave
        '
        Me.Btnsave.AutoSize = True
        Me.Btnsave.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnsave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnsave.Location = New System.Drawing.Point(6, 6)
        Me.Btnsave.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnsave.Name = "Btnsave"
        Me.Btnsave.Size = New System.Drawing.Size(100, 38)
        Me.Btnsave.TabIndex = 0
        Me.Btnsave.Text = "&S 保存"
        Me.Btnsave.UseVisualStyleBackColor = True
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LBmain.Location = New System.Drawing.Point(13, 21)
        Me.LBmain.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(416, 25)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "设置断网销售(每台电脑独立设置）"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(62, 595)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(528, 15)
        Me.Label16.TabIndex = 156
        Me.Label16.Text = "2、在【系统设置】--【单据编号】--【零售单】的【中间】值选择""机器编号"""
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Silver
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.Panel2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 62)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1230, 54)
        Me.Panel3.TabIndex = 6
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Btnsave)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(6)
        Me.Panel2.Size = New System.Drawing.Size(698, 50)
        Me.Panel2.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.LBmain)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1230, 62)
        Me.Panel5.TabIndex = 150
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(62, 730)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(345, 15)
        Me.Label5.TabIndex = 151
        Me.Label5.Text = "2、在没有结束期初建帐前不可以启用断网销售功能"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(62, 793)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(675, 15)
        Me.Label15.TabIndex = 155
        Me.Label15.Text = "5、会员只可以用来产生积分，使用积分（积分换购）、读取会员价，不可以进行卡内充值、扣款消费"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(62, 772)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(331, 15)
        Me.Label12.TabIndex = 154
        Me.Label12.Text = "4、在前台零售右上角可以看到""断网销售""红色字"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(62, 751)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(360, 15)
        Me.Label13.TabIndex = 152
        Me.Label13.Text = "3、以断网销售模式登录软件后，只可以使用零售功能"
        '
        'chkOffLineSale_Use
        '
        Me.chkOffLineSale_Use.AutoSize = True
        Me.chkOffLineSale_Use.Location = New System.Drawing.Point(41, 144)
        Me.chkOffLineSale_Use.Name = "chkOffLineSale_Use"
        Me.chkOffLineSale_Use.Size = New System.Drawing.Size(149, 19)
        Me.chkOffLineSale_Use.TabIndex = 0
        Me.chkOffLineSale_Use.Text = "启用断网销售功能"
        Me.chkOffLineSale_Use.UseVisualStyleBackColor = True
        '
        'chkOffLineSale_Must
        '
        Me.chkOffLineSale_Must.AutoSize = True
        Me.chkOffLineSale_Must.Location = New System.Drawing.Point(65, 173)
        Me.chkOffLineSale_Must.Name = "chkOffLineSale_Must"
        Me.chkOffLineSale_Must.Size = New System.Drawing.Size(509, 19)
        Me.chkOffLineSale_Must.TabIndex = 1
        Me.chkOffLineSale_Must.Text = "强制使用断网模式（不任是否可以连到主机，都使用断网模式进行销售）"
        Me.chkOffLineSale_Must.UseVisualStyleBackColor = True
        '
        'ChkOffLineSale_Upload_Mode_ExitSystem
        '
        Me.ChkOffLineSale_Upload_Mode_ExitSystem.AutoSize = True
        Me.ChkOffLineSale_Upload_Mode_ExitSystem.Location = New System.Drawing.Point(80, 451)
        Me.ChkOffLineSale_Upload_Mode_ExitSystem.Name = "ChkOffLineSale_Upload_Mode_ExitSystem"
        Me.ChkOffLineSale_Upload_Mode_ExitSystem.Size = New System.Drawing.Size(314, 19)
        Me.ChkOffLineSale_Upload_Mode_ExitSystem.TabIndex = 3
        Me.ChkOffLineSale_Upload_Mode_ExitSystem.Text = "在每次软件退出时，自动将单据上传到主机"
        Me.ChkOffLineSale_Upload_Mode_ExitSystem.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(62, 814)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(466, 15)
        Me.Label8.TabIndex = 166
        Me.Label8.Text = "6、交易结算:会员欠款消费、会员找零、以会员卡方式结算 都不允许"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(62, 709)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(623, 15)
        Me.Label9.TabIndex = 167
        Me.Label9.Text = "1、如果主数据库文件已经是指向本机路径了，就不能再用断网销售功能了(不会有断网情况）"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(62, 425)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(105, 15)
        Me.Label11.TabIndex = 169
        Me.Label11.Text = "上传业务单据:"
        '
        'ChkOffLineSale_Upload_Mode_Sleep
        '
        Me.ChkOffLineSale_Upload_Mode_Sleep.AutoSize = True
        Me.ChkOffLineSale_Upload_Mode_Sleep.Location = New System.Drawing.Point(758, 472)
        Me.ChkOffLineSale_Upload_Mode_Sleep.Name = "ChkOffLineSale_Upload_Mode_Sleep"
        Me.ChkOffLineSale_Upload_Mode_Sleep.Size = New System.Drawing.Size(472, 19)
        Me.ChkOffLineSale_Upload_Mode_Sleep.TabIndex = 4
        Me.ChkOffLineSale_Upload_Mode_Sleep.Text = "每间隔一段时间自动上传单据,软件会将间隔时间前的单据全部上传"
        Me.ChkOffLineSale_Upload_Mode_Sleep.UseVisualStyleBackColor = True
        Me.ChkOffLineSale_Upload_Mode_Sleep.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(778, 503)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(135, 15)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "间隔时间（分钟）:"
        Me.Label14.Visible = False
        '
        'NUDOffLineSale_Upload_Mode_Sleep_Time
        '
        Me.NUDOffLineSale_Upload_Mode_Sleep_Time.Location = New System.Drawing.Point(912, 494)
        Me.NUDOffLineSale_Upload_Mode_Sleep_Time.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUDOffLineSale_Upload_Mode_Sleep_Time.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUDOffLineSale_Upload_Mode_Sleep_Time.Name = "NUDOffLineSale_Upload_Mode_Sleep_Time"
        Me.NUDOffLineSale_Upload_Mode_Sleep_Time.Size = New System.Drawing.Size(63, 25)
        Me.NUDOffLineSale_Upload_Mode_Sleep_Time.TabIndex = 5
        Me.NUDOffLineSale_Upload_Mode_Sleep_Time.Value = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NUDOffLineSale_Upload_Mode_Sleep_Time.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label17.Location = New System.Drawing.Point(38, 690)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(48, 15)
        Me.Label17.TabIndex = 173
        Me.Label17.Text = "说明:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(62, 839)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(579, 15)
        Me.Label18.TabIndex = 174
        Me.Label18.Text = "7、断网收银电脑的""机器编号"",要求不可以与其它收银电脑相同，否则会引起重复单号"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(77, 483)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(504, 15)
        Me.Label1.TabIndex = 175
        Me.Label1.Text = "也可以在【前台零售】窗口--【功能列表】--点击【上传断网单据到主机】"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(62, 573)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(503, 15)
        Me.Label2.TabIndex = 176
        Me.Label2.Text = "1、在菜单【基础资料维护】-【公司信息】里定义所有的收银电脑机器编号"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(62, 209)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 15)
        Me.Label3.TabIndex = 177
        Me.Label3.Text = "从主机下载更新信息:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.chkOffLineSale_Down_LinkState)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.OptOffLineSale_Down_No)
        Me.Panel1.Controls.Add(Me.OptOffLineSale_Down_Date)
        Me.Panel1.Controls.Add(Me.OptOffLineSale_Down_EnterSoft)
        Me.Panel1.Location = New System.Drawing.Point(59, 228)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(861, 178)
        Me.Panel1.TabIndex = 2
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(24, 155)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(795, 15)
        Me.Label20.TabIndex = 11
        Me.Label20.Text = "注:打勾后，能及时下载资料到门店电脑，当发生突然断网时，软件会转为断网销售，可以读取到最新资料进行断网销售"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(24, 134)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(390, 15)
        Me.Label21.TabIndex = 10
        Me.Label21.Text = "注:不打勾，则只会在断网销售情况下从主机下载更新信息"
        '
        'chkOffLineSale_Down_LinkState
        '
        Me.chkOffLineSale_Down_LinkState.AutoSize = True
        Me.chkOffLineSale_Down_LinkState.Location = New System.Drawing.Point(6, 112)
        Me.chkOffLineSale_Down_LinkState.Name = "chkOffLineSale_Down_LinkState"
        Me.chkOffLineSale_Down_LinkState.Size = New System.Drawing.Size(314, 19)
        Me.chkOffLineSale_Down_LinkState.TabIndex = 9
        Me.chkOffLineSale_Down_LinkState.Text = "要求在连机销售时也会从主机下载更新信息"
        Me.chkOffLineSale_Down_LinkState.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(18, 83)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(504, 15)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "也可以在【前台零售】窗口--【功能列表】--点击【从主机下载断网资料】"
        '
        'OptOffLineSale_Down_No
        '
        Me.OptOffLineSale_Down_No.AutoSize = True
        Me.OptOffLineSale_Down_No.Location = New System.Drawing.Point(21, 54)
        Me.OptOffLineSale_Down_No.Name = "OptOffLineSale_Down_No"
        Me.OptOffLineSale_Down_No.Size = New System.Drawing.Size(73, 19)
        Me.OptOffLineSale_Down_No.TabIndex = 2
        Me.OptOffLineSale_Down_No.TabStop = True
        Me.OptOffLineSale_Down_No.Text = "不下载"
        Me.OptOffLineSale_Down_No.UseVisualStyleBackColor = True
        '
        'OptOffLineSale_Down_Date
        '
        Me.OptOffLineSale_Down_Date.AutoSize = True
        Me.OptOffLineSale_Down_Date.Location = New System.Drawing.Point(21, 28)
        Me.OptOffLineSale_Down_Date.Name = "OptOffLineSale_Down_Date"
        Me.OptOffLineSale_Down_Date.Size = New System.Drawing.Size(133, 19)
        Me.OptOffLineSale_Down_Date.TabIndex = 1
        Me.OptOffLineSale_Down_Date.TabStop = True
        Me.OptOffLineSale_Down_Date.Text = "每天只下载一次"
        Me.OptOffLineSale_Down_Date.UseVisualStyleBackColor = True
        '
        'OptOffLineSale_Down_EnterSoft
        '
        Me.OptOffLineSale_Down_EnterSoft.AutoSize = True
        Me.OptOffLineSale_Down_EnterSoft.Location = New System.Drawing.Point(21, 3)
        Me.OptOffLineSale_Down_EnterSoft.Name = "OptOffLineSale_Down_EnterSoft"
        Me.OptOffLineSale_Down_EnterSoft.Size = New System.Drawing.Size(328, 19)
        Me.OptOffLineSale_Down_EnterSoft.TabIndex = 0
        Me.OptOffLineSale_Down_EnterSoft.TabStop = True
        Me.OptOffLineSale_Down_EnterSoft.Text = "在每次软件打开时，自动从主机下载更新信息"
        Me.OptOffLineSale_Down_EnterSoft.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(38, 550)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(610, 15)
        Me.Label4.TabIndex = 178
        Me.Label4.Text = "启用断网前需要先连机到主机，做好以下设置:(可以任何一台连网电脑的软件上操作)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(62, 654)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(458, 15)
        Me.Label6.TabIndex = 179
        Me.Label6.Text = "1、在菜单【基础资料维护】-【公司信息】窗口选择本机的机器编号"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(38, 629)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(754, 15)
        Me.Label7.TabIndex = 180
        Me.Label7.Text = "分机软件安装好后，首次需要先连接到主机，进行以下设置，才可以启用断网:(每台分机都需要独立操作)"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label19.Location = New System.Drawing.Point(758, 454)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(314, 15)
        Me.Label19.TabIndex = 181
        Me.Label19.Text = "暂不启用此项功能,读read_gsxx里置为0了"
        Me.Label19.Visible = False
        '
        'FrmSet_OffLineSale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(943, 959)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.NUDOffLineSale_Upload_Mode_Sleep_Time)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.ChkOffLineSale_Upload_Mode_Sleep)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ChkOffLineSale_Upload_Mode_ExitSystem)
        Me.Controls.Add(Me.chkOffLineSale_Must)
        Me.Controls.Add(Me.chkOffLineSale_Use)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FrmSet_OffLineSale"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "设置断网销售"
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.NUDOffLineSale_Upload_Mode_Sleep_Time, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Btnsave As System.Windows.Forms.Button
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkOffLineSale_Use As System.Windows.Forms.CheckBox
    Friend WithEvents chkOffLineSale_Must As System.Windows.Forms.CheckBox
    Friend WithEvents ChkOffLineSale_Upload_Mode_ExitSystem As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ChkOffLineSale_Upload_Mode_Sleep As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents NUDOffLineSale_Upload_Mode_Sleep_Time As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents OptOffLineSale_Down_Date As System.Windows.Forms.RadioButton
    Friend WithEvents OptOffLineSale_Down_EnterSoft As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents OptOffLineSale_Down_No As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents chkOffLineSale_Down_LinkState As System.Windows.Forms.CheckBox
End Class
