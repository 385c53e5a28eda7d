Partial Class frmmain
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    'NOTE: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmmain))
        '
        'Uc_Btn_Mid_sysset
        '
        Me.Uc_Btn_Mid_sysset.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Uc_Btn_Mid_sysset.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Uc_Btn_Mid_sysset.FlatAppearance.BorderSize = 0
        Me.Uc_Btn_Mid_sysset.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_sysset.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_sysset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Uc_Btn_Mid_sysset.Location = New System.Drawing.Point(178, 39)
        Me.Uc_Btn_Mid_sysset.Margin = New System.Windows.Forms.Padding(2)
        Me.Uc_Btn_Mid_sysset.Name = "Uc_Btn_Mid_sysset"
        Me.Uc_Btn_Mid_sysset.Size = New System.Drawing.Size(90, 95)
        Me.Uc_Btn_Mid_sysset.TabIndex = 1
        Me.Uc_Btn_Mid_sysset.UseVisualStyleBackColor = False
        '
        'Uc_Btn_Mid_printbq
        '
        Me.Uc_Btn_Mid_printbq.BackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_printbq.BackgroundImage = CType(resources.GetObject("Uc_Btn_Mid_printbq.BackgroundImage"), System.Drawing.Image)
        Me.Uc_Btn_Mid_printbq.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Uc_Btn_Mid_printbq.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Uc_Btn_Mid_printbq.FlatAppearance.BorderSize = 0
        Me.Uc_Btn_Mid_printbq.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_printbq.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_printbq.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Uc_Btn_Mid_printbq.Location = New System.Drawing.Point(178, 175)
        Me.Uc_Btn_Mid_printbq.Margin = New System.Windows.Forms.Padding(2)
        Me.Uc_Btn_Mid_printbq.Name = "Uc_Btn_Mid_printbq"
        Me.Uc_Btn_Mid_printbq.Size = New System.Drawing.Size(90, 95)
        Me.Uc_Btn_Mid_printbq.TabIndex = 5
        Me.Uc_Btn_Mid_printbq.UseVisualStyleBackColor = False
        '
        'Uc_Btn_Mid_chgyg
        '
        Me.Uc_Btn_Mid_chgyg.BackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_chgyg.BackgroundImage = CType(resources.GetObject("Uc_Btn_Mid_chgyg.BackgroundImage"), System.Drawing.Image)
        Me.Uc_Btn_Mid_chgyg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Uc_Btn_Mid_chgyg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Uc_Btn_Mid_chgyg.FlatAppearance.BorderSize = 0
        Me.Uc_Btn_Mid_chgyg.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_chgyg.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Uc_Btn_Mid_chgyg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Uc_Btn_Mid_chgyg.Location = New System.Drawing.Point(62, 175)
        Me.Uc_Btn_Mid_chgyg.Margin = New System.Windows.Forms.Padding(2)
        Me.Uc_Btn_Mid_chgyg.Name = "Uc_Btn_Mid_chgyg"
        Me.Uc_Btn_Mid_chgyg.Size = New System.Drawing.Size(90, 95)
        Me.Uc_Btn_Mid_chgyg.TabIndex = 4
        Me.Uc_Btn_Mid_chgyg.UseVisualStyleBackColor = False
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel10.Controls.Add(Me.UC_Btn_Down_report_zhcw6)
        Me.Panel10.Controls.Add(Me.UC_Btn_Down_report_zhywy6)
        Me.Panel10.Controls.Add(Me.UC_Btn_Down_report_zhhy6)
        Me.Panel10.Controls.Add(Me.UC_Btn_Down_report_zhcg6)
        Me.Panel10.Controls.Add(Me.UC_Btn_Down_report_zhgys6)
        Me.Panel10.Controls.Add(Me.UC_Btn_Down_report_zhxs6)
        Me.Panel10.Controls.Add(Me.UC_Btn_Down_report_zhkh6)
        Me.Panel10.Controls.Add(Me.UC_Btn_Down_report_zhkc6)
        Me.Panel10.Controls.Add(Me.UC_Btn_Down_report_zhcx6)
        Me.Panel10.Controls.Add(Me.UC_Btn_Down_base_spcxgl2)
        Me.Panel10.Controls.Add(Me.UC_Btn_Down_base_about)
        Me.Panel10.Controls.Add(Me.UC_Btn_Down_base_ygxx)
        Me.Panel10.Controls.Add(Me.UC_Btn_Down_base_gsxx)
        Me.Panel10.Controls.Add(Me.Label16)
        Me.Panel10.Controls.Add(Me.Label17)
        Me.Panel10.Controls.Add(Me.Panel13)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel10.Location = New System.Drawing.Point(0, 290)
        Me.Panel10.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(794, 120)
        Me.Panel10.TabIndex = 22
        '
        'UC_Btn_Down_report_zhcw6
        '
        Me.UC_Btn_Down_report_zhcw6.AutoSize = True
        Me.UC_Btn_Down_report_zhcw6.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhcw6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_zhcw6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_zhcw6.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_zhcw6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhcw6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhcw6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_zhcw6.Image = CType(resources.GetObject("UC_Btn_Down_report_zhcw6.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_zhcw6.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhcw6.Location = New System.Drawing.Point(535, 84)
        Me.UC_Btn_Down_report_zhcw6.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_zhcw6.Name = "UC_Btn_Down_report_zhcw6"
        Me.UC_Btn_Down_report_zhcw6.Size = New System.Drawing.Size(120, 23)
        Me.UC_Btn_Down_report_zhcw6.TabIndex = 68
        Me.UC_Btn_Down_report_zhcw6.Text = " 财务、运营"
        Me.UC_Btn_Down_report_zhcw6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhcw6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_zhcw6.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhywy6
        '
        Me.UC_Btn_Down_report_zhywy6.AutoSize = True
        Me.UC_Btn_Down_report_zhywy6.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhywy6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_zhywy6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_zhywy6.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_zhywy6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhywy6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhywy6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_zhywy6.Image = CType(resources.GetObject("UC_Btn_Down_report_zhywy6.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_zhywy6.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhywy6.Location = New System.Drawing.Point(403, 84)
        Me.UC_Btn_Down_report_zhywy6.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_zhywy6.Name = "UC_Btn_Down_report_zhywy6"
        Me.UC_Btn_Down_report_zhywy6.Size = New System.Drawing.Size(120, 23)
        Me.UC_Btn_Down_report_zhywy6.TabIndex = 67
        Me.UC_Btn_Down_report_zhywy6.Text = " 业务员报表"
        Me.UC_Btn_Down_report_zhywy6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhywy6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_zhywy6.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhhy6
        '
        Me.UC_Btn_Down_report_zhhy6.AutoSize = True
        Me.UC_Btn_Down_report_zhhy6.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhhy6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_zhhy6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_zhhy6.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_zhhy6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhhy6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhhy6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_zhhy6.Image = CType(resources.GetObject("UC_Btn_Down_report_zhhy6.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_zhhy6.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhhy6.Location = New System.Drawing.Point(271, 84)
        Me.UC_Btn_Down_report_zhhy6.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_zhhy6.Name = "UC_Btn_Down_report_zhhy6"
        Me.UC_Btn_Down_report_zhhy6.Size = New System.Drawing.Size(120, 23)
        Me.UC_Btn_Down_report_zhhy6.TabIndex = 66
        Me.UC_Btn_Down_report_zhhy6.Text = " 会员报表"
        Me.UC_Btn_Down_report_zhhy6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhhy6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_zhhy6.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhcg6
        '
        Me.UC_Btn_Down_report_zhcg6.AutoSize = True
        Me.UC_Btn_Down_report_zhcg6.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhcg6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_zhcg6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_zhcg6.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_zhcg6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhcg6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhcg6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_zhcg6.Image = CType(resources.GetObject("UC_Btn_Down_report_zhcg6.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_zhcg6.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhcg6.Location = New System.Drawing.Point(535, 54)
        Me.UC_Btn_Down_report_zhcg6.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_zhcg6.Name = "UC_Btn_Down_report_zhcg6"
        Me.UC_Btn_Down_report_zhcg6.Size = New System.Drawing.Size(120, 23)
        Me.UC_Btn_Down_report_zhcg6.TabIndex = 65
        Me.UC_Btn_Down_report_zhcg6.Text = " 采购报表"
        Me.UC_Btn_Down_report_zhcg6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhcg6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_zhcg6.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhgys6
        '
        Me.UC_Btn_Down_report_zhgys6.AutoSize = True
        Me.UC_Btn_Down_report_zhgys6.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhgys6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_zhgys6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_zhgys6.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_zhgys6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhgys6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhgys6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_zhgys6.Image = CType(resources.GetObject("UC_Btn_Down_report_zhgys6.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_zhgys6.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhgys6.Location = New System.Drawing.Point(535, 26)
        Me.UC_Btn_Down_report_zhgys6.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_zhgys6.Name = "UC_Btn_Down_report_zhgys6"
        Me.UC_Btn_Down_report_zhgys6.Size = New System.Drawing.Size(120, 23)
        Me.UC_Btn_Down_report_zhgys6.TabIndex = 64
        Me.UC_Btn_Down_report_zhgys6.Text = " 供应商报表"
        Me.UC_Btn_Down_report_zhgys6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhgys6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_zhgys6.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhxs6
        '
        Me.UC_Btn_Down_report_zhxs6.AutoSize = True
        Me.UC_Btn_Down_report_zhxs6.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhxs6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_zhxs6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_zhxs6.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_zhxs6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhxs6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhxs6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_zhxs6.Image = CType(resources.GetObject("UC_Btn_Down_report_zhxs6.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_zhxs6.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhxs6.Location = New System.Drawing.Point(403, 54)
        Me.UC_Btn_Down_report_zhxs6.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_zhxs6.Name = "UC_Btn_Down_report_zhxs6"
        Me.UC_Btn_Down_report_zhxs6.Size = New System.Drawing.Size(120, 23)
        Me.UC_Btn_Down_report_zhxs6.TabIndex = 63
        Me.UC_Btn_Down_report_zhxs6.Text = " 销售报表"
        Me.UC_Btn_Down_report_zhxs6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhxs6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_zhxs6.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhkh6
        '
        Me.UC_Btn_Down_report_zhkh6.AutoSize = True
        Me.UC_Btn_Down_report_zhkh6.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhkh6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_zhkh6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_zhkh6.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_zhkh6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhkh6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhkh6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_zhkh6.Image = CType(resources.GetObject("UC_Btn_Down_report_zhkh6.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_zhkh6.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhkh6.Location = New System.Drawing.Point(403, 26)
        Me.UC_Btn_Down_report_zhkh6.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_zhkh6.Name = "UC_Btn_Down_report_zhkh6"
        Me.UC_Btn_Down_report_zhkh6.Size = New System.Drawing.Size(120, 23)
        Me.UC_Btn_Down_report_zhkh6.TabIndex = 62
        Me.UC_Btn_Down_report_zhkh6.Text = " 客户报表"
        Me.UC_Btn_Down_report_zhkh6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhkh6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_zhkh6.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhkc6
        '
        Me.UC_Btn_Down_report_zhkc6.AutoSize = True
        Me.UC_Btn_Down_report_zhkc6.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhkc6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_zhkc6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_zhkc6.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_zhkc6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhkc6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhkc6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_zhkc6.Image = CType(resources.GetObject("UC_Btn_Down_report_zhkc6.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_zhkc6.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhkc6.Location = New System.Drawing.Point(271, 54)
        Me.UC_Btn_Down_report_zhkc6.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_zhkc6.Name = "UC_Btn_Down_report_zhkc6"
        Me.UC_Btn_Down_report_zhkc6.Size = New System.Drawing.Size(120, 23)
        Me.UC_Btn_Down_report_zhkc6.TabIndex = 61
        Me.UC_Btn_Down_report_zhkc6.Text = " 库存报表"
        Me.UC_Btn_Down_report_zhkc6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhkc6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_zhkc6.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhcx6
        '
        Me.UC_Btn_Down_report_zhcx6.AutoSize = True
        Me.UC_Btn_Down_report_zhcx6.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhcx6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_zhcx6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_zhcx6.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_zhcx6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhcx6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_zhcx6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_zhcx6.Image = CType(resources.GetObject("UC_Btn_Down_report_zhcx6.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_zhcx6.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhcx6.Location = New System.Drawing.Point(271, 26)
        Me.UC_Btn_Down_report_zhcx6.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report_zhcx6.Name = "UC_Btn_Down_report_zhcx6"
        Me.UC_Btn_Down_report_zhcx6.Size = New System.Drawing.Size(120, 23)
        Me.UC_Btn_Down_report_zhcx6.TabIndex = 60
        Me.UC_Btn_Down_report_zhcx6.Text = " 综合查询"
        Me.UC_Btn_Down_report_zhcx6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_zhcx6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_zhcx6.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_base_spcxgl2
        '
        Me.UC_Btn_Down_base_spcxgl2.AutoSize = True
        Me.UC_Btn_Down_base_spcxgl2.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_spcxgl2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_base_spcxgl2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_base_spcxgl2.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_base_spcxgl2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_spcxgl2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_spcxgl2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_base_spcxgl2.Image = CType(resources.GetObject("UC_Btn_Down_base_spcxgl2.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_base_spcxgl2.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_spcxgl2.Location = New System.Drawing.Point(22, 82)
        Me.UC_Btn_Down_base_spcxgl2.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_base_spcxgl2.Name = "UC_Btn_Down_base_spcxgl2"
        Me.UC_Btn_Down_base_spcxgl2.Size = New System.Drawing.Size(117, 24)
        Me.UC_Btn_Down_base_spcxgl2.TabIndex = 50
        Me.UC_Btn_Down_base_spcxgl2.Text = " 商品促销管理"
        Me.UC_Btn_Down_base_spcxgl2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_spcxgl2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_base_spcxgl2.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_base_about
        '
        Me.UC_Btn_Down_base_about.AutoSize = True
        Me.UC_Btn_Down_base_about.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_about.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_base_about.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_base_about.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_base_about.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_about.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_about.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_base_about.Image = CType(resources.GetObject("UC_Btn_Down_base_about.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_base_about.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_about.Location = New System.Drawing.Point(140, 26)
        Me.UC_Btn_Down_base_about.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_base_about.Name = "UC_Btn_Down_base_about"
        Me.UC_Btn_Down_base_about.Size = New System.Drawing.Size(107, 24)
        Me.UC_Btn_Down_base_about.TabIndex = 43
        Me.UC_Btn_Down_base_about.Text = " 关于系统"
        Me.UC_Btn_Down_base_about.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_about.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_base_about.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_base_ygxx
        '
        Me.UC_Btn_Down_base_ygxx.AutoSize = True
        Me.UC_Btn_Down_base_ygxx.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_ygxx.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_base_ygxx.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_base_ygxx.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_base_ygxx.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_ygxx.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_ygxx.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_base_ygxx.Image = CType(resources.GetObject("UC_Btn_Down_base_ygxx.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_base_ygxx.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_ygxx.Location = New System.Drawing.Point(22, 54)
        Me.UC_Btn_Down_base_ygxx.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_base_ygxx.Name = "UC_Btn_Down_base_ygxx"
        Me.UC_Btn_Down_base_ygxx.Size = New System.Drawing.Size(107, 24)
        Me.UC_Btn_Down_base_ygxx.TabIndex = 42
        Me.UC_Btn_Down_base_ygxx.Text = " 员工信息"
        Me.UC_Btn_Down_base_ygxx.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_ygxx.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_base_ygxx.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_base_gsxx
        '
        Me.UC_Btn_Down_base_gsxx.AutoSize = True
        Me.UC_Btn_Down_base_gsxx.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_gsxx.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_base_gsxx.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_base_gsxx.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_base_gsxx.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_gsxx.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_base_gsxx.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_base_gsxx.Image = CType(resources.GetObject("UC_Btn_Down_base_gsxx.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_base_gsxx.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_gsxx.Location = New System.Drawing.Point(22, 26)
        Me.UC_Btn_Down_base_gsxx.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_base_gsxx.Name = "UC_Btn_Down_base_gsxx"
        Me.UC_Btn_Down_base_gsxx.Size = New System.Drawing.Size(107, 24)
        Me.UC_Btn_Down_base_gsxx.TabIndex = 40
        Me.UC_Btn_Down_base_gsxx.Text = " 公司信息"
        Me.UC_Btn_Down_base_gsxx.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_base_gsxx.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_base_gsxx.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label16.Location = New System.Drawing.Point(22, 10)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 12)
        Me.Label16.TabIndex = 39
        Me.Label16.Text = "基础资料:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label17.Location = New System.Drawing.Point(268, 10)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(64, 12)
        Me.Label17.TabIndex = 24
        Me.Label17.Text = "查询报表:"
        '
        'Panel13
        '
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel13.Location = New System.Drawing.Point(0, 0)
        Me.Panel13.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(794, 1)
        Me.Panel13.TabIndex = 24
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.MistyRose
        Me.Label18.Location = New System.Drawing.Point(16, 12)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(47, 12)
        Me.Label18.TabIndex = 16
        Me.Label18.Text = "systool"
        Me.Label18.Visible = False
        '
        'PanMid_exit
        '
        Me.PanMid_exit.Location = New System.Drawing.Point(10, 8)
        Me.PanMid_exit.Margin = New System.Windows.Forms.Padding(2)
        Me.PanMid_exit.Name = "PanMid_exit"
        Me.PanMid_exit.Size = New System.Drawing.Size(32, 48)
        Me.PanMid_exit.TabIndex = 23
        '
        'ContextMenu_tool
        '
        Me.ContextMenu_tool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.非正常退出的单据ToolStripMenuItem1, Me.ToolStripMenuItem27, Me.清除所有表格的格式设置ToolStripMenuItem1, Me.删除所有记忆的客户单价ToolStripMenuItem1, Me.删除所有记忆的供应商单价ToolStripMenuItem1, Me.删除所有分店的价格ToolStripMenuItem1, Me.移出单据删除单据ToolStripMenuItem1, Me.移回单据ToolStripMenuItem1, Me.系统重建ToolStripMenuItem1, Me.ToolStripMenuItem40, Me.打印商品标签ToolStripMenuItem1, Me.ToolStripMenuItem49, Me.期初建帐ToolStripMenuItem1, Me.系统日志ToolStripMenuItem1, Me.聊天室ToolStripMenuItem, Me.检查更新ToolStripMenuItem1, Me.使用帮助ToolStripMenuItem1, Me.关于系统ToolStripMenuItem1})
        Me.ContextMenu_tool.Name = "ContextMenu_tool"
        Me.ContextMenu_tool.Size = New System.Drawing.Size(233, 352)
        '
        '非正常退出的单据ToolStripMenuItem1
        '
        Me.非正常退出的单据ToolStripMenuItem1.Name = "非正常退出的单据ToolStripMenuItem1"
        Me.非正常退出的单据ToolStripMenuItem1.Size = New System.Drawing.Size(232, 22)
        Me.非正常退出的单据ToolStripMenuItem1.Text = "软件异常退出时没保存的单据"
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        Me.ToolStripMenuItem27.Size = New System.Drawing.Size(229, 6)
        '
        '清除所有表格的格式设置ToolStripMenuItem1
        '
        Me.清除所有表格的格式设置ToolStripMenuItem1.Name = "清除所有表格的格式设置ToolStripMenuItem1"
        Me.清除所有表格的格式设置ToolStripMenuItem1.Size = New System.Drawing.Size(232, 22)
        Me.清除所有表格的格式设置ToolStripMenuItem1.Text = "清除所有表格的格式设置"
        '
        '删除所有记忆的客户单价ToolStripMenuItem1
        '
        Me.删除所有记忆的客户单价ToolStripMenuItem1.Name = "删除所有记忆的客户单价ToolStripMenuItem1"
        Me.删除所有记忆的客户单价ToolStripMenuItem1.Size = New System.Drawing.Size(232, 22)
        Me.删除所有记忆的客户单价ToolStripMenuItem1.Text = "删除所有记忆的客户单价"
        '
        '删除所有记忆的供应商单价ToolStripMenuItem1
        '
        Me.删除所有记忆的供应商单价ToolStripMenuItem1.Name = "删除所有记忆的供应商单价ToolStripMenuItem1"
        Me.删除所有记忆的供应商单价ToolStripMenuItem1.Size = New System.Drawing.Size(232, 22)
        Me.删除所有记忆的供应商单价ToolStripMenuItem1.Text = "删除所有记忆的供应商单价"
        '
        '删除所有分店的价格ToolStripMenuItem1
        '
        Me.删除所有分店的价格ToolStripMenuItem1.Name = "删除所有分店的价格ToolStripMenuItem1"
        Me.删除所有分店的价格ToolStripMenuItem1.Size = New System.Drawing.Size(232, 22)
        Me.删除所有分店的价格ToolStripMenuItem1.Text = "删除所有分店的价格"
        '
        '移出单据删除单据ToolStripMenuItem1
        '
        Me.移出单据删除单据ToolStripMenuItem1.Name = "移出单据删除单据ToolStripMenuItem1"
        Me.移出单据删除单据ToolStripMenuItem1.Size = New System.Drawing.Size(232, 22)
        Me.移出单据删除单据ToolStripMenuItem1.Text = "移出单据删除单据"
        '
        '移回单据ToolStripMenuItem1
        '
        Me.移回单据ToolStripMenuItem1.Name = "移回单据ToolStripMenuItem1"
        Me.移回单据ToolStripMenuItem1.Size = New System.Drawing.Size(232, 22)
        Me.移回单据ToolStripMenuItem1.Text = "移回单据"
        '
        '系统重建ToolStripMenuItem1
        '
        Me.系统重建ToolStripMenuItem1.Name = "系统重建ToolStripMenuItem1"
        Me.系统重建ToolStripMenuItem1.Size = New System.Drawing.Size(232, 22)
        Me.系统重建ToolStripMenuItem1.Text = "系统重建"
        '
        'ToolStripMenuItem40
        '
        Me.ToolStripMenuItem40.Name = "ToolStripMenuItem40"
        Me.ToolStripMenuItem40.Size = New System.Drawing.Size(229, 6)
        '
        '打印商品标签ToolStripMenuItem1
        '
        Me.打印商品标签ToolStripMenuItem1.Name = "打印商品标签ToolStripMenuItem1"
        Me.打印商品标签ToolStripMenuItem1.Size = New System.Drawing.Size(232, 22)
        Me.打印商品标签ToolStripMenuItem1.Text = "打印商品标签"
        '
        'ToolStripMenuItem49
        '
        Me.ToolStripMenuItem49.Name = "ToolStripMenuItem49"
        Me.ToolStripMenuItem49.Size = New System.Drawing.Size(229, 6)
        '
        '期初建帐ToolStripMenuItem1
        '
        Me.期初建帐ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.录入商品的期初库存成本单价ToolStripMenuItem1, Me.录入客户的期初应收款ToolStripMenuItem1, Me.录入供应商的期初应付款ToolStripMenuItem1, Me.ToolStripMenuItem47, Me.结束期初ToolStripMenuItem1})
        Me.期初建帐ToolStripMenuItem1.Name = "期初建帐ToolStripMenuItem1"
        Me.期初建帐ToolStripMenuItem1.Size = New System.Drawing.Size(232, 22)
        Me.期初建帐ToolStripMenuItem1.Text = "期初建帐"
        '
        '录入商品的期初库存成本单价ToolStripMenuItem1
        '
        Me.录入商品的期初库存成本单价ToolStripMenuItem1.Name = "录入商品的期初库存成本单价ToolStripMenuItem1"
        Me.录入商品的期初库存成本单价ToolStripMenuItem1.Size = New System.Drawing.Size(244, 22)
        Me.录入商品的期初库存成本单价ToolStripMenuItem1.Text = "录入商品的期初库存、成本单价"
        '
        '录入客户的期初应收款ToolStripMenuItem1
        '
        Me.录入客户的期初应收款ToolStripMenuItem1.Name = "录入客户的期初应收款ToolStripMenuItem1"
        Me.录入客户的期初应收款ToolStripMenuItem1.Size = New System.Drawing.Size(244, 22)
        Me.录入客户的期初应收款ToolStripMenuItem1.Text = "录入客户的期初应收款"
        '
        '录入供应商的期初应付款ToolStripMenuItem1
        '
        Me.录入供应商的期初应付款ToolStripMenuItem1.Name = "录入供应商的期初应付款ToolStripMenuItem1"
        Me.录入供应商的期初应付款ToolStripMenuItem1.Size = New System.Drawing.Size(244, 22)
        Me.录入供应商的期初应付款ToolStripMenuItem1.Text = "录入供应商的期初应付款"
        '
        'ToolStripMenuItem47
        '
        Me.ToolStripMenuItem47.Name = "ToolStripMenuItem47"
        Me.ToolStripMenuItem47.Size = New System.Drawing.Size(241, 6)
        '
        '结束期初ToolStripMenuItem1
        '
        Me.结束期初ToolStripMenuItem1.Name = "结束期初ToolStripMenuItem1"
        Me.结束期初ToolStripMenuItem1.Size = New System.Drawing.Size(244, 22)
        Me.结束期初ToolStripMenuItem1.Text = "结束期初"
        '
        '系统日志ToolStripMenuItem1
        '
        Me.系统日志ToolStripMenuItem1.Name = "系统日志ToolStripMenuItem1"
        Me.系统日志ToolStripMenuItem1.Size = New System.Drawing.Size(232, 22)
        Me.系统日志ToolStripMenuItem1.Text = "系统日志"
        '
        '聊天室ToolStripMenuItem
        '
        Me.聊天室ToolStripMenuItem.Name = "聊天室ToolStripMenuItem"
        Me.聊天室ToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.聊天室ToolStripMenuItem.Text = "聊天室"
        '
        '检查更新ToolStripMenuItem1
        '
        Me.检查更新ToolStripMenuItem1.Name = "检查更新ToolStripMenuItem1"
        Me.检查更新ToolStripMenuItem1.Size = New System.Drawing.Size(232, 22)
        Me.检查更新ToolStripMenuItem1.Text = "检查更新"
        '
        '使用帮助ToolStripMenuItem1
        '
        Me.使用帮助ToolStripMenuItem1.Name = "使用帮助ToolStripMenuItem1"
        Me.使用帮助ToolStripMenuItem1.Size = New System.Drawing.Size(232, 22)
        Me.使用帮助ToolStripMenuItem1.Text = "使用帮助"
        '
        '关于系统ToolStripMenuItem1
        '
        Me.关于系统ToolStripMenuItem1.Name = "关于系统ToolStripMenuItem1"
        Me.关于系统ToolStripMenuItem1.Size = New System.Drawing.Size(232, 22)
        Me.关于系统ToolStripMenuItem1.Text = "关于系统"
        '
        'Timelivdog
        '
        Me.Timelivdog.Enabled = True
        Me.Timelivdog.Interval = 60000
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLBver, Me.ToolStripLBreg})
        Me.StatusStrip1.Location = New System.Drawing.Point(185, 692)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 10, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(835, 22)
        Me.StatusStrip1.TabIndex = 24
        Me.StatusStrip1.Text = "StatusStrip1"
        Me.StatusStrip1.Visible = False
        '
        'ToolStripLBver
        '
        Me.ToolStripLBver.IsLink = True
        Me.ToolStripLBver.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.ToolStripLBver.LinkColor = System.Drawing.Color.Black
        Me.ToolStripLBver.Name = "ToolStripLBver"
        Me.ToolStripLBver.Size = New System.Drawing.Size(134, 17)
        Me.ToolStripLBver.Text = "ToolStripStatusLabel3"
        '
        'ToolStripLBreg
        '
        Me.ToolStripLBreg.BorderStyle = System.Windows.Forms.Border3DStyle.Adjust
        Me.ToolStripLBreg.ForeColor = System.Drawing.Color.Red
        Me.ToolStripLBreg.Name = "ToolStripLBreg"
        Me.ToolStripLBreg.Size = New System.Drawing.Size(44, 17)
        Me.ToolStripLBreg.Text = "已注册"
        '
        'ContextMenu_ShortCuts_Key
        '
        Me.ContextMenu_ShortCuts_Key.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.快捷键_商品档案, Me.快捷键_前台零售, Me.快捷键_库存管理, Me.快捷键_采购进货, Me.快捷键_客户信息, Me.快捷键_商品库存查询, Me.快捷键_经营报表, Me.快捷键_聊天室, Me.快捷键_业务提醒, Me.快捷键_批发销售, Me.快捷键_会员信息, Me.快捷键_退出系统})
        Me.ContextMenu_ShortCuts_Key.Name = "ContextMenu_ShortCuts_Key"
        Me.ContextMenu_ShortCuts_Key.Size = New System.Drawing.Size(166, 268)
        '
        '快捷键_商品档案
        '
        Me.快捷键_商品档案.Name = "快捷键_商品档案"
        Me.快捷键_商品档案.Size = New System.Drawing.Size(165, 22)
        Me.快捷键_商品档案.Text = "F1 商品档案"
        '
        '快捷键_前台零售
        '
        Me.快捷键_前台零售.Name = "快捷键_前台零售"
        Me.快捷键_前台零售.Size = New System.Drawing.Size(165, 22)
        Me.快捷键_前台零售.Text = "F2 前台零售"
        '
        '快捷键_库存管理
        '
        Me.快捷键_库存管理.Name = "快捷键_库存管理"
        Me.快捷键_库存管理.Size = New System.Drawing.Size(165, 22)
        Me.快捷键_库存管理.Text = "F3 库存管理"
        '
        '快捷键_采购进货
        '
        Me.快捷键_采购进货.Name = "快捷键_采购进货"
        Me.快捷键_采购进货.Size = New System.Drawing.Size(165, 22)
        Me.快捷键_采购进货.Text = "F4 采购进货"
        '
        '快捷键_客户信息
        '
        Me.快捷键_客户信息.Name = "快捷键_客户信息"
        Me.快捷键_客户信息.Size = New System.Drawing.Size(165, 22)
        Me.快捷键_客户信息.Text = "F5 客户信息"
        '
        '快捷键_商品库存查询
        '
        Me.快捷键_商品库存查询.Name = "快捷键_商品库存查询"
        Me.快捷键_商品库存查询.Size = New System.Drawing.Size(165, 22)
        Me.快捷键_商品库存查询.Text = "F6 商品库存查询"
        '
        '快捷键_经营报表
        '
        Me.快捷键_经营报表.Name = "快捷键_经营报表"
        Me.快捷键_经营报表.Size = New System.Drawing.Size(165, 22)
        Me.快捷键_经营报表.Text = "F7 经营报表"
        '
        '快捷键_聊天室
        '
        Me.快捷键_聊天室.Name = "快捷键_聊天室"
        Me.快捷键_聊天室.Size = New System.Drawing.Size(165, 22)
        Me.快捷键_聊天室.Text = "F8 聊天室"
        '
        '快捷键_业务提醒
        '
        Me.快捷键_业务提醒.Name = "快捷键_业务提醒"
        Me.快捷键_业务提醒.Size = New System.Drawing.Size(165, 22)
        Me.快捷键_业务提醒.Text = "F9 业务提醒"
        '
        '快捷键_批发销售
        '
        Me.快捷键_批发销售.Name = "快捷键_批发销售"
        Me.快捷键_批发销售.Size = New System.Drawing.Size(165, 22)
        Me.快捷键_批发销售.Text = "F10 批发销售"
        '
        '快捷键_会员信息
        '
        Me.快捷键_会员信息.Name = "快捷键_会员信息"
        Me.快捷键_会员信息.Size = New System.Drawing.Size(165, 22)
        Me.快捷键_会员信息.Text = "F11 会员信息"
        '
        '快捷键_退出系统
        '
        Me.快捷键_退出系统.Name = "快捷键_退出系统"
        Me.快捷键_退出系统.Size = New System.Drawing.Size(165, 22)
        Me.快捷键_退出系统.Text = "F12 退出系统"
        '
        'PanMid_report
        '
        Me.PanMid_report.BackColor = System.Drawing.Color.Transparent
        Me.PanMid_report.Controls.Add(Me.Panel32)
        Me.PanMid_report.Controls.Add(Me.btnsoft_update)
        Me.PanMid_report.Controls.Add(Me.Btntalk)
        Me.PanMid_report.Controls.Add(Me.BtnStart_Promt)
        Me.PanMid_report.Controls.Add(Me.BtnFastSet)
        Me.PanMid_report.Controls.Add(Me.UC_Btn_Down_report9)
        Me.PanMid_report.Controls.Add(Me.UC_Btn_Down_report10)
        Me.PanMid_report.Controls.Add(Me.UC_Btn_Down_report11)
        Me.PanMid_report.Controls.Add(Me.UC_Btn_Down_report12)
        Me.PanMid_report.Controls.Add(Me.BtnShortCuts_Keys)
        Me.PanMid_report.Controls.Add(Me.UC_Btn_Down_report13)
        Me.PanMid_report.Controls.Add(Me.UC_Btn_Down_report14)
        Me.PanMid_report.Controls.Add(Me.UC_Btn_Down_report15)
        Me.PanMid_report.Controls.Add(Me.UC_Btn_Down_report16)
        Me.PanMid_report.Controls.Add(Me.PanMid_exit)
        Me.PanMid_report.Controls.Add(Me.UC_Btn_Down_report5)
        Me.PanMid_report.Controls.Add(Me.UC_Btn_Down_report6)
        Me.PanMid_report.Controls.Add(Me.UC_Btn_Down_report7)
        Me.PanMid_report.Controls.Add(Me.UC_Btn_Down_report8)
        Me.PanMid_report.Controls.Add(Me.UC_Btn_Down_report1)
        Me.PanMid_report.Controls.Add(Me.UC_Btn_Down_report2)
        Me.PanMid_report.Controls.Add(Me.UC_Btn_Down_report3)
        Me.PanMid_report.Controls.Add(Me.UC_Btn_Down_report4)
        Me.PanMid_report.Controls.Add(Me.Label20)
        Me.PanMid_report.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanMid_report.Location = New System.Drawing.Point(185, 96)
        Me.PanMid_report.Margin = New System.Windows.Forms.Padding(2)
        Me.PanMid_report.Name = "PanMid_report"
        Me.PanMid_report.Size = New System.Drawing.Size(835, 30)
        Me.PanMid_report.TabIndex = 25
        '
        'Panel32
        '
        Me.Panel32.BackgroundImage = CType(resources.GetObject("Panel32.BackgroundImage"), System.Drawing.Image)
        Me.Panel32.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel32.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel32.Location = New System.Drawing.Point(0, 0)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(21, 30)
        Me.Panel32.TabIndex = 64
        '
        'btnsoft_update
        '
        Me.btnsoft_update.AutoSize = True
        Me.btnsoft_update.BackColor = System.Drawing.Color.Transparent
        Me.btnsoft_update.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnsoft_update.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnsoft_update.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnsoft_update.FlatAppearance.BorderColor = System.Drawing.Color.PowderBlue
        Me.btnsoft_update.FlatAppearance.BorderSize = 0
        Me.btnsoft_update.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnsoft_update.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnsoft_update.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnsoft_update.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnsoft_update.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnsoft_update.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsoft_update.Location = New System.Drawing.Point(445, 0)
        Me.btnsoft_update.Margin = New System.Windows.Forms.Padding(0)
        Me.btnsoft_update.Name = "btnsoft_update"
        Me.btnsoft_update.Padding = New System.Windows.Forms.Padding(10, 0, 6, 0)
        Me.btnsoft_update.Size = New System.Drawing.Size(86, 30)
        Me.btnsoft_update.TabIndex = 62
        Me.btnsoft_update.Text = "软件升级"
        Me.btnsoft_update.UseVisualStyleBackColor = False
        '
        'BtnFastSet
        '
        Me.BtnFastSet.AutoSize = True
        Me.BtnFastSet.BackColor = System.Drawing.Color.Transparent
        Me.BtnFastSet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnFastSet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnFastSet.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnFastSet.FlatAppearance.BorderColor = System.Drawing.Color.PowderBlue
        Me.BtnFastSet.FlatAppearance.BorderSize = 0
        Me.BtnFastSet.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.BtnFastSet.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.BtnFastSet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnFastSet.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnFastSet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnFastSet.Location = New System.Drawing.Point(683, 0)
        Me.BtnFastSet.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnFastSet.Name = "BtnFastSet"
        Me.BtnFastSet.Padding = New System.Windows.Forms.Padding(10, 0, 6, 0)
        Me.BtnFastSet.Size = New System.Drawing.Size(82, 30)
        Me.BtnFastSet.TabIndex = 58
        Me.BtnFastSet.Text = "快速设置"
        Me.BtnFastSet.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report9
        '
        Me.UC_Btn_Down_report9.AutoSize = True
        Me.UC_Btn_Down_report9.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report9.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report9.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report9.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report9.Image = CType(resources.GetObject("UC_Btn_Down_report9.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report9.Location = New System.Drawing.Point(60, 494)
        Me.UC_Btn_Down_report9.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report9.Name = "UC_Btn_Down_report9"
        Me.UC_Btn_Down_report9.Size = New System.Drawing.Size(120, 25)
        Me.UC_Btn_Down_report9.TabIndex = 57
        Me.UC_Btn_Down_report9.Text = " 出入金查询"
        Me.UC_Btn_Down_report9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report9.UseVisualStyleBackColor = False
        Me.UC_Btn_Down_report9.Visible = False
        '
        'UC_Btn_Down_report10
        '
        Me.UC_Btn_Down_report10.AutoSize = True
        Me.UC_Btn_Down_report10.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report10.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report10.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report10.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report10.Image = CType(resources.GetObject("UC_Btn_Down_report10.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report10.Location = New System.Drawing.Point(60, 466)
        Me.UC_Btn_Down_report10.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report10.Name = "UC_Btn_Down_report10"
        Me.UC_Btn_Down_report10.Size = New System.Drawing.Size(120, 25)
        Me.UC_Btn_Down_report10.TabIndex = 56
        Me.UC_Btn_Down_report10.Text = " 零售单查询"
        Me.UC_Btn_Down_report10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report10.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report10.UseVisualStyleBackColor = False
        Me.UC_Btn_Down_report10.Visible = False
        '
        'UC_Btn_Down_report11
        '
        Me.UC_Btn_Down_report11.AutoSize = True
        Me.UC_Btn_Down_report11.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report11.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report11.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report11.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report11.Image = CType(resources.GetObject("UC_Btn_Down_report11.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report11.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    End Sub

End Class
