Partial Class frmmain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmmain))
        Me.UC_Btn_Down_base_khxx.Location = New System.Drawing.Point(151, 54)
        Me.UC_Btn_Down_base_khxx.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_base_khxx.Name = "UC_Btn_Down_base_khxx"
        Me.UC_Btn_Down_base_khxx.Size = New System.Drawing.Size(106, 24)
        Me.UC_Btn_Down_base_khxx.TabIndex = 43
        Me.UC_Btn_Down_base_khxx.Text = " 客户信息"
        Me.UC_Btn_Down_base_khxx.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_khxx.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_base_khxx.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_base_hyxx
        '
        Me.UC_Btn_Down_base_hyxx.AutoSize = True
        Me.UC_Btn_Down_base_hyxx.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_hyxx.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_base_hyxx.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_base_hyxx.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_base_hyxx.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_hyxx.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_hyxx.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_base_hyxx.Image = CType(resources.GetObject("UC_Btn_Down_base_hyxx.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_base_hyxx.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_hyxx.Location = New System.Drawing.Point(151, 26)
        Me.UC_Btn_Down_base_hyxx.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_base_hyxx.Name = "UC_Btn_Down_base_hyxx"
        Me.UC_Btn_Down_base_hyxx.Size = New System.Drawing.Size(106, 24)
        Me.UC_Btn_Down_base_hyxx.TabIndex = 42
        Me.UC_Btn_Down_base_hyxx.Text = " 会员信息"
        Me.UC_Btn_Down_base_hyxx.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_hyxx.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_base_hyxx.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhcx1
        '
        Me.UC_Btn_Down_report_zhcx1.AutoSize = True
        Me.UC_Btn_Down_report_zhcx1.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhcx1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_zhcx1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_zhcx1.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_zhcx1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhcx1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhcx1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_zhcx1.Image = CType(resources.GetObject("UC_Btn_Down_report_zhcx1.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_zhcx1.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhcx1.Location = New System.Drawing.Point(271, 26)
        Me.UC_Btn_Down_report_zhcx1.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_zhcx1.Name = "UC_Btn_Down_report_zhcx1"
        Me.UC_Btn_Down_report_zhcx1.Size = New System.Drawing.Size(101, 23)
        Me.UC_Btn_Down_report_zhcx1.TabIndex = 41
        Me.UC_Btn_Down_report_zhcx1.Text = " 综合查询"
        Me.UC_Btn_Down_report_zhcx1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhcx1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_zhcx1.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_base_docfind
        '
        Me.UC_Btn_Down_base_docfind.AutoSize = True
        Me.UC_Btn_Down_base_docfind.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_docfind.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_base_docfind.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_base_docfind.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_base_docfind.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_docfind.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_docfind.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_base_docfind.Image = CType(resources.GetObject("UC_Btn_Down_base_docfind.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_base_docfind.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_docfind.Location = New System.Drawing.Point(22, 54)
        Me.UC_Btn_Down_base_docfind.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_base_docfind.Name = "UC_Btn_Down_base_docfind"
        Me.UC_Btn_Down_base_docfind.Size = New System.Drawing.Size(107, 24)
        Me.UC_Btn_Down_base_docfind.TabIndex = 40
        Me.UC_Btn_Down_base_docfind.Text = " 商品查询"
        Me.UC_Btn_Down_base_docfind.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_docfind.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_base_docfind.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(22, 10)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 12)
        Me.Label5.TabIndex = 39
        Me.Label5.Text = "基础资料:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(268, 10)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 12)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "查询报表:"
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(794, 1)
        Me.Panel7.TabIndex = 24
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.MistyRose
        Me.Label7.Location = New System.Drawing.Point(16, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "base"
        Me.Label7.Visible = False
        '
        'ContextMenu_kcgl
        '
        Me.ContextMenu_kcgl.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.库存盘点ToolStripMenuItem1, Me.库存转仓ToolStripMenuItem1, Me.库存报损ToolStripMenuItem1, Me.库存报溢ToolStripMenuItem1, Me.ToolStripMenuItem42, Me.调拨单ToolStripMenuItem1})
        Me.ContextMenu_kcgl.Name = "ContextMenu_kcgl"
        Me.ContextMenu_kcgl.Size = New System.Drawing.Size(125, 120)
        '
        '库存盘点ToolStripMenuItem1
        '
        Me.库存盘点ToolStripMenuItem1.Name = "库存盘点ToolStripMenuItem1"
        Me.库存盘点ToolStripMenuItem1.Size = New System.Drawing.Size(124, 22)
        Me.库存盘点ToolStripMenuItem1.Text = "库存盘点"
        '
        '库存转仓ToolStripMenuItem1
        '
        Me.库存转仓ToolStripMenuItem1.Name = "库存转仓ToolStripMenuItem1"
        Me.库存转仓ToolStripMenuItem1.Size = New System.Drawing.Size(124, 22)
        Me.库存转仓ToolStripMenuItem1.Text = "库存转仓"
        '
        '库存报损ToolStripMenuItem1
        '
        Me.库存报损ToolStripMenuItem1.Name = "库存报损ToolStripMenuItem1"
        Me.库存报损ToolStripMenuItem1.Size = New System.Drawing.Size(124, 22)
        Me.库存报损ToolStripMenuItem1.Text = "库存报损"
        '
        '库存报溢ToolStripMenuItem1
        '
        Me.库存报溢ToolStripMenuItem1.Name = "库存报溢ToolStripMenuItem1"
        Me.库存报溢ToolStripMenuItem1.Size = New System.Drawing.Size(124, 22)
        Me.库存报溢ToolStripMenuItem1.Text = "库存报溢"
        '
        'ToolStripMenuItem42
        '
        Me.ToolStripMenuItem42.Name = "ToolStripMenuItem42"
        Me.ToolStripMenuItem42.Size = New System.Drawing.Size(121, 6)
        '
        '调拨单ToolStripMenuItem1
        '
        Me.调拨单ToolStripMenuItem1.Name = "调拨单ToolStripMenuItem1"
        Me.调拨单ToolStripMenuItem1.Size = New System.Drawing.Size(124, 22)
        Me.调拨单ToolStripMenuItem1.Text = "调拨单"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.MistyRose
        Me.Label2.Location = New System.Drawing.Point(16, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "sale"
        Me.Label2.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel4.Controls.Add(Me.UC_Btn_Down_report_jybb3)
        Me.Panel4.Controls.Add(Me.UC_Btn_Down_report_zhcw2)
        Me.Panel4.Controls.Add(Me.UC_Btn_Down_report_zhywy2)
        Me.Panel4.Controls.Add(Me.UC_Btn_Down_report_zhhy2)
        Me.Panel4.Controls.Add(Me.UC_Btn_Down_report_zhcg2)
        Me.Panel4.Controls.Add(Me.UC_Btn_Down_report_zhgys2)
        Me.Panel4.Controls.Add(Me.UC_Btn_Down_report_zhxs2)
        Me.Panel4.Controls.Add(Me.UC_Btn_Down_report_zhkh2)
        Me.Panel4.Controls.Add(Me.UC_Btn_Down_report_zhkc2)
        Me.Panel4.Controls.Add(Me.UC_Btn_Down_report_zhcx2)
        Me.Panel4.Controls.Add(Me.UC_Btn_Down_base_spcxgl)
        Me.Panel4.Controls.Add(Me.UC_Btn_Down_base_lshd)
        Me.Panel4.Controls.Add(Me.UC_Btn_Down_base_djj)
        Me.Panel4.Controls.Add(Me.UC_Btn_Down_base_khxx2)
        Me.Panel4.Controls.Add(Me.UC_Btn_Down_base_hyxx2)
        Me.Panel4.Controls.Add(Me.UC_Btn_Down_base_frmdoc2)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.Panel2)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 423)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(794, 120)
        Me.Panel4.TabIndex = 22
        '
        'UC_Btn_Down_report_jybb3
        '
        Me.UC_Btn_Down_report_jybb3.AutoSize = True
        Me.UC_Btn_Down_report_jybb3.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_jybb3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_jybb3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_jybb3.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_jybb3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_jybb3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_jybb3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_jybb3.Image = CType(resources.GetObject("UC_Btn_Down_report_jybb3.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_jybb3.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_jybb3.Location = New System.Drawing.Point(612, 26)
        Me.UC_Btn_Down_report_jybb3.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_jybb3.Name = "UC_Btn_Down_report_jybb3"
        Me.UC_Btn_Down_report_jybb3.Size = New System.Drawing.Size(101, 23)
        Me.UC_Btn_Down_report_jybb3.TabIndex = 88
        Me.UC_Btn_Down_report_jybb3.Text = " 经营报表"
        Me.UC_Btn_Down_report_jybb3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_jybb3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_jybb3.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhcw2
        '
        Me.UC_Btn_Down_report_zhcw2.AutoSize = True
        Me.UC_Btn_Down_report_zhcw2.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhcw2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_zhcw2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_zhcw2.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_zhcw2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhcw2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhcw2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_zhcw2.Image = CType(resources.GetObject("UC_Btn_Down_report_zhcw2.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_zhcw2.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhcw2.Location = New System.Drawing.Point(496, 84)
        Me.UC_Btn_Down_report_zhcw2.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_zhcw2.Name = "UC_Btn_Down_report_zhcw2"
        Me.UC_Btn_Down_report_zhcw2.Size = New System.Drawing.Size(103, 23)
        Me.UC_Btn_Down_report_zhcw2.TabIndex = 86
        Me.UC_Btn_Down_report_zhcw2.Text = " 财务、运营"
        Me.UC_Btn_Down_report_zhcw2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhcw2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_zhcw2.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhywy2
        '
        Me.UC_Btn_Down_report_zhywy2.AutoSize = True
        Me.UC_Btn_Down_report_zhywy2.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhywy2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_zhywy2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_zhywy2.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_zhywy2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhywy2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhywy2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_zhywy2.Image = CType(resources.GetObject("UC_Btn_Down_report_zhywy2.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_zhywy2.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhywy2.Location = New System.Drawing.Point(383, 84)
        Me.UC_Btn_Down_report_zhywy2.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_zhywy2.Name = "UC_Btn_Down_report_zhywy2"
        Me.UC_Btn_Down_report_zhywy2.Size = New System.Drawing.Size(103, 23)
        Me.UC_Btn_Down_report_zhywy2.TabIndex = 85
        Me.UC_Btn_Down_report_zhywy2.Text = " 业务员报表"
        Me.UC_Btn_Down_report_zhywy2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhywy2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_zhywy2.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhhy2
        '
        Me.UC_Btn_Down_report_zhhy2.AutoSize = True
        Me.UC_Btn_Down_report_zhhy2.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhhy2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_zhhy2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_zhhy2.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_zhhy2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhhy2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhhy2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_zhhy2.Image = CType(resources.GetObject("UC_Btn_Down_report_zhhy2.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_zhhy2.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhhy2.Location = New System.Drawing.Point(271, 84)
        Me.UC_Btn_Down_report_zhhy2.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_zhhy2.Name = "UC_Btn_Down_report_zhhy2"
        Me.UC_Btn_Down_report_zhhy2.Size = New System.Drawing.Size(101, 23)
        Me.UC_Btn_Down_report_zhhy2.TabIndex = 84
        Me.UC_Btn_Down_report_zhhy2.Text = " 会员报表"
        Me.UC_Btn_Down_report_zhhy2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhhy2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_zhhy2.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhcg2
        '
        Me.UC_Btn_Down_report_zhcg2.AutoSize = True
        Me.UC_Btn_Down_report_zhcg2.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhcg2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_zhcg2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_zhcg2.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_zhcg2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhcg2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhcg2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_zhcg2.Image = CType(resources.GetObject("UC_Btn_Down_report_zhcg2.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_zhcg2.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhcg2.Location = New System.Drawing.Point(496, 54)
        Me.UC_Btn_Down_report_zhcg2.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_zhcg2.Name = "UC_Btn_Down_report_zhcg2"
        Me.UC_Btn_Down_report_zhcg2.Size = New System.Drawing.Size(101, 23)
        Me.UC_Btn_Down_report_zhcg2.TabIndex = 83
        Me.UC_Btn_Down_report_zhcg2.Text = " 采购报表"
        Me.UC_Btn_Down_report_zhcg2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhcg2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_zhcg2.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhgys2
        '
        Me.UC_Btn_Down_report_zhgys2.AutoSize = True
        Me.UC_Btn_Down_report_zhgys2.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhgys2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_zhgys2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_zhgys2.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_zhgys2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhgys2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhgys2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_zhgys2.Image = CType(resources.GetObject("UC_Btn_Down_report_zhgys2.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_zhgys2.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhgys2.Location = New System.Drawing.Point(496, 26)
        Me.UC_Btn_Down_report_zhgys2.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_zhgys2.Name = "UC_Btn_Down_report_zhgys2"
        Me.UC_Btn_Down_report_zhgys2.Size = New System.Drawing.Size(103, 23)
        Me.UC_Btn_Down_report_zhgys2.TabIndex = 82
        Me.UC_Btn_Down_report_zhgys2.Text = " 供应商报表"
        Me.UC_Btn_Down_report_zhgys2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhgys2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_zhgys2.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhxs2
        '
        Me.UC_Btn_Down_report_zhxs2.AutoSize = True
        Me.UC_Btn_Down_report_zhxs2.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhxs2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_zhxs2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_zhxs2.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_zhxs2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhxs2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhxs2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_zhxs2.Image = CType(resources.GetObject("UC_Btn_Down_report_zhxs2.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_zhxs2.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhxs2.Location = New System.Drawing.Point(383, 54)
        Me.UC_Btn_Down_report_zhxs2.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_zhxs2.Name = "UC_Btn_Down_report_zhxs2"
        Me.UC_Btn_Down_report_zhxs2.Size = New System.Drawing.Size(101, 23)
        Me.UC_Btn_Down_report_zhxs2.TabIndex = 81
        Me.UC_Btn_Down_report_zhxs2.Text = " 销售报表"
        Me.UC_Btn_Down_report_zhxs2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhxs2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_zhxs2.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhkh2
        '
        Me.UC_Btn_Down_report_zhkh2.AutoSize = True
        Me.UC_Btn_Down_report_zhkh2.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhkh2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_zhkh2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_zhkh2.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_zhkh2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhkh2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhkh2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_zhkh2.Image = CType(resources.GetObject("UC_Btn_Down_report_zhkh2.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_zhkh2.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhkh2.Location = New System.Drawing.Point(383, 26)
        Me.UC_Btn_Down_report_zhkh2.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_zhkh2.Name = "UC_Btn_Down_report_zhkh2"
        Me.UC_Btn_Down_report_zhkh2.Size = New System.Drawing.Size(101, 23)
        Me.UC_Btn_Down_report_zhkh2.TabIndex = 80
        Me.UC_Btn_Down_report_zhkh2.Text = " 客户报表"
        Me.UC_Btn_Down_report_zhkh2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhkh2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_zhkh2.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhkc2
        '
        Me.UC_Btn_Down_report_zhkc2.AutoSize = True
        Me.UC_Btn_Down_report_zhkc2.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhkc2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_zhkc2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_zhkc2.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_zhkc2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhkc2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhkc2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_zhkc2.Image = CType(resources.GetObject("UC_Btn_Down_report_zhkc2.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_zhkc2.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhkc2.Location = New System.Drawing.Point(271, 54)
        Me.UC_Btn_Down_report_zhkc2.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_zhkc2.Name = "UC_Btn_Down_report_zhkc2"
        Me.UC_Btn_Down_report_zhkc2.Size = New System.Drawing.Size(101, 23)
        Me.UC_Btn_Down_report_zhkc2.TabIndex = 79
        Me.UC_Btn_Down_report_zhkc2.Text = " 库存报表"
        Me.UC_Btn_Down_report_zhkc2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhkc2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_zhkc2.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhcx2
        '
        Me.UC_Btn_Down_report_zhcx2.AutoSize = True
        Me.UC_Btn_Down_report_zhcx2.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhcx2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_zhcx2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_zhcx2.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_zhcx2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhcx2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhcx2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_zhcx2.Image = CType(resources.GetObject("UC_Btn_Down_report_zhcx2.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_zhcx2.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhcx2.Location = New System.Drawing.Point(271, 26)
        Me.UC_Btn_Down_report_zhcx2.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_zhcx2.Name = "UC_Btn_Down_report_zhcx2"
        Me.UC_Btn_Down_report_zhcx2.Size = New System.Drawing.Size(101, 23)
        Me.UC_Btn_Down_report_zhcx2.TabIndex = 78
        Me.UC_Btn_Down_report_zhcx2.Text = " 综合查询"
        Me.UC_Btn_Down_report_zhcx2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhcx2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_zhcx2.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_base_spcxgl
        '
        Me.UC_Btn_Down_base_spcxgl.AutoSize = True
        Me.UC_Btn_Down_base_spcxgl.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_spcxgl.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_base_spcxgl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_base_spcxgl.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_base_spcxgl.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_spcxgl.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_spcxgl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_base_spcxgl.Image = CType(resources.GetObject("UC_Btn_Down_base_spcxgl.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_base_spcxgl.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_spcxgl.Location = New System.Drawing.Point(140, 82)
        Me.UC_Btn_Down_base_spcxgl.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_base_spcxgl.Name = "UC_Btn_Down_base_spcxgl"
        Me.UC_Btn_Down_base_spcxgl.Size = New System.Drawing.Size(117, 24)
        Me.UC_Btn_Down_base_spcxgl.TabIndex = 51
        Me.UC_Btn_Down_base_spcxgl.Text = " 商品促销管理"
        Me.UC_Btn_Down_base_spcxgl.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_spcxgl.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_base_spcxgl.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_base_lshd
        '
        Me.UC_Btn_Down_base_lshd.AutoSize = True
        Me.UC_Btn_Down_base_lshd.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_lshd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_base_lshd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_base_lshd.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_base_lshd.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_lshd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_lshd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_base_lshd.Image = CType(resources.GetObject("UC_Btn_Down_base_lshd.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_base_lshd.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_lshd.Location = New System.Drawing.Point(140, 26)
        Me.UC_Btn_Down_base_lshd.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_base_lshd.Name = "UC_Btn_Down_base_lshd"
        Me.UC_Btn_Down_base_lshd.Size = New System.Drawing.Size(117, 24)
        Me.UC_Btn_Down_base_lshd.TabIndex = 50
        Me.UC_Btn_Down_base_lshd.Text = " 零售活动管理"
        Me.UC_Btn_Down_base_lshd.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_lshd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_base_lshd.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_base_djj
        '
        Me.UC_Btn_Down_base_djj.AutoSize = True
        Me.UC_Btn_Down_base_djj.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_djj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_base_djj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_base_djj.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_base_djj.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_djj.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_djj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_base_djj.Image = CType(resources.GetObject("UC_Btn_Down_base_djj.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_base_djj.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_djj.Location = New System.Drawing.Point(140, 54)
        Me.UC_Btn_Down_base_djj.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_base_djj.Name = "UC_Btn_Down_base_djj"
        Me.UC_Btn_Down_base_djj.Size = New System.Drawing.Size(107, 24)
        Me.UC_Btn_Down_base_djj.TabIndex = 44
        Me.UC_Btn_Down_base_djj.Text = " 代金券管理"
        Me.UC_Btn_Down_base_djj.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_djj.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_base_djj.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_base_khxx2
        '
        Me.UC_Btn_Down_base_khxx2.AutoSize = True
        Me.UC_Btn_Down_base_khxx2.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_khxx2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_base_khxx2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_base_khxx2.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_base_khxx2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_khxx2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_khxx2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_base_khxx2.Image = CType(resources.GetObject("UC_Btn_Down_base_khxx2.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_base_khxx2.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_khxx2.Location = New System.Drawing.Point(22, 82)
        Me.UC_Btn_Down_base_khxx2.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_base_khxx2.Name = "UC_Btn_Down_base_khxx2"
        Me.UC_Btn_Down_base_khxx2.Size = New System.Drawing.Size(107, 24)
        Me.UC_Btn_Down_base_khxx2.TabIndex = 43
        Me.UC_Btn_Down_base_khxx2.Text = " 客户信息"
        Me.UC_Btn_Down_base_khxx2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_khxx2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_base_khxx2.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_base_hyxx2
        '
        Me.UC_Btn_Down_base_hyxx2.AutoSize = True
        Me.UC_Btn_Down_base_hyxx2.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_hyxx2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_base_hyxx2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_base_hyxx2.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_base_hyxx2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_hyxx2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_hyxx2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_base_hyxx2.Image = CType(resources.GetObject("UC_Btn_Down_base_hyxx2.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_base_hyxx2.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_hyxx2.Location = New System.Drawing.Point(22, 54)
        Me.UC_Btn_Down_base_hyxx2.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_base_hyxx2.Name = "UC_Btn_Down_base_hyxx2"
        Me.UC_Btn_Down_base_hyxx2.Size = New System.Drawing.Size(107, 24)
        Me.UC_Btn_Down_base_hyxx2.TabIndex = 42
        Me.UC_Btn_Down_base_hyxx2.Text = " 会员信息"
        Me.UC_Btn_Down_base_hyxx2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_hyxx2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_base_hyxx2.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_base_frmdoc2
        '
        Me.UC_Btn_Down_base_frmdoc2.AutoSize = True
        Me.UC_Btn_Down_base_frmdoc2.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_frmdoc2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_base_frmdoc2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_base_frmdoc2.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_base_frmdoc2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_frmdoc2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_frmdoc2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_base_frmdoc2.Image = CType(resources.GetObject("UC_Btn_Down_base_frmdoc2.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_base_frmdoc2.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_frmdoc2.Location = New System.Drawing.Point(22, 26)
        Me.UC_Btn_Down_base_frmdoc2.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_base_frmdoc2.Name = "UC_Btn_Down_base_frmdoc2"
        Me.UC_Btn_Down_base_frmdoc2.Size = New System.Drawing.Size(107, 24)
        Me.UC_Btn_Down_base_frmdoc2.TabIndex = 40
        Me.UC_Btn_Down_base_frmdoc2.Text = " 商品档案"
        Me.UC_Btn_Down_base_frmdoc2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_frmdoc2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_base_frmdoc2.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(22, 10)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 12)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "基础资料:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(268, 10)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 12)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "查询报表:"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(794, 1)
        Me.Panel2.TabIndex = 24
        '
        'PanMid_sale
        '
        Me.PanMid_sale.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanMid_sale.Controls.Add(Me.Uc_Btn_Mid_pftk)
        Me.PanMid_sale.Controls.Add(Me.Uc_Btn_Mid_pfxs2)
        Me.PanMid_sale.Controls.Add(Me.Uc_Btn_Mid_xssk)
        Me.PanMid_sale.Controls.Add(Me.Uc_Btn_Mid_qtls2)
        Me.PanMid_sale.Controls.Add(Me.Uc_Btn_Mid_pfth)
        Me.PanMid_sale.Controls.Add(Me.Uc_Btn_Mid_xsys)
        Me.PanMid_sale.Controls.Add(Me.Panel4)
        Me.PanMid_sale.Controls.Add(Me.Label2)
        Me.PanMid_sale.Location = New System.Drawing.Point(260, 136)
        Me.PanMid_sale.Name = "PanMid_sale"
        Me.PanMid_sale.Size = New System.Drawing.Size(794, 543)
        Me.PanMid_sale.TabIndex = 4
        Me.PanMid_sale.Visible = False
        '
        'Uc_Btn_Mid_pftk
        '
        Me.Uc_Btn_Mid_pftk.BackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_pftk.BackgroundImage = CType(resources.GetObject("Uc_Btn_Mid_pftk.BackgroundImage"), System.Drawing.Image)
        Me.Uc_Btn_Mid_pftk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Uc_Btn_Mid_pftk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Uc_Btn_Mid_pftk.FlatAppearance.BorderSize = 0
        Me.Uc_Btn_Mid_pftk.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_pftk.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_pftk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Uc_Btn_Mid_pftk.Location = New System.Drawing.Point(359, 38)
        Me.Uc_Btn_Mid_pftk.Margin = New System.Windows.Forms.Padding(2)
        Me.Uc_Btn_Mid_pftk.Name = "Uc_Btn_Mid_pftk"
        Me.Uc_Btn_Mid_pftk.Size = New System.Drawing.Size(90, 95)
        Me.Uc_Btn_Mid_pftk.TabIndex = 23
        Me.Uc_Btn_Mid_pftk.UseVisualStyleBackColor = False
        '
        'Uc_Btn_Mid_pfxs2
        '
        Me.Uc_Btn_Mid_pfxs2.BackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_pfxs2.BackgroundImage = CType(resources.GetObject("Uc_Btn_Mid_pfxs2.BackgroundImage"), System.Drawing.Image)
        Me.Uc_Btn_Mid_pfxs2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Uc_Btn_Mid_pfxs2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Uc_Btn_Mid_pfxs2.FlatAppearance.BorderSize = 0
        Me.Uc_Btn_Mid_pfxs2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_pfxs2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_pfxs2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Uc_Btn_Mid_pfxs2.Location = New System.Drawing.Point(206, 38)
        Me.Uc_Btn_Mid_pfxs2.Margin = New System.Windows.Forms.Padding(2)
        Me.Uc_Btn_Mid_pfxs2.Name = "Uc_Btn_Mid_pfxs2"
        Me.Uc_Btn_Mid_pfxs2.Size = New System.Drawing.Size(90, 95)
        Me.Uc_Btn_Mid_pfxs2.TabIndex = 2
        Me.Uc_Btn_Mid_pfxs2.UseVisualStyleBackColor = False
        '
        'Uc_Btn_Mid_xssk
        '
        Me.Uc_Btn_Mid_xssk.BackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_xssk.BackgroundImage = CType(resources.GetObject("Uc_Btn_Mid_xssk.BackgroundImage"), System.Drawing.Image)
        Me.Uc_Btn_Mid_xssk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Uc_Btn_Mid_xssk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Uc_Btn_Mid_xssk.FlatAppearance.BorderSize = 0
        Me.Uc_Btn_Mid_xssk.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_xssk.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_xssk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Uc_Btn_Mid_xssk.Location = New System.Drawing.Point(359, 165)
        Me.Uc_Btn_Mid_xssk.Margin = New System.Windows.Forms.Padding(2)
        Me.Uc_Btn_Mid_xssk.Name = "Uc_Btn_Mid_xssk"
        Me.Uc_Btn_Mid_xssk.Size = New System.Drawing.Size(90, 95)
        Me.Uc_Btn_Mid_xssk.TabIndex = 4
        Me.Uc_Btn_Mid_xssk.UseVisualStyleBackColor = False
        '
        'Uc_Btn_Mid_qtls2
        '
        Me.Uc_Btn_Mid_qtls2.BackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_qtls2.BackgroundImage = CType(resources.GetObject("Uc_Btn_Mid_qtls2.BackgroundImage"), System.Drawing.Image)
        Me.Uc_Btn_Mid_qtls2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Uc_Btn_Mid_qtls2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Uc_Btn_Mid_qtls2.FlatAppearance.BorderSize = 0
        Me.Uc_Btn_Mid_qtls2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_qtls2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_qtls2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Uc_Btn_Mid_qtls2.Location = New System.Drawing.Point(56, 38)
        Me.Uc_Btn_Mid_qtls2.Margin = New System.Windows.Forms.Padding(2)
        Me.Uc_Btn_Mid_qtls2.Name = "Uc_Btn_Mid_qtls2"
        Me.Uc_Btn_Mid_qtls2.Size = New System.Drawing.Size(90, 95)
        Me.Uc_Btn_Mid_qtls2.TabIndex = 0
        Me.Uc_Btn_Mid_qtls2.UseVisualStyleBackColor = False
        '
        'Uc_Btn_Mid_pfth
        '
        Me.Uc_Btn_Mid_pfth.BackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_pfth.BackgroundImage = CType(resources.GetObject("Uc_Btn_Mid_pfth.BackgroundImage"), System.Drawing.Image)
        Me.Uc_Btn_Mid_pfth.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Uc_Btn_Mid_pfth.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Uc_Btn_Mid_pfth.FlatAppearance.BorderSize = 0
        Me.Uc_Btn_Mid_pfth.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_pfth.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_pfth.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Uc_Btn_Mid_pfth.Location = New System.Drawing.Point(206, 165)
        Me.Uc_Btn_Mid_pfth.Margin = New System.Windows.Forms.Padding(2)
        Me.Uc_Btn_Mid_pfth.Name = "Uc_Btn_Mid_pfth"
        Me.Uc_Btn_Mid_pfth.Size = New System.Drawing.Size(90, 95)
        Me.Uc_Btn_Mid_pfth.TabIndex = 3
        Me.Uc_Btn_Mid_pfth.UseVisualStyleBackColor = False
        '
        'Uc_Btn_Mid_xsys
        '
        Me.Uc_Btn_Mid_xsys.BackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_xsys.BackgroundImage = CType(resources.GetObject("Uc_Btn_Mid_xsys.BackgroundImage"), System.Drawing.Image)
        Me.Uc_Btn_Mid_xsys.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Uc_Btn_Mid_xsys.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Uc_Btn_Mid_xsys.FlatAppearance.BorderSize = 0
        Me.Uc_Btn_Mid_xsys.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_xsys.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_xsys.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Uc_Btn_Mid_xsys.Location = New System.Drawing.Point(57, 165)
        Me.Uc_Btn_Mid_xsys.Margin = New System.Windows.Forms.Padding(2)
        Me.Uc_Btn_Mid_xsys.Name = "Uc_Btn_Mid_xsys"
        Me.Uc_Btn_Mid_xsys.Size = New System.Drawing.Size(90, 95)
        Me.Uc_Btn_Mid_xsys.TabIndex = 1
        Me.Uc_Btn_Mid_xsys.UseVisualStyleBackColor = False
        '
        'PanMid_cgjh
        '
        Me.PanMid_cgjh.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanMid_cgjh.Controls.Add(Me.Uc_Btn_Mid_cgtk)
        Me.PanMid_cgjh.Controls.Add(Me.Uc_Btn_Mid_cgyf)
        Me.PanMid_cgjh.Controls.Add(Me.Uc_Btn_Mid_cgth)
        Me.PanMid_cgjh.Controls.Add(Me.Uc_Btn_Mid_cgfk)
        Me.PanMid_cgjh.Controls.Add(Me.Uc_Btn_Mid_cgjh2)
        Me.PanMid_cgjh.Controls.Add(Me.Panel8)
        Me.PanMid_cgjh.Controls.Add(Me.Label9)
        Me.PanMid_cgjh.Location = New System.Drawing.Point(247, 150)
        Me.PanMid_cgjh.Name = "PanMid_cgjh"
        Me.PanMid_cgjh.Size = New System.Drawing.Size(794, 543)
        Me.PanMid_cgjh.TabIndex = 19
        Me.PanMid_cgjh.Visible = False
        '
        'Uc_Btn_Mid_cgtk
        '
        Me.Uc_Btn_Mid_cgtk.BackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_cgtk.BackgroundImage = CType(resources.GetObject("Uc_Btn_Mid_cgtk.BackgroundImage"), System.Drawing.Image)
        Me.Uc_Btn_Mid_cgtk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Uc_Btn_Mid_cgtk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Uc_Btn_Mid_cgtk.FlatAppearance.BorderSize = 0
        Me.Uc_Btn_Mid_cgtk.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_cgtk.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_cgtk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Uc_Btn_Mid_cgtk.Location = New System.Drawing.Point(378, 30)
        Me.Uc_Btn_Mid_cgtk.Margin = New System.Windows.Forms.Padding(2)
        Me.Uc_Btn_Mid_cgtk.Name = "Uc_Btn_Mid_cgtk"
        Me.Uc_Btn_Mid_cgtk.Size = New System.Drawing.Size(90, 95)
        Me.Uc_Btn_Mid_cgtk.TabIndex = 23
        Me.Uc_Btn_Mid_cgtk.UseVisualStyleBackColor = False
        '
        'Uc_Btn_Mid_cgyf
        '
        Me.Uc_Btn_Mid_cgyf.BackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_cgyf.BackgroundImage = CType(resources.GetObject("Uc_Btn_Mid_cgyf.BackgroundImage"), System.Drawing.Image)
        Me.Uc_Btn_Mid_cgyf.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Uc_Btn_Mid_cgyf.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Uc_Btn_Mid_cgyf.FlatAppearance.BorderSize = 0
        Me.Uc_Btn_Mid_cgyf.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_cgyf.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_cgyf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Uc_Btn_Mid_cgyf.Location = New System.Drawing.Point(62, 30)
        Me.Uc_Btn_Mid_cgyf.Margin = New System.Windows.Forms.Padding(2)
        Me.Uc_Btn_Mid_cgyf.Name = "Uc_Btn_Mid_cgyf"
        Me.Uc_Btn_Mid_cgyf.Size = New System.Drawing.Size(90, 95)
        Me.Uc_Btn_Mid_cgyf.TabIndex = 0
        Me.Uc_Btn_Mid_cgyf.UseVisualStyleBackColor = False
        '
        'Uc_Btn_Mid_cgth
        '
        Me.Uc_Btn_Mid_cgth.BackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_cgth.BackgroundImage = CType(resources.GetObject("Uc_Btn_Mid_cgth.BackgroundImage"), System.Drawing.Image)
        Me.Uc_Btn_Mid_cgth.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Uc_Btn_Mid_cgth.Cursor = System.Windows.Forms.Cursors.Hand
    End Sub
End Class
