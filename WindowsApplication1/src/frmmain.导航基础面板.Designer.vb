Partial Class frmmain
    Inherits System.Windows.Forms.Form

    'WARNING: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmmain))
        Me.结束期初ToolStripMenuItem.Size = New System.Drawing.Size(288, 24)
        Me.结束期初ToolStripMenuItem.Text = "结束期初"
        '
        '系统日志ToolStripMenuItem
        '
        Me.系统日志ToolStripMenuItem.Name = "系统日志ToolStripMenuItem"
        Me.系统日志ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.系统日志ToolStripMenuItem.Text = "系统日志"
        '
        '检查更新ToolStripMenuItem
        '
        Me.检查更新ToolStripMenuItem.Name = "检查更新ToolStripMenuItem"
        Me.检查更新ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.检查更新ToolStripMenuItem.Text = "软件升级"
        '
        '使用帮助ToolStripMenuItem
        '
        Me.使用帮助ToolStripMenuItem.Name = "使用帮助ToolStripMenuItem"
        Me.使用帮助ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.使用帮助ToolStripMenuItem.Text = "使用帮助"
        '
        '关于系统ToolStripMenuItem
        '
        Me.关于系统ToolStripMenuItem.Name = "关于系统ToolStripMenuItem"
        Me.关于系统ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.关于系统ToolStripMenuItem.Text = "关于系统"
        '
        '退出系统ToolStripMenuItem
        '
        Me.退出系统ToolStripMenuItem.Name = "退出系统ToolStripMenuItem"
        Me.退出系统ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.退出系统ToolStripMenuItem.Text = "退出系统"
        '
        'Pan_Left
        '
        Me.Pan_Left.BackgroundImage = CType(resources.GetObject("Pan_Left.BackgroundImage"), System.Drawing.Image)
        Me.Pan_Left.Controls.Add(Me.UcLeft_Exit)
        Me.Pan_Left.Controls.Add(Me.Panel18)
        Me.Pan_Left.Controls.Add(Me.UcLeft_Sys)
        Me.Pan_Left.Controls.Add(Me.Panel19)
        Me.Pan_Left.Controls.Add(Me.UcLeft_kcgl)
        Me.Pan_Left.Controls.Add(Me.Panel26)
        Me.Pan_Left.Controls.Add(Me.UcLeft_Srzc)
        Me.Pan_Left.Controls.Add(Me.Panel16)
        Me.Pan_Left.Controls.Add(Me.UcLeft_Cgjh)
        Me.Pan_Left.Controls.Add(Me.Panel17)
        Me.Pan_Left.Controls.Add(Me.UcLeft_Sale)
        Me.Pan_Left.Controls.Add(Me.Panel43)
        Me.Pan_Left.Controls.Add(Me.UCLeft_base)
        Me.Pan_Left.Controls.Add(Me.Panel46)
        Me.Pan_Left.Controls.Add(Me.Panel5)
        Me.Pan_Left.Controls.Add(Me.lbhttp)
        Me.Pan_Left.Controls.Add(Me.lbgstel)
        Me.Pan_Left.Controls.Add(Me.lbver)
        Me.Pan_Left.Controls.Add(Me.lbreginfo)
        Me.Pan_Left.Dock = System.Windows.Forms.DockStyle.Left
        Me.Pan_Left.Location = New System.Drawing.Point(0, 96)
        Me.Pan_Left.Margin = New System.Windows.Forms.Padding(0)
        Me.Pan_Left.Name = "Pan_Left"
        Me.Pan_Left.Size = New System.Drawing.Size(185, 618)
        Me.Pan_Left.TabIndex = 3
        '
        'UcLeft_Exit
        '
        Me.UcLeft_Exit.BackColor = System.Drawing.Color.Transparent
        Me.UcLeft_Exit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UcLeft_Exit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UcLeft_Exit.Dock = System.Windows.Forms.DockStyle.Top
        Me.UcLeft_Exit.FlatAppearance.BorderSize = 0
        Me.UcLeft_Exit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UcLeft_Exit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UcLeft_Exit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UcLeft_Exit.Image = CType(resources.GetObject("UcLeft_Exit.Image"), System.Drawing.Image)
        Me.UcLeft_Exit.Location = New System.Drawing.Point(0, 311)
        Me.UcLeft_Exit.Name = "UcLeft_Exit"
        Me.UcLeft_Exit.Size = New System.Drawing.Size(185, 44)
        Me.UcLeft_Exit.TabIndex = 97
        Me.UcLeft_Exit.UseVisualStyleBackColor = False
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.Transparent
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel18.Location = New System.Drawing.Point(0, 306)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(185, 5)
        Me.Panel18.TabIndex = 96
        '
        'UcLeft_Sys
        '
        Me.UcLeft_Sys.BackColor = System.Drawing.Color.Transparent
        Me.UcLeft_Sys.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UcLeft_Sys.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UcLeft_Sys.Dock = System.Windows.Forms.DockStyle.Top
        Me.UcLeft_Sys.FlatAppearance.BorderSize = 0
        Me.UcLeft_Sys.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UcLeft_Sys.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UcLeft_Sys.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UcLeft_Sys.Image = CType(resources.GetObject("UcLeft_Sys.Image"), System.Drawing.Image)
        Me.UcLeft_Sys.Location = New System.Drawing.Point(0, 262)
        Me.UcLeft_Sys.Name = "UcLeft_Sys"
        Me.UcLeft_Sys.Size = New System.Drawing.Size(185, 44)
        Me.UcLeft_Sys.TabIndex = 95
        Me.UcLeft_Sys.UseVisualStyleBackColor = False
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.Transparent
        Me.Panel19.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel19.Location = New System.Drawing.Point(0, 257)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(185, 5)
        Me.Panel19.TabIndex = 94
        '
        'UcLeft_kcgl
        '
        Me.UcLeft_kcgl.BackColor = System.Drawing.Color.Transparent
        Me.UcLeft_kcgl.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UcLeft_kcgl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UcLeft_kcgl.Dock = System.Windows.Forms.DockStyle.Top
        Me.UcLeft_kcgl.FlatAppearance.BorderSize = 0
        Me.UcLeft_kcgl.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UcLeft_kcgl.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UcLeft_kcgl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UcLeft_kcgl.Image = CType(resources.GetObject("UcLeft_kcgl.Image"), System.Drawing.Image)
        Me.UcLeft_kcgl.Location = New System.Drawing.Point(0, 213)
        Me.UcLeft_kcgl.Name = "UcLeft_kcgl"
        Me.UcLeft_kcgl.Size = New System.Drawing.Size(185, 44)
        Me.UcLeft_kcgl.TabIndex = 93
        Me.UcLeft_kcgl.UseVisualStyleBackColor = False
        '
        'Panel26
        '
        Me.Panel26.BackColor = System.Drawing.Color.Transparent
        Me.Panel26.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel26.Location = New System.Drawing.Point(0, 208)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(185, 5)
        Me.Panel26.TabIndex = 92
        '
        'UcLeft_Srzc
        '
        Me.UcLeft_Srzc.BackColor = System.Drawing.Color.Transparent
        Me.UcLeft_Srzc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UcLeft_Srzc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UcLeft_Srzc.Dock = System.Windows.Forms.DockStyle.Top
        Me.UcLeft_Srzc.FlatAppearance.BorderSize = 0
        Me.UcLeft_Srzc.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UcLeft_Srzc.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UcLeft_Srzc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UcLeft_Srzc.Image = CType(resources.GetObject("UcLeft_Srzc.Image"), System.Drawing.Image)
        Me.UcLeft_Srzc.Location = New System.Drawing.Point(0, 164)
        Me.UcLeft_Srzc.Name = "UcLeft_Srzc"
        Me.UcLeft_Srzc.Size = New System.Drawing.Size(185, 44)
        Me.UcLeft_Srzc.TabIndex = 91
        Me.UcLeft_Srzc.UseVisualStyleBackColor = False
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.Color.Transparent
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel16.Location = New System.Drawing.Point(0, 159)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(185, 5)
        Me.Panel16.TabIndex = 90
        '
        'UcLeft_Cgjh
        '
        Me.UcLeft_Cgjh.BackColor = System.Drawing.Color.Transparent
        Me.UcLeft_Cgjh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UcLeft_Cgjh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UcLeft_Cgjh.Dock = System.Windows.Forms.DockStyle.Top
        Me.UcLeft_Cgjh.FlatAppearance.BorderSize = 0
        Me.UcLeft_Cgjh.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UcLeft_Cgjh.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UcLeft_Cgjh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UcLeft_Cgjh.Image = CType(resources.GetObject("UcLeft_Cgjh.Image"), System.Drawing.Image)
        Me.UcLeft_Cgjh.Location = New System.Drawing.Point(0, 115)
        Me.UcLeft_Cgjh.Name = "UcLeft_Cgjh"
        Me.UcLeft_Cgjh.Size = New System.Drawing.Size(185, 44)
        Me.UcLeft_Cgjh.TabIndex = 89
        Me.UcLeft_Cgjh.UseVisualStyleBackColor = False
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.Color.Transparent
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel17.Location = New System.Drawing.Point(0, 110)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(185, 5)
        Me.Panel17.TabIndex = 88
        '
        'UcLeft_Sale
        '
        Me.UcLeft_Sale.BackColor = System.Drawing.Color.Transparent
        Me.UcLeft_Sale.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UcLeft_Sale.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UcLeft_Sale.Dock = System.Windows.Forms.DockStyle.Top
        Me.UcLeft_Sale.FlatAppearance.BorderSize = 0
        Me.UcLeft_Sale.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UcLeft_Sale.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UcLeft_Sale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UcLeft_Sale.Image = CType(resources.GetObject("UcLeft_Sale.Image"), System.Drawing.Image)
        Me.UcLeft_Sale.Location = New System.Drawing.Point(0, 66)
        Me.UcLeft_Sale.Name = "UcLeft_Sale"
        Me.UcLeft_Sale.Size = New System.Drawing.Size(185, 44)
        Me.UcLeft_Sale.TabIndex = 87
        Me.UcLeft_Sale.UseVisualStyleBackColor = False
        '
        'Panel43
        '
        Me.Panel43.BackColor = System.Drawing.Color.Transparent
        Me.Panel43.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel43.Location = New System.Drawing.Point(0, 61)
        Me.Panel43.Name = "Panel43"
        Me.Panel43.Size = New System.Drawing.Size(185, 5)
        Me.Panel43.TabIndex = 86
        '
        'UCLeft_base
        '
        Me.UCLeft_base.BackColor = System.Drawing.Color.Transparent
        Me.UCLeft_base.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UCLeft_base.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UCLeft_base.Dock = System.Windows.Forms.DockStyle.Top
        Me.UCLeft_base.FlatAppearance.BorderSize = 0
        Me.UCLeft_base.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UCLeft_base.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UCLeft_base.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UCLeft_base.Image = CType(resources.GetObject("UCLeft_base.Image"), System.Drawing.Image)
        Me.UCLeft_base.Location = New System.Drawing.Point(0, 17)
        Me.UCLeft_base.Name = "UCLeft_base"
        Me.UCLeft_base.Size = New System.Drawing.Size(185, 44)
        Me.UCLeft_base.TabIndex = 85
        Me.UCLeft_base.UseVisualStyleBackColor = False
        '
        'Panel46
        '
        Me.Panel46.BackColor = System.Drawing.Color.Transparent
        Me.Panel46.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel46.Location = New System.Drawing.Point(0, 12)
        Me.Panel46.Name = "Panel46"
        Me.Panel46.Size = New System.Drawing.Size(185, 5)
        Me.Panel46.TabIndex = 84
        '
        'Panel5
        '
        Me.Panel5.BackgroundImage = CType(resources.GetObject("Panel5.BackgroundImage"), System.Drawing.Image)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(185, 12)
        Me.Panel5.TabIndex = 83
        '
        'lbhttp
        '
        Me.lbhttp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbhttp.AutoSize = True
        Me.lbhttp.BackColor = System.Drawing.Color.Transparent
        Me.lbhttp.LinkColor = System.Drawing.Color.White
        Me.lbhttp.Location = New System.Drawing.Point(21, 583)
        Me.lbhttp.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbhttp.Name = "lbhttp"
        Me.lbhttp.Size = New System.Drawing.Size(137, 12)
        Me.lbhttp.TabIndex = 50
        Me.lbhttp.TabStop = True
        Me.lbhttp.Text = "Http://www.shopsoft.example"
        '
        'lbgstel
        '
        Me.lbgstel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbgstel.AutoSize = True
        Me.lbgstel.BackColor = System.Drawing.Color.Transparent
        Me.lbgstel.ForeColor = System.Drawing.Color.White
        Me.lbgstel.Location = New System.Drawing.Point(21, 557)
        Me.lbgstel.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbgstel.Name = "lbgstel"
        Me.lbgstel.Size = New System.Drawing.Size(83, 12)
        Me.lbgstel.TabIndex = 7
        Me.lbgstel.Text = "0000-00000000"
        '
        'lbver
        '
        Me.lbver.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbver.AutoSize = True
        Me.lbver.BackColor = System.Drawing.Color.Transparent
        Me.lbver.ForeColor = System.Drawing.Color.White
        Me.lbver.Location = New System.Drawing.Point(21, 531)
        Me.lbver.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbver.Name = "lbver"
        Me.lbver.Size = New System.Drawing.Size(101, 12)
        Me.lbver.TabIndex = 5
        Me.lbver.Text = "版本: {0}.{1:00}"
        '
        'lbreginfo
        '
        Me.lbreginfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbreginfo.AutoSize = True
        Me.lbreginfo.BackColor = System.Drawing.Color.Transparent
        Me.lbreginfo.ForeColor = System.Drawing.Color.Red
        Me.lbreginfo.Location = New System.Drawing.Point(21, 505)
        Me.lbreginfo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbreginfo.Name = "lbreginfo"
        Me.lbreginfo.Size = New System.Drawing.Size(41, 12)
        Me.lbreginfo.TabIndex = 6
        Me.lbreginfo.Text = "已注册"
        '
        'BtnStart_Promt
        '
        Me.BtnStart_Promt.AutoSize = True
        Me.BtnStart_Promt.BackColor = System.Drawing.Color.Transparent
        Me.BtnStart_Promt.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnStart_Promt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnStart_Promt.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnStart_Promt.FlatAppearance.BorderColor = System.Drawing.Color.PowderBlue
        Me.BtnStart_Promt.FlatAppearance.BorderSize = 0
        Me.BtnStart_Promt.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.BtnStart_Promt.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.BtnStart_Promt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnStart_Promt.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnStart_Promt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnStart_Promt.Location = New System.Drawing.Point(601, 0)
        Me.BtnStart_Promt.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnStart_Promt.Name = "BtnStart_Promt"
        Me.BtnStart_Promt.Padding = New System.Windows.Forms.Padding(10, 0, 6, 0)
        Me.BtnStart_Promt.Size = New System.Drawing.Size(82, 30)
        Me.BtnStart_Promt.TabIndex = 9
        Me.BtnStart_Promt.Text = "业务提醒"
        Me.BtnStart_Promt.UseVisualStyleBackColor = False
        '
        'Btntalk
        '
        Me.Btntalk.AutoSize = True
        Me.Btntalk.BackColor = System.Drawing.Color.Transparent
        Me.Btntalk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btntalk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btntalk.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btntalk.FlatAppearance.BorderColor = System.Drawing.Color.PowderBlue
        Me.Btntalk.FlatAppearance.BorderSize = 0
        Me.Btntalk.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Btntalk.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Btntalk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btntalk.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btntalk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btntalk.Location = New System.Drawing.Point(531, 0)
        Me.Btntalk.Margin = New System.Windows.Forms.Padding(0)
        Me.Btntalk.Name = "Btntalk"
        Me.Btntalk.Padding = New System.Windows.Forms.Padding(10, 0, 6, 0)
        Me.Btntalk.Size = New System.Drawing.Size(70, 30)
        Me.Btntalk.TabIndex = 8
        Me.Btntalk.Text = "聊天室"
        Me.Btntalk.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.Panel33)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 28)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1020, 68)
        Me.Panel1.TabIndex = 2
        '
        'Panel33
        '
        Me.Panel33.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel33.AutoSize = True
        Me.Panel33.BackColor = System.Drawing.Color.Transparent
        Me.Panel33.BackgroundImage = CType(resources.GetObject("Panel33.BackgroundImage"), System.Drawing.Image)
        Me.Panel33.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel33.Location = New System.Drawing.Point(27, 22)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(317, 36)
        Me.Panel33.TabIndex = 52
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.Lbcurgh)
        Me.Panel3.Controls.Add(Me.LbStoreName)
        Me.Panel3.Controls.Add(Me.PictureBox2)
        Me.Panel3.Controls.Add(Me.PictureBox1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(707, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(313, 68)
        Me.Panel3.TabIndex = 4
        '
        'Lbcurgh
        '
        Me.Lbcurgh.AutoSize = True
        Me.Lbcurgh.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Lbcurgh.ForeColor = System.Drawing.Color.White
        Me.Lbcurgh.Location = New System.Drawing.Point(189, 39)
        Me.Lbcurgh.Name = "Lbcurgh"
        Me.Lbcurgh.Size = New System.Drawing.Size(53, 20)
        Me.Lbcurgh.TabIndex = 3
        Me.Lbcurgh.Text = "DEMO"
        '
        'LbStoreName
        '
        Me.LbStoreName.AutoSize = True
        Me.LbStoreName.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LbStoreName.ForeColor = System.Drawing.Color.White
        Me.LbStoreName.Location = New System.Drawing.Point(60, 39)
        Me.LbStoreName.Name = "LbStoreName"
        Me.LbStoreName.Size = New System.Drawing.Size(53, 20)
        Me.LbStoreName.TabIndex = 2
        Me.LbStoreName.Text = "0014"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.主窗口中间_员工
        Me.PictureBox2.Location = New System.Drawing.Point(153, 26)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(36, 39)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.电脑图标
        Me.PictureBox1.Location = New System.Drawing.Point(21, 25)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(30, 35)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        '查询报表ToolStripMenuItem
        '
        Me.查询报表ToolStripMenuItem.Image = My.Resources.Resources.放大镜
        Me.查询报表ToolStripMenuItem.Name = "查询报表ToolStripMenuItem"
        Me.查询报表ToolStripMenuItem.Size = New System.Drawing.Size(96, 21)
        Me.查询报表ToolStripMenuItem.Text = "查询、报表"
        '
        '仓库管理ToolStripMenuItem
        '
        Me.仓库管理ToolStripMenuItem.Name = "仓库管理ToolStripMenuItem"
        Me.仓库管理ToolStripMenuItem.Size = New System.Drawing.Size(84, 21)
        Me.仓库管理ToolStripMenuItem.Text = "仓库管理"
        '
        '系统设置ToolStripMenuItem
        '
        Me.系统设置ToolStripMenuItem.Name = "系统设置ToolStripMenuItem"
        Me.系统设置ToolStripMenuItem.Size = New System.Drawing.Size(60, 21)
        Me.系统设置ToolStripMenuItem.Text = "系统"
        '
        'PanMid_base
        '
        Me.PanMid_base.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanMid_base.Controls.Add(Me.Uc_Btn_Mid_pfxs)
        Me.PanMid_base.Controls.Add(Me.Uc_Btn_Mid_kcgl)
        Me.PanMid_base.Controls.Add(Me.Uc_Btn_Mid_qtls)
        Me.PanMid_base.Controls.Add(Me.Uc_Btn_Mid_cgjh)
        Me.PanMid_base.Controls.Add(Me.Panel6)
        Me.PanMid_base.Controls.Add(Me.Label7)
        Me.PanMid_base.Location = New System.Drawing.Point(285, 124)
        Me.PanMid_base.Name = "PanMid_base"
        Me.PanMid_base.Size = New System.Drawing.Size(794, 467)
        Me.PanMid_base.TabIndex = 18
        Me.PanMid_base.Visible = False
        '
        'Uc_Btn_Mid_pfxs
        '
        Me.Uc_Btn_Mid_pfxs.BackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_pfxs.BackgroundImage = CType(resources.GetObject("Uc_Btn_Mid_pfxs.BackgroundImage"), System.Drawing.Image)
        Me.Uc_Btn_Mid_pfxs.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Uc_Btn_Mid_pfxs.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Uc_Btn_Mid_pfxs.FlatAppearance.BorderSize = 0
        Me.Uc_Btn_Mid_pfxs.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_pfxs.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_pfxs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Uc_Btn_Mid_pfxs.Location = New System.Drawing.Point(364, 172)
        Me.Uc_Btn_Mid_pfxs.Margin = New System.Windows.Forms.Padding(2)
        Me.Uc_Btn_Mid_pfxs.Name = "Uc_Btn_Mid_pfxs"
        Me.Uc_Btn_Mid_pfxs.Size = New System.Drawing.Size(90, 95)
        Me.Uc_Btn_Mid_pfxs.TabIndex = 3
        Me.Uc_Btn_Mid_pfxs.UseVisualStyleBackColor = False
        '
        'Uc_Btn_Mid_kcgl
        '
        Me.Uc_Btn_Mid_kcgl.BackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_kcgl.BackgroundImage = CType(resources.GetObject("Uc_Btn_Mid_kcgl.BackgroundImage"), System.Drawing.Image)
        Me.Uc_Btn_Mid_kcgl.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Uc_Btn_Mid_kcgl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Uc_Btn_Mid_kcgl.FlatAppearance.BorderSize = 0
        Me.Uc_Btn_Mid_kcgl.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_kcgl.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_kcgl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Uc_Btn_Mid_kcgl.Location = New System.Drawing.Point(210, 108)
        Me.Uc_Btn_Mid_kcgl.Margin = New System.Windows.Forms.Padding(2)
        Me.Uc_Btn_Mid_kcgl.Name = "Uc_Btn_Mid_kcgl"
        Me.Uc_Btn_Mid_kcgl.Size = New System.Drawing.Size(90, 95)
        Me.Uc_Btn_Mid_kcgl.TabIndex = 1
        Me.Uc_Btn_Mid_kcgl.UseVisualStyleBackColor = False
        '
        'Uc_Btn_Mid_qtls
        '
        Me.Uc_Btn_Mid_qtls.BackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_qtls.BackgroundImage = CType(resources.GetObject("Uc_Btn_Mid_qtls.BackgroundImage"), System.Drawing.Image)
        Me.Uc_Btn_Mid_qtls.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Uc_Btn_Mid_qtls.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Uc_Btn_Mid_qtls.FlatAppearance.BorderSize = 0
        Me.Uc_Btn_Mid_qtls.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_qtls.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_qtls.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Uc_Btn_Mid_qtls.Location = New System.Drawing.Point(364, 44)
        Me.Uc_Btn_Mid_qtls.Margin = New System.Windows.Forms.Padding(2)
        Me.Uc_Btn_Mid_qtls.Name = "Uc_Btn_Mid_qtls"
        Me.Uc_Btn_Mid_qtls.Size = New System.Drawing.Size(90, 95)
        Me.Uc_Btn_Mid_qtls.TabIndex = 2
        Me.Uc_Btn_Mid_qtls.UseVisualStyleBackColor = False
        '
        'Uc_Btn_Mid_cgjh
        '
        Me.Uc_Btn_Mid_cgjh.BackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_cgjh.BackgroundImage = CType(resources.GetObject("Uc_Btn_Mid_cgjh.BackgroundImage"), System.Drawing.Image)
        Me.Uc_Btn_Mid_cgjh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Uc_Btn_Mid_cgjh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Uc_Btn_Mid_cgjh.FlatAppearance.BorderSize = 0
        Me.Uc_Btn_Mid_cgjh.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_cgjh.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_cgjh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Uc_Btn_Mid_cgjh.Location = New System.Drawing.Point(66, 108)
        Me.Uc_Btn_Mid_cgjh.Margin = New System.Windows.Forms.Padding(2)
        Me.Uc_Btn_Mid_cgjh.Name = "Uc_Btn_Mid_cgjh"
        Me.Uc_Btn_Mid_cgjh.Size = New System.Drawing.Size(90, 95)
        Me.Uc_Btn_Mid_cgjh.TabIndex = 0
        Me.Uc_Btn_Mid_cgjh.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel6.Controls.Add(Me.UC_Btn_Down_report_jybb2)
        Me.Panel6.Controls.Add(Me.UC_Btn_Down_report_zhcw1)
        Me.Panel6.Controls.Add(Me.UC_Btn_Down_report_zhywy1)
        Me.Panel6.Controls.Add(Me.UC_Btn_Down_report_zhhy1)
        Me.Panel6.Controls.Add(Me.UC_Btn_Down_base_frmdoc)
        Me.Panel6.Controls.Add(Me.UC_Btn_Down_report_zhcg1)
        Me.Panel6.Controls.Add(Me.UC_Btn_Down_report_zhgys1)
        Me.Panel6.Controls.Add(Me.UC_Btn_Down_report_zhxs1)
        Me.Panel6.Controls.Add(Me.UC_Btn_Down_report_zhkh1)
        Me.Panel6.Controls.Add(Me.UC_Btn_Down_report_zhkc1)
        Me.Panel6.Controls.Add(Me.UC_Btn_Down_base_gysxx)
        Me.Panel6.Controls.Add(Me.UC_Btn_Down_base_khxx)
        Me.Panel6.Controls.Add(Me.UC_Btn_Down_base_hyxx)
        Me.Panel6.Controls.Add(Me.UC_Btn_Down_report_zhcx1)
        Me.Panel6.Controls.Add(Me.UC_Btn_Down_base_docfind)
        Me.Panel6.Controls.Add(Me.Label5)
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Controls.Add(Me.Panel7)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 347)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(794, 120)
        Me.Panel6.TabIndex = 22
        '
        'UC_Btn_Down_report_jybb2
        '
        Me.UC_Btn_Down_report_jybb2.AutoSize = True
        Me.UC_Btn_Down_report_jybb2.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_jybb2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_jybb2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_jybb2.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_jybb2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_jybb2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_jybb2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_jybb2.Image = CType(resources.GetObject("UC_Btn_Down_report_jybb2.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_jybb2.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_jybb2.Location = New System.Drawing.Point(611, 26)
        Me.UC_Btn_Down_report_jybb2.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_jybb2.Name = "UC_Btn_Down_report_jybb2"
        Me.UC_Btn_Down_report_jybb2.Size = New System.Drawing.Size(101, 23)
        Me.UC_Btn_Down_report_jybb2.TabIndex = 61
        Me.UC_Btn_Down_report_jybb2.Text = " 经营报表"
        Me.UC_Btn_Down_report_jybb2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_jybb2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_jybb2.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhcw1
        '
        Me.UC_Btn_Down_report_zhcw1.AutoSize = True
        Me.UC_Btn_Down_report_zhcw1.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhcw1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_zhcw1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_zhcw1.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_zhcw1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhcw1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhcw1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_zhcw1.Image = CType(resources.GetObject("UC_Btn_Down_report_zhcw1.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_zhcw1.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhcw1.Location = New System.Drawing.Point(497, 84)
        Me.UC_Btn_Down_report_zhcw1.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_zhcw1.Name = "UC_Btn_Down_report_zhcw1"
        Me.UC_Btn_Down_report_zhcw1.Size = New System.Drawing.Size(103, 23)
        Me.UC_Btn_Down_report_zhcw1.TabIndex = 59
        Me.UC_Btn_Down_report_zhcw1.Text = " 财务、运营"
        Me.UC_Btn_Down_report_zhcw1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhcw1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_zhcw1.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhywy1
        '
        Me.UC_Btn_Down_report_zhywy1.AutoSize = True
        Me.UC_Btn_Down_report_zhywy1.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhywy1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_zhywy1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_zhywy1.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_zhywy1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhywy1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhywy1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_zhywy1.Image = CType(resources.GetObject("UC_Btn_Down_report_zhywy1.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_zhywy1.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhywy1.Location = New System.Drawing.Point(384, 84)
        Me.UC_Btn_Down_report_zhywy1.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_zhywy1.Name = "UC_Btn_Down_report_zhywy1"
        Me.UC_Btn_Down_report_zhywy1.Size = New System.Drawing.Size(103, 23)
        Me.UC_Btn_Down_report_zhywy1.TabIndex = 58
        Me.UC_Btn_Down_report_zhywy1.Text = " 业务员报表"
        Me.UC_Btn_Down_report_zhywy1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhywy1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_zhywy1.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhhy1
        '
        Me.UC_Btn_Down_report_zhhy1.AutoSize = True
        Me.UC_Btn_Down_report_zhhy1.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhhy1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_zhhy1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_zhhy1.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_zhhy1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhhy1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhhy1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_zhhy1.Image = CType(resources.GetObject("UC_Btn_Down_report_zhhy1.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_zhhy1.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhhy1.Location = New System.Drawing.Point(271, 84)
        Me.UC_Btn_Down_report_zhhy1.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_zhhy1.Name = "UC_Btn_Down_report_zhhy1"
        Me.UC_Btn_Down_report_zhhy1.Size = New System.Drawing.Size(101, 23)
        Me.UC_Btn_Down_report_zhhy1.TabIndex = 57
        Me.UC_Btn_Down_report_zhhy1.Text = " 会员报表"
        Me.UC_Btn_Down_report_zhhy1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhhy1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_zhhy1.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_base_frmdoc
        '
        Me.UC_Btn_Down_base_frmdoc.AutoSize = True
        Me.UC_Btn_Down_base_frmdoc.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_frmdoc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_base_frmdoc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_base_frmdoc.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_base_frmdoc.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_frmdoc.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_frmdoc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_base_frmdoc.Image = CType(resources.GetObject("UC_Btn_Down_base_frmdoc.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_base_frmdoc.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_frmdoc.Location = New System.Drawing.Point(22, 26)
        Me.UC_Btn_Down_base_frmdoc.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_base_frmdoc.Name = "UC_Btn_Down_base_frmdoc"
        Me.UC_Btn_Down_base_frmdoc.Size = New System.Drawing.Size(107, 24)
        Me.UC_Btn_Down_base_frmdoc.TabIndex = 55
        Me.UC_Btn_Down_base_frmdoc.Text = " 商品档案"
        Me.UC_Btn_Down_base_frmdoc.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_frmdoc.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_base_frmdoc.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhcg1
        '
        Me.UC_Btn_Down_report_zhcg1.AutoSize = True
        Me.UC_Btn_Down_report_zhcg1.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhcg1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_zhcg1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_zhcg1.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_zhcg1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhcg1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhcg1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_zhcg1.Image = CType(resources.GetObject("UC_Btn_Down_report_zhcg1.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_zhcg1.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhcg1.Location = New System.Drawing.Point(497, 54)
        Me.UC_Btn_Down_report_zhcg1.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_zhcg1.Name = "UC_Btn_Down_report_zhcg1"
        Me.UC_Btn_Down_report_zhcg1.Size = New System.Drawing.Size(101, 23)
        Me.UC_Btn_Down_report_zhcg1.TabIndex = 49
        Me.UC_Btn_Down_report_zhcg1.Text = " 采购报表"
        Me.UC_Btn_Down_report_zhcg1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhcg1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_zhcg1.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhgys1
        '
        Me.UC_Btn_Down_report_zhgys1.AutoSize = True
        Me.UC_Btn_Down_report_zhgys1.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhgys1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_zhgys1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_zhgys1.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_zhgys1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhgys1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhgys1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_zhgys1.Image = CType(resources.GetObject("UC_Btn_Down_report_zhgys1.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_zhgys1.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhgys1.Location = New System.Drawing.Point(497, 26)
        Me.UC_Btn_Down_report_zhgys1.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_zhgys1.Name = "UC_Btn_Down_report_zhgys1"
        Me.UC_Btn_Down_report_zhgys1.Size = New System.Drawing.Size(103, 23)
        Me.UC_Btn_Down_report_zhgys1.TabIndex = 48
        Me.UC_Btn_Down_report_zhgys1.Text = " 供应商报表"
        Me.UC_Btn_Down_report_zhgys1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhgys1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_zhgys1.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhxs1
        '
        Me.UC_Btn_Down_report_zhxs1.AutoSize = True
        Me.UC_Btn_Down_report_zhxs1.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhxs1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_zhxs1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_zhxs1.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_zhxs1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhxs1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhxs1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_zhxs1.Image = CType(resources.GetObject("UC_Btn_Down_report_zhxs1.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_zhxs1.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhxs1.Location = New System.Drawing.Point(384, 54)
        Me.UC_Btn_Down_report_zhxs1.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_zhxs1.Name = "UC_Btn_Down_report_zhxs1"
        Me.UC_Btn_Down_report_zhxs1.Size = New System.Drawing.Size(101, 23)
        Me.UC_Btn_Down_report_zhxs1.TabIndex = 47
        Me.UC_Btn_Down_report_zhxs1.Text = " 销售报表"
        Me.UC_Btn_Down_report_zhxs1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhxs1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_zhxs1.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhkh1
        '
        Me.UC_Btn_Down_report_zhkh1.AutoSize = True
        Me.UC_Btn_Down_report_zhkh1.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhkh1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_zhkh1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_zhkh1.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_zhkh1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhkh1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhkh1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_zhkh1.Image = CType(resources.GetObject("UC_Btn_Down_report_zhkh1.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_zhkh1.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhkh1.Location = New System.Drawing.Point(384, 26)
        Me.UC_Btn_Down_report_zhkh1.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_zhkh1.Name = "UC_Btn_Down_report_zhkh1"
        Me.UC_Btn_Down_report_zhkh1.Size = New System.Drawing.Size(101, 23)
        Me.UC_Btn_Down_report_zhkh1.TabIndex = 46
        Me.UC_Btn_Down_report_zhkh1.Text = " 客户报表"
        Me.UC_Btn_Down_report_zhkh1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhkh1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_zhkh1.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhkc1
        '
        Me.UC_Btn_Down_report_zhkc1.AutoSize = True
        Me.UC_Btn_Down_report_zhkc1.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhkc1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_zhkc1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_zhkc1.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_zhkc1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhkc1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhkc1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_zhkc1.Image = CType(resources.GetObject("UC_Btn_Down_report_zhkc1.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_zhkc1.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhkc1.Location = New System.Drawing.Point(271, 54)
        Me.UC_Btn_Down_report_zhkc1.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_zhkc1.Name = "UC_Btn_Down_report_zhkc1"
        Me.UC_Btn_Down_report_zhkc1.Size = New System.Drawing.Size(101, 23)
        Me.UC_Btn_Down_report_zhkc1.TabIndex = 45
        Me.UC_Btn_Down_report_zhkc1.Text = " 库存报表"
        Me.UC_Btn_Down_report_zhkc1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhkc1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_zhkc1.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_base_gysxx
        '
        Me.UC_Btn_Down_base_gysxx.AutoSize = True
        Me.UC_Btn_Down_base_gysxx.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_gysxx.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_base_gysxx.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_base_gysxx.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_base_gysxx.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_gysxx.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_gysxx.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_base_gysxx.Image = CType(resources.GetObject("UC_Btn_Down_base_gysxx.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_base_gysxx.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_gysxx.Location = New System.Drawing.Point(151, 84)
        Me.UC_Btn_Down_base_gysxx.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_base_gysxx.Name = "UC_Btn_Down_base_gysxx"
        Me.UC_Btn_Down_base_gysxx.Size = New System.Drawing.Size(106, 24)
        Me.UC_Btn_Down_base_gysxx.TabIndex = 44
        Me.UC_Btn_Down_base_gysxx.Text = " 供应商信息"
        Me.UC_Btn_Down_base_gysxx.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_gysxx.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_base_gysxx.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_base_khxx
        '
        Me.UC_Btn_Down_base_khxx.AutoSize = True
        Me.UC_Btn_Down_base_khxx.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_khxx.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_base_khxx.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_base_khxx.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_base_khxx.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_khxx.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_khxx.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_base_khxx.Image = CType(resources.GetObject("UC_Btn_Down_base_khxx.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_base_khxx.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
    End Sub

End Class
