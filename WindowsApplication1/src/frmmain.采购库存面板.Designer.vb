Partial Class frmmain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmmain))
        '
        'Uc_Btn_Mid_cgth
        '
        Uc_Btn_Mid_cgth.FlatAppearance.BorderSize = 0
        Uc_Btn_Mid_cgth.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Uc_Btn_Mid_cgth.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Uc_Btn_Mid_cgth.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Uc_Btn_Mid_cgth.Location = New System.Drawing.Point(220, 150)
        Uc_Btn_Mid_cgth.Margin = New System.Windows.Forms.Padding(2)
        Uc_Btn_Mid_cgth.Name = "Uc_Btn_Mid_cgth"
        Uc_Btn_Mid_cgth.Size = New System.Drawing.Size(90, 95)
        Uc_Btn_Mid_cgth.TabIndex = 2
        Uc_Btn_Mid_cgth.UseVisualStyleBackColor = False
        '
        'Uc_Btn_Mid_cgfk
        '
        Uc_Btn_Mid_cgfk.BackColor = System.Drawing.Color.Transparent
        Uc_Btn_Mid_cgfk.BackgroundImage = CType(resources.GetObject("Uc_Btn_Mid_cgfk.BackgroundImage"), System.Drawing.Image)
        Uc_Btn_Mid_cgfk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Uc_Btn_Mid_cgfk.Cursor = System.Windows.Forms.Cursors.Hand
        Uc_Btn_Mid_cgfk.FlatAppearance.BorderSize = 0
        Uc_Btn_Mid_cgfk.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Uc_Btn_Mid_cgfk.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Uc_Btn_Mid_cgfk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Uc_Btn_Mid_cgfk.Location = New System.Drawing.Point(378, 150)
        Uc_Btn_Mid_cgfk.Margin = New System.Windows.Forms.Padding(2)
        Uc_Btn_Mid_cgfk.Name = "Uc_Btn_Mid_cgfk"
        Uc_Btn_Mid_cgfk.Size = New System.Drawing.Size(90, 95)
        Uc_Btn_Mid_cgfk.TabIndex = 3
        Uc_Btn_Mid_cgfk.UseVisualStyleBackColor = False
        '
        'Uc_Btn_Mid_cgjh2
        '
        Uc_Btn_Mid_cgjh2.BackColor = System.Drawing.Color.Transparent
        Uc_Btn_Mid_cgjh2.BackgroundImage = CType(resources.GetObject("Uc_Btn_Mid_cgjh2.BackgroundImage"), System.Drawing.Image)
        Uc_Btn_Mid_cgjh2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Uc_Btn_Mid_cgjh2.Cursor = System.Windows.Forms.Cursors.Hand
        Uc_Btn_Mid_cgjh2.FlatAppearance.BorderSize = 0
        Uc_Btn_Mid_cgjh2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Uc_Btn_Mid_cgjh2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Uc_Btn_Mid_cgjh2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Uc_Btn_Mid_cgjh2.Location = New System.Drawing.Point(220, 30)
        Uc_Btn_Mid_cgjh2.Margin = New System.Windows.Forms.Padding(2)
        Uc_Btn_Mid_cgjh2.Name = "Uc_Btn_Mid_cgjh2"
        Uc_Btn_Mid_cgjh2.Size = New System.Drawing.Size(90, 95)
        Uc_Btn_Mid_cgjh2.TabIndex = 1
        Uc_Btn_Mid_cgjh2.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Panel8.BackColor = System.Drawing.Color.Gainsboro
        Panel8.Controls.Add(UC_Btn_Down_report_zhcw3)
        Panel8.Controls.Add(UC_Btn_Down_report_zhywy3)
        Panel8.Controls.Add(UC_Btn_Down_report_zhhy3)
        Panel8.Controls.Add(UC_Btn_Down_report_zhcg3)
        Panel8.Controls.Add(UC_Btn_Down_report_zhgys3)
        Panel8.Controls.Add(UC_Btn_Down_report_zhxs3)
        Panel8.Controls.Add(UC_Btn_Down_report_zhkh3)
        Panel8.Controls.Add(UC_Btn_Down_report_zhkc3)
        Panel8.Controls.Add(UC_Btn_Down_report_zhcx3)
        Panel8.Controls.Add(UC_Btn_Down_base_storename3)
        Panel8.Controls.Add(UC_Btn_Down_base_jsfs3)
        Panel8.Controls.Add(UC_Btn_Down_base_gyslb)
        Panel8.Controls.Add(UC_Btn_Down_base_gysxx2)
        Panel8.Controls.Add(UC_Btn_Down_base_splb)
        Panel8.Controls.Add(UC_Btn_Down_base_frmdoc3)
        Panel8.Controls.Add(Label1)
        Panel8.Controls.Add(Label8)
        Panel8.Controls.Add(Panel9)
        Panel8.Dock = System.Windows.Forms.DockStyle.Bottom
        Panel8.Location = New System.Drawing.Point(0, 423)
        Panel8.Margin = New System.Windows.Forms.Padding(2)
        Panel8.Name = "Panel8"
        Panel8.Size = New System.Drawing.Size(794, 120)
        Panel8.TabIndex = 22
        '
        'UC_Btn_Down_report_zhcw3
        '
        UC_Btn_Down_report_zhcw3.AutoSize = True
        UC_Btn_Down_report_zhcw3.BackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhcw3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        UC_Btn_Down_report_zhcw3.Cursor = System.Windows.Forms.Cursors.Hand
        UC_Btn_Down_report_zhcw3.FlatAppearance.BorderSize = 0
        UC_Btn_Down_report_zhcw3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhcw3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhcw3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        UC_Btn_Down_report_zhcw3.Image = CType(resources.GetObject("UC_Btn_Down_report_zhcw3.Image"), System.Drawing.Image)
        UC_Btn_Down_report_zhcw3.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhcw3.Location = New System.Drawing.Point(535, 84)
        UC_Btn_Down_report_zhcw3.Margin = New System.Windows.Forms.Padding(2)
        UC_Btn_Down_report_zhcw3.Name = "UC_Btn_Down_report_zhcw3"
        UC_Btn_Down_report_zhcw3.Size = New System.Drawing.Size(120, 23)
        UC_Btn_Down_report_zhcw3.TabIndex = 68
        UC_Btn_Down_report_zhcw3.Text = " 财务、运营"
        UC_Btn_Down_report_zhcw3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhcw3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        UC_Btn_Down_report_zhcw3.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhywy3
        '
        UC_Btn_Down_report_zhywy3.AutoSize = True
        UC_Btn_Down_report_zhywy3.BackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhywy3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        UC_Btn_Down_report_zhywy3.Cursor = System.Windows.Forms.Cursors.Hand
        UC_Btn_Down_report_zhywy3.FlatAppearance.BorderSize = 0
        UC_Btn_Down_report_zhywy3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhywy3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhywy3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        UC_Btn_Down_report_zhywy3.Image = CType(resources.GetObject("UC_Btn_Down_report_zhywy3.Image"), System.Drawing.Image)
        UC_Btn_Down_report_zhywy3.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhywy3.Location = New System.Drawing.Point(403, 84)
        UC_Btn_Down_report_zhywy3.Margin = New System.Windows.Forms.Padding(2)
        UC_Btn_Down_report_zhywy3.Name = "UC_Btn_Down_report_zhywy3"
        UC_Btn_Down_report_zhywy3.Size = New System.Drawing.Size(120, 23)
        UC_Btn_Down_report_zhywy3.TabIndex = 67
        UC_Btn_Down_report_zhywy3.Text = " 业务员报表"
        UC_Btn_Down_report_zhywy3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhywy3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        UC_Btn_Down_report_zhywy3.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhhy3
        '
        UC_Btn_Down_report_zhhy3.AutoSize = True
        UC_Btn_Down_report_zhhy3.BackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhhy3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        UC_Btn_Down_report_zhhy3.Cursor = System.Windows.Forms.Cursors.Hand
        UC_Btn_Down_report_zhhy3.FlatAppearance.BorderSize = 0
        UC_Btn_Down_report_zhhy3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhhy3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhhy3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        UC_Btn_Down_report_zhhy3.Image = CType(resources.GetObject("UC_Btn_Down_report_zhhy3.Image"), System.Drawing.Image)
        UC_Btn_Down_report_zhhy3.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhhy3.Location = New System.Drawing.Point(271, 84)
        UC_Btn_Down_report_zhhy3.Margin = New System.Windows.Forms.Padding(2)
        UC_Btn_Down_report_zhhy3.Name = "UC_Btn_Down_report_zhhy3"
        UC_Btn_Down_report_zhhy3.Size = New System.Drawing.Size(120, 23)
        UC_Btn_Down_report_zhhy3.TabIndex = 66
        UC_Btn_Down_report_zhhy3.Text = " 会员报表"
        UC_Btn_Down_report_zhhy3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhhy3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        UC_Btn_Down_report_zhhy3.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhcg3
        '
        UC_Btn_Down_report_zhcg3.AutoSize = True
        UC_Btn_Down_report_zhcg3.BackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhcg3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        UC_Btn_Down_report_zhcg3.Cursor = System.Windows.Forms.Cursors.Hand
        UC_Btn_Down_report_zhcg3.FlatAppearance.BorderSize = 0
        UC_Btn_Down_report_zhcg3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhcg3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhcg3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        UC_Btn_Down_report_zhcg3.Image = CType(resources.GetObject("UC_Btn_Down_report_zhcg3.Image"), System.Drawing.Image)
        UC_Btn_Down_report_zhcg3.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhcg3.Location = New System.Drawing.Point(535, 54)
        UC_Btn_Down_report_zhcg3.Margin = New System.Windows.Forms.Padding(2)
        UC_Btn_Down_report_zhcg3.Name = "UC_Btn_Down_report_zhcg3"
        UC_Btn_Down_report_zhcg3.Size = New System.Drawing.Size(120, 23)
        UC_Btn_Down_report_zhcg3.TabIndex = 65
        UC_Btn_Down_report_zhcg3.Text = " 采购报表"
        UC_Btn_Down_report_zhcg3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhcg3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        UC_Btn_Down_report_zhcg3.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhgys3
        '
        UC_Btn_Down_report_zhgys3.AutoSize = True
        UC_Btn_Down_report_zhgys3.BackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhgys3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        UC_Btn_Down_report_zhgys3.Cursor = System.Windows.Forms.Cursors.Hand
        UC_Btn_Down_report_zhgys3.FlatAppearance.BorderSize = 0
        UC_Btn_Down_report_zhgys3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhgys3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhgys3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        UC_Btn_Down_report_zhgys3.Image = CType(resources.GetObject("UC_Btn_Down_report_zhgys3.Image"), System.Drawing.Image)
        UC_Btn_Down_report_zhgys3.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhgys3.Location = New System.Drawing.Point(535, 26)
        UC_Btn_Down_report_zhgys3.Margin = New System.Windows.Forms.Padding(2)
        UC_Btn_Down_report_zhgys3.Name = "UC_Btn_Down_report_zhgys3"
        UC_Btn_Down_report_zhgys3.Size = New System.Drawing.Size(120, 23)
        UC_Btn_Down_report_zhgys3.TabIndex = 64
        UC_Btn_Down_report_zhgys3.Text = " 供应商报表"
        UC_Btn_Down_report_zhgys3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhgys3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        UC_Btn_Down_report_zhgys3.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhxs3
        '
        UC_Btn_Down_report_zhxs3.AutoSize = True
        UC_Btn_Down_report_zhxs3.BackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhxs3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        UC_Btn_Down_report_zhxs3.Cursor = System.Windows.Forms.Cursors.Hand
        UC_Btn_Down_report_zhxs3.FlatAppearance.BorderSize = 0
        UC_Btn_Down_report_zhxs3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhxs3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhxs3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        UC_Btn_Down_report_zhxs3.Image = CType(resources.GetObject("UC_Btn_Down_report_zhxs3.Image"), System.Drawing.Image)
        UC_Btn_Down_report_zhxs3.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhxs3.Location = New System.Drawing.Point(403, 54)
        UC_Btn_Down_report_zhxs3.Margin = New System.Windows.Forms.Padding(2)
        UC_Btn_Down_report_zhxs3.Name = "UC_Btn_Down_report_zhxs3"
        UC_Btn_Down_report_zhxs3.Size = New System.Drawing.Size(120, 23)
        UC_Btn_Down_report_zhxs3.TabIndex = 63
        UC_Btn_Down_report_zhxs3.Text = " 销售报表"
        UC_Btn_Down_report_zhxs3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhxs3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        UC_Btn_Down_report_zhxs3.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhkh3
        '
        UC_Btn_Down_report_zhkh3.AutoSize = True
        UC_Btn_Down_report_zhkh3.BackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhkh3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        UC_Btn_Down_report_zhkh3.Cursor = System.Windows.Forms.Cursors.Hand
        UC_Btn_Down_report_zhkh3.FlatAppearance.BorderSize = 0
        UC_Btn_Down_report_zhkh3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhkh3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhkh3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        UC_Btn_Down_report_zhkh3.Image = CType(resources.GetObject("UC_Btn_Down_report_zhkh3.Image"), System.Drawing.Image)
        UC_Btn_Down_report_zhkh3.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhkh3.Location = New System.Drawing.Point(403, 26)
        UC_Btn_Down_report_zhkh3.Margin = New System.Windows.Forms.Padding(2)
        UC_Btn_Down_report_zhkh3.Name = "UC_Btn_Down_report_zhkh3"
        UC_Btn_Down_report_zhkh3.Size = New System.Drawing.Size(120, 23)
        UC_Btn_Down_report_zhkh3.TabIndex = 62
        UC_Btn_Down_report_zhkh3.Text = " 客户报表"
        UC_Btn_Down_report_zhkh3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhkh3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        UC_Btn_Down_report_zhkh3.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhkc3
        '
        UC_Btn_Down_report_zhkc3.AutoSize = True
        UC_Btn_Down_report_zhkc3.BackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhkc3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        UC_Btn_Down_report_zhkc3.Cursor = System.Windows.Forms.Cursors.Hand
        UC_Btn_Down_report_zhkc3.FlatAppearance.BorderSize = 0
        UC_Btn_Down_report_zhkc3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhkc3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhkc3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        UC_Btn_Down_report_zhkc3.Image = CType(resources.GetObject("UC_Btn_Down_report_zhkc3.Image"), System.Drawing.Image)
        UC_Btn_Down_report_zhkc3.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhkc3.Location = New System.Drawing.Point(271, 54)
        UC_Btn_Down_report_zhkc3.Margin = New System.Windows.Forms.Padding(2)
        UC_Btn_Down_report_zhkc3.Name = "UC_Btn_Down_report_zhkc3"
        UC_Btn_Down_report_zhkc3.Size = New System.Drawing.Size(120, 23)
        UC_Btn_Down_report_zhkc3.TabIndex = 61
        UC_Btn_Down_report_zhkc3.Text = " 库存报表"
        UC_Btn_Down_report_zhkc3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhkc3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        UC_Btn_Down_report_zhkc3.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhcx3
        '
        UC_Btn_Down_report_zhcx3.AutoSize = True
        UC_Btn_Down_report_zhcx3.BackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhcx3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        UC_Btn_Down_report_zhcx3.Cursor = System.Windows.Forms.Cursors.Hand
        UC_Btn_Down_report_zhcx3.FlatAppearance.BorderSize = 0
        UC_Btn_Down_report_zhcx3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhcx3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhcx3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        UC_Btn_Down_report_zhcx3.Image = CType(resources.GetObject("UC_Btn_Down_report_zhcx3.Image"), System.Drawing.Image)
        UC_Btn_Down_report_zhcx3.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhcx3.Location = New System.Drawing.Point(271, 26)
        UC_Btn_Down_report_zhcx3.Margin = New System.Windows.Forms.Padding(2)
        UC_Btn_Down_report_zhcx3.Name = "UC_Btn_Down_report_zhcx3"
        UC_Btn_Down_report_zhcx3.Size = New System.Drawing.Size(120, 23)
        UC_Btn_Down_report_zhcx3.TabIndex = 60
        UC_Btn_Down_report_zhcx3.Text = " 综合查询"
        UC_Btn_Down_report_zhcx3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhcx3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        UC_Btn_Down_report_zhcx3.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_base_storename3
        '
        UC_Btn_Down_base_storename3.AutoSize = True
        UC_Btn_Down_base_storename3.BackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_base_storename3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        UC_Btn_Down_base_storename3.Cursor = System.Windows.Forms.Cursors.Hand
        UC_Btn_Down_base_storename3.FlatAppearance.BorderSize = 0
        UC_Btn_Down_base_storename3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_base_storename3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_base_storename3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        UC_Btn_Down_base_storename3.Image = CType(resources.GetObject("UC_Btn_Down_base_storename3.Image"), System.Drawing.Image)
        UC_Btn_Down_base_storename3.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_base_storename3.Location = New System.Drawing.Point(140, 82)
        UC_Btn_Down_base_storename3.Margin = New System.Windows.Forms.Padding(2)
        UC_Btn_Down_base_storename3.Name = "UC_Btn_Down_base_storename3"
        UC_Btn_Down_base_storename3.Size = New System.Drawing.Size(107, 24)
        UC_Btn_Down_base_storename3.TabIndex = 51
        UC_Btn_Down_base_storename3.Text = " 门店信息"
        UC_Btn_Down_base_storename3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_base_storename3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        UC_Btn_Down_base_storename3.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_base_jsfs3
        '
        UC_Btn_Down_base_jsfs3.AutoSize = True
        UC_Btn_Down_base_jsfs3.BackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_base_jsfs3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        UC_Btn_Down_base_jsfs3.Cursor = System.Windows.Forms.Cursors.Hand
        UC_Btn_Down_base_jsfs3.FlatAppearance.BorderSize = 0
        UC_Btn_Down_base_jsfs3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_base_jsfs3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_base_jsfs3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        UC_Btn_Down_base_jsfs3.Image = CType(resources.GetObject("UC_Btn_Down_base_jsfs3.Image"), System.Drawing.Image)
        UC_Btn_Down_base_jsfs3.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_base_jsfs3.Location = New System.Drawing.Point(22, 82)
        UC_Btn_Down_base_jsfs3.Margin = New System.Windows.Forms.Padding(2)
        UC_Btn_Down_base_jsfs3.Name = "UC_Btn_Down_base_jsfs3"
        UC_Btn_Down_base_jsfs3.Size = New System.Drawing.Size(107, 24)
        UC_Btn_Down_base_jsfs3.TabIndex = 50
        UC_Btn_Down_base_jsfs3.Text = " 结算方式"
        UC_Btn_Down_base_jsfs3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_base_jsfs3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        UC_Btn_Down_base_jsfs3.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_base_gyslb
        '
        UC_Btn_Down_base_gyslb.AutoSize = True
        UC_Btn_Down_base_gyslb.BackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_base_gyslb.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        UC_Btn_Down_base_gyslb.Cursor = System.Windows.Forms.Cursors.Hand
        UC_Btn_Down_base_gyslb.FlatAppearance.BorderSize = 0
        UC_Btn_Down_base_gyslb.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_base_gyslb.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_base_gyslb.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        UC_Btn_Down_base_gyslb.Image = CType(resources.GetObject("UC_Btn_Down_base_gyslb.Image"), System.Drawing.Image)
        UC_Btn_Down_base_gyslb.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_base_gyslb.Location = New System.Drawing.Point(140, 54)
        UC_Btn_Down_base_gyslb.Margin = New System.Windows.Forms.Padding(2)
        UC_Btn_Down_base_gyslb.Name = "UC_Btn_Down_base_gyslb"
        UC_Btn_Down_base_gyslb.Size = New System.Drawing.Size(107, 24)
        UC_Btn_Down_base_gyslb.TabIndex = 44
        UC_Btn_Down_base_gyslb.Text = " 供应商类别"
        UC_Btn_Down_base_gyslb.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_base_gyslb.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        UC_Btn_Down_base_gyslb.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_base_gysxx2
        '
        UC_Btn_Down_base_gysxx2.AutoSize = True
        UC_Btn_Down_base_gysxx2.BackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_base_gysxx2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        UC_Btn_Down_base_gysxx2.Cursor = System.Windows.Forms.Cursors.Hand
        UC_Btn_Down_base_gysxx2.FlatAppearance.BorderSize = 0
        UC_Btn_Down_base_gysxx2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_base_gysxx2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_base_gysxx2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        UC_Btn_Down_base_gysxx2.Image = CType(resources.GetObject("UC_Btn_Down_base_gysxx2.Image"), System.Drawing.Image)
        UC_Btn_Down_base_gysxx2.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_base_gysxx2.Location = New System.Drawing.Point(140, 26)
        UC_Btn_Down_base_gysxx2.Margin = New System.Windows.Forms.Padding(2)
        UC_Btn_Down_base_gysxx2.Name = "UC_Btn_Down_base_gysxx2"
        UC_Btn_Down_base_gysxx2.Size = New System.Drawing.Size(107, 24)
        UC_Btn_Down_base_gysxx2.TabIndex = 43
        UC_Btn_Down_base_gysxx2.Text = " 供应商信息"
        UC_Btn_Down_base_gysxx2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_base_gysxx2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        UC_Btn_Down_base_gysxx2.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_base_splb
        '
        UC_Btn_Down_base_splb.AutoSize = True
        UC_Btn_Down_base_splb.BackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_base_splb.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        UC_Btn_Down_base_splb.Cursor = System.Windows.Forms.Cursors.Hand
        UC_Btn_Down_base_splb.FlatAppearance.BorderSize = 0
        UC_Btn_Down_base_splb.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_base_splb.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_base_splb.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        UC_Btn_Down_base_splb.Image = CType(resources.GetObject("UC_Btn_Down_base_splb.Image"), System.Drawing.Image)
        UC_Btn_Down_base_splb.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_base_splb.Location = New System.Drawing.Point(22, 54)
        UC_Btn_Down_base_splb.Margin = New System.Windows.Forms.Padding(2)
        UC_Btn_Down_base_splb.Name = "UC_Btn_Down_base_splb"
        UC_Btn_Down_base_splb.Size = New System.Drawing.Size(107, 24)
        UC_Btn_Down_base_splb.TabIndex = 42
        UC_Btn_Down_base_splb.Text = " 商品类别"
        UC_Btn_Down_base_splb.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_base_splb.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        UC_Btn_Down_base_splb.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_base_frmdoc3
        '
        UC_Btn_Down_base_frmdoc3.AutoSize = True
        UC_Btn_Down_base_frmdoc3.BackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_base_frmdoc3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        UC_Btn_Down_base_frmdoc3.Cursor = System.Windows.Forms.Cursors.Hand
        UC_Btn_Down_base_frmdoc3.FlatAppearance.BorderSize = 0
        UC_Btn_Down_base_frmdoc3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_base_frmdoc3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_base_frmdoc3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        UC_Btn_Down_base_frmdoc3.Image = CType(resources.GetObject("UC_Btn_Down_base_frmdoc3.Image"), System.Drawing.Image)
        UC_Btn_Down_base_frmdoc3.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_base_frmdoc3.Location = New System.Drawing.Point(22, 26)
        UC_Btn_Down_base_frmdoc3.Margin = New System.Windows.Forms.Padding(2)
        UC_Btn_Down_base_frmdoc3.Name = "UC_Btn_Down_base_frmdoc3"
        UC_Btn_Down_base_frmdoc3.Size = New System.Drawing.Size(107, 24)
        UC_Btn_Down_base_frmdoc3.TabIndex = 40
        UC_Btn_Down_base_frmdoc3.Text = " 商品档案"
        UC_Btn_Down_base_frmdoc3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_base_frmdoc3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        UC_Btn_Down_base_frmdoc3.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Label1.Location = New System.Drawing.Point(22, 10)
        Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(64, 12)
        Label1.TabIndex = 39
        Label1.Text = "基础资料:"
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Label8.Location = New System.Drawing.Point(268, 10)
        Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(64, 12)
        Label8.TabIndex = 24
        Label8.Text = "查询报表:"
        '
        'Panel9
        '
        Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Panel9.Location = New System.Drawing.Point(0, 0)
        Panel9.Margin = New System.Windows.Forms.Padding(2)
        Panel9.Name = "Panel9"
        Panel9.Size = New System.Drawing.Size(794, 1)
        Panel9.TabIndex = 24
        '
        'Label9
        '
        Label9.AutoSize = True
        Label9.BackColor = System.Drawing.Color.MistyRose
        Label9.Location = New System.Drawing.Point(16, 12)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(29, 12)
        Label9.TabIndex = 16
        Label9.Text = "cgjh"
        Label9.Visible = False
        '
        'PanMid_kcgl
        '
        PanMid_kcgl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        PanMid_kcgl.Controls.Add(Uc_Btn_Mid_db)
        PanMid_kcgl.Controls.Add(Uc_Btn_Mid_kczc)
        PanMid_kcgl.Controls.Add(Uc_Btn_Mid_kcbs)
        PanMid_kcgl.Controls.Add(Uc_Btn_Mid_kcby)
        PanMid_kcgl.Controls.Add(Uc_Btn_Mid_kcpd)
        PanMid_kcgl.Controls.Add(Panel11)
        PanMid_kcgl.Controls.Add(Label12)
        PanMid_kcgl.Location = New System.Drawing.Point(230, 170)
        PanMid_kcgl.Name = "PanMid_kcgl"
        PanMid_kcgl.Size = New System.Drawing.Size(794, 543)
        PanMid_kcgl.TabIndex = 20
        PanMid_kcgl.Visible = False
        '
        'Uc_Btn_Mid_db
        '
        Uc_Btn_Mid_db.BackColor = System.Drawing.Color.Transparent
        Uc_Btn_Mid_db.BackgroundImage = CType(resources.GetObject("Uc_Btn_Mid_db.BackgroundImage"), System.Drawing.Image)
        Uc_Btn_Mid_db.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Uc_Btn_Mid_db.Cursor = System.Windows.Forms.Cursors.Hand
        Uc_Btn_Mid_db.FlatAppearance.BorderSize = 0
        Uc_Btn_Mid_db.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Uc_Btn_Mid_db.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Uc_Btn_Mid_db.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Uc_Btn_Mid_db.Location = New System.Drawing.Point(214, 174)
        Uc_Btn_Mid_db.Margin = New System.Windows.Forms.Padding(2)
        Uc_Btn_Mid_db.Name = "Uc_Btn_Mid_db"
        Uc_Btn_Mid_db.Size = New System.Drawing.Size(90, 95)
        Uc_Btn_Mid_db.TabIndex = 4
        Uc_Btn_Mid_db.UseVisualStyleBackColor = False
        '
        'Uc_Btn_Mid_kczc
        '
        Uc_Btn_Mid_kczc.BackColor = System.Drawing.Color.Transparent
        Uc_Btn_Mid_kczc.BackgroundImage = CType(resources.GetObject("Uc_Btn_Mid_kczc.BackgroundImage"), System.Drawing.Image)
        Uc_Btn_Mid_kczc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Uc_Btn_Mid_kczc.Cursor = System.Windows.Forms.Cursors.Hand
        Uc_Btn_Mid_kczc.FlatAppearance.BorderSize = 0
        Uc_Btn_Mid_kczc.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Uc_Btn_Mid_kczc.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Uc_Btn_Mid_kczc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Uc_Btn_Mid_kczc.Location = New System.Drawing.Point(62, 174)
        Uc_Btn_Mid_kczc.Margin = New System.Windows.Forms.Padding(2)
        Uc_Btn_Mid_kczc.Name = "Uc_Btn_Mid_kczc"
        Uc_Btn_Mid_kczc.Size = New System.Drawing.Size(90, 95)
        Uc_Btn_Mid_kczc.TabIndex = 3
        Uc_Btn_Mid_kczc.UseVisualStyleBackColor = False
        '
        'Uc_Btn_Mid_kcbs
        '
        Uc_Btn_Mid_kcbs.BackColor = System.Drawing.Color.Transparent
        Uc_Btn_Mid_kcbs.BackgroundImage = CType(resources.GetObject("Uc_Btn_Mid_kcbs.BackgroundImage"), System.Drawing.Image)
        Uc_Btn_Mid_kcbs.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Uc_Btn_Mid_kcbs.Cursor = System.Windows.Forms.Cursors.Hand
        Uc_Btn_Mid_kcbs.FlatAppearance.BorderSize = 0
        Uc_Btn_Mid_kcbs.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Uc_Btn_Mid_kcbs.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Uc_Btn_Mid_kcbs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Uc_Btn_Mid_kcbs.Location = New System.Drawing.Point(359, 42)
        Uc_Btn_Mid_kcbs.Margin = New System.Windows.Forms.Padding(2)
        Uc_Btn_Mid_kcbs.Name = "Uc_Btn_Mid_kcbs"
        Uc_Btn_Mid_kcbs.Size = New System.Drawing.Size(90, 95)
        Uc_Btn_Mid_kcbs.TabIndex = 2
        Uc_Btn_Mid_kcbs.UseVisualStyleBackColor = False
        '
        'Uc_Btn_Mid_kcby
        '
        Uc_Btn_Mid_kcby.BackColor = System.Drawing.Color.Transparent
        Uc_Btn_Mid_kcby.BackgroundImage = CType(resources.GetObject("Uc_Btn_Mid_kcby.BackgroundImage"), System.Drawing.Image)
        Uc_Btn_Mid_kcby.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Uc_Btn_Mid_kcby.Cursor = System.Windows.Forms.Cursors.Hand
        Uc_Btn_Mid_kcby.FlatAppearance.BorderSize = 0
        Uc_Btn_Mid_kcby.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Uc_Btn_Mid_kcby.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Uc_Btn_Mid_kcby.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Uc_Btn_Mid_kcby.Location = New System.Drawing.Point(214, 42)
        Uc_Btn_Mid_kcby.Margin = New System.Windows.Forms.Padding(2)
        Uc_Btn_Mid_kcby.Name = "Uc_Btn_Mid_kcby"
        Uc_Btn_Mid_kcby.Size = New System.Drawing.Size(90, 95)
        Uc_Btn_Mid_kcby.TabIndex = 1
        Uc_Btn_Mid_kcby.UseVisualStyleBackColor = False
        '
        'Uc_Btn_Mid_kcpd
        '
        Uc_Btn_Mid_kcpd.BackColor = System.Drawing.Color.Transparent
        Uc_Btn_Mid_kcpd.BackgroundImage = CType(resources.GetObject("Uc_Btn_Mid_kcpd.BackgroundImage"), System.Drawing.Image)
        Uc_Btn_Mid_kcpd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Uc_Btn_Mid_kcpd.Cursor = System.Windows.Forms.Cursors.Hand
        Uc_Btn_Mid_kcpd.FlatAppearance.BorderSize = 0
        Uc_Btn_Mid_kcpd.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Uc_Btn_Mid_kcpd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Uc_Btn_Mid_kcpd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Uc_Btn_Mid_kcpd.Location = New System.Drawing.Point(62, 42)
        Uc_Btn_Mid_kcpd.Margin = New System.Windows.Forms.Padding(2)
        Uc_Btn_Mid_kcpd.Name = "Uc_Btn_Mid_kcpd"
        Uc_Btn_Mid_kcpd.Size = New System.Drawing.Size(90, 95)
        Uc_Btn_Mid_kcpd.TabIndex = 0
        Uc_Btn_Mid_kcpd.UseVisualStyleBackColor = False
        '
        'Panel11
        '
        Panel11.BackColor = System.Drawing.Color.Gainsboro
        Panel11.Controls.Add(UC_Btn_Down_report_zhcw4)
        Panel11.Controls.Add(UC_Btn_Down_report_zhywy4)
        Panel11.Controls.Add(UC_Btn_Down_report_zhhy4)
        Panel11.Controls.Add(UC_Btn_Down_report_zhcg4)
        Panel11.Controls.Add(UC_Btn_Down_report_zhgys4)
        Panel11.Controls.Add(UC_Btn_Down_report_zhxs4)
        Panel11.Controls.Add(UC_Btn_Down_report_zhkh4)
        Panel11.Controls.Add(UC_Btn_Down_report_zhkc4)
        Panel11.Controls.Add(UC_Btn_Down_report_zhcx4)
        Panel11.Controls.Add(UC_Btn_Down_base_ywdjbz2)
        Panel11.Controls.Add(UC_Btn_Down_base_storename4)
        Panel11.Controls.Add(UC_Btn_Down_base_splb2)
        Panel11.Controls.Add(UC_Btn_Down_base_frmdoc4)
        Panel11.Controls.Add(Label10)
        Panel11.Controls.Add(Label11)
        Panel11.Controls.Add(Panel12)
        Panel11.Dock = System.Windows.Forms.DockStyle.Bottom
        Panel11.Location = New System.Drawing.Point(0, 423)
        Panel11.Margin = New System.Windows.Forms.Padding(2)
        Panel11.Name = "Panel11"
        Panel11.Size = New System.Drawing.Size(794, 120)
        Panel11.TabIndex = 22
        '
        'UC_Btn_Down_report_zhcw4
        '
        UC_Btn_Down_report_zhcw4.AutoSize = True
        UC_Btn_Down_report_zhcw4.BackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhcw4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        UC_Btn_Down_report_zhcw4.Cursor = System.Windows.Forms.Cursors.Hand
        UC_Btn_Down_report_zhcw4.FlatAppearance.BorderSize = 0
        UC_Btn_Down_report_zhcw4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhcw4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhcw4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        UC_Btn_Down_report_zhcw4.Image = CType(resources.GetObject("UC_Btn_Down_report_zhcw4.Image"), System.Drawing.Image)
        UC_Btn_Down_report_zhcw4.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhcw4.Location = New System.Drawing.Point(535, 84)
        UC_Btn_Down_report_zhcw4.Margin = New System.Windows.Forms.Padding(2)
        UC_Btn_Down_report_zhcw4.Name = "UC_Btn_Down_report_zhcw4"
        UC_Btn_Down_report_zhcw4.Size = New System.Drawing.Size(120, 23)
        UC_Btn_Down_report_zhcw4.TabIndex = 77
        UC_Btn_Down_report_zhcw4.Text = " 财务、运营"
        UC_Btn_Down_report_zhcw4.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhcw4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        UC_Btn_Down_report_zhcw4.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhywy4
        '
        UC_Btn_Down_report_zhywy4.AutoSize = True
        UC_Btn_Down_report_zhywy4.BackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhywy4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        UC_Btn_Down_report_zhywy4.Cursor = System.Windows.Forms.Cursors.Hand
        UC_Btn_Down_report_zhywy4.FlatAppearance.BorderSize = 0
        UC_Btn_Down_report_zhywy4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhywy4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhywy4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        UC_Btn_Down_report_zhywy4.Image = CType(resources.GetObject("UC_Btn_Down_report_zhywy4.Image"), System.Drawing.Image)
        UC_Btn_Down_report_zhywy4.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhywy4.Location = New System.Drawing.Point(403, 84)
        UC_Btn_Down_report_zhywy4.Margin = New System.Windows.Forms.Padding(2)
        UC_Btn_Down_report_zhywy4.Name = "UC_Btn_Down_report_zhywy4"
        UC_Btn_Down_report_zhywy4.Size = New System.Drawing.Size(120, 23)
        UC_Btn_Down_report_zhywy4.TabIndex = 76
        UC_Btn_Down_report_zhywy4.Text = " 业务员报表"
        UC_Btn_Down_report_zhywy4.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhywy4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        UC_Btn_Down_report_zhywy4.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhhy4
        '
        UC_Btn_Down_report_zhhy4.AutoSize = True
        UC_Btn_Down_report_zhhy4.BackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhhy4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        UC_Btn_Down_report_zhhy4.Cursor = System.Windows.Forms.Cursors.Hand
        UC_Btn_Down_report_zhhy4.FlatAppearance.BorderSize = 0
        UC_Btn_Down_report_zhhy4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhhy4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhhy4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        UC_Btn_Down_report_zhhy4.Image = CType(resources.GetObject("UC_Btn_Down_report_zhhy4.Image"), System.Drawing.Image)
        UC_Btn_Down_report_zhhy4.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhhy4.Location = New System.Drawing.Point(271, 84)
        UC_Btn_Down_report_zhhy4.Margin = New System.Windows.Forms.Padding(2)
        UC_Btn_Down_report_zhhy4.Name = "UC_Btn_Down_report_zhhy4"
        UC_Btn_Down_report_zhhy4.Size = New System.Drawing.Size(120, 23)
        UC_Btn_Down_report_zhhy4.TabIndex = 75
        UC_Btn_Down_report_zhhy4.Text = " 会员报表"
        UC_Btn_Down_report_zhhy4.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhhy4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        UC_Btn_Down_report_zhhy4.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhcg4
        '
        UC_Btn_Down_report_zhcg4.AutoSize = True
        UC_Btn_Down_report_zhcg4.BackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhcg4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        UC_Btn_Down_report_zhcg4.Cursor = System.Windows.Forms.Cursors.Hand
        UC_Btn_Down_report_zhcg4.FlatAppearance.BorderSize = 0
        UC_Btn_Down_report_zhcg4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhcg4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhcg4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        UC_Btn_Down_report_zhcg4.Image = CType(resources.GetObject("UC_Btn_Down_report_zhcg4.Image"), System.Drawing.Image)
        UC_Btn_Down_report_zhcg4.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhcg4.Location = New System.Drawing.Point(535, 54)
        UC_Btn_Down_report_zhcg4.Margin = New System.Windows.Forms.Padding(2)
        UC_Btn_Down_report_zhcg4.Name = "UC_Btn_Down_report_zhcg4"
        UC_Btn_Down_report_zhcg4.Size = New System.Drawing.Size(120, 23)
        UC_Btn_Down_report_zhcg4.TabIndex = 74
        UC_Btn_Down_report_zhcg4.Text = " 采购报表"
        UC_Btn_Down_report_zhcg4.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhcg4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        UC_Btn_Down_report_zhcg4.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhgys4
        '
        UC_Btn_Down_report_zhgys4.AutoSize = True
        UC_Btn_Down_report_zhgys4.BackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhgys4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        UC_Btn_Down_report_zhgys4.Cursor = System.Windows.Forms.Cursors.Hand
        UC_Btn_Down_report_zhgys4.FlatAppearance.BorderSize = 0
        UC_Btn_Down_report_zhgys4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhgys4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhgys4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        UC_Btn_Down_report_zhgys4.Image = CType(resources.GetObject("UC_Btn_Down_report_zhgys4.Image"), System.Drawing.Image)
        UC_Btn_Down_report_zhgys4.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhgys4.Location = New System.Drawing.Point(535, 26)
        UC_Btn_Down_report_zhgys4.Margin = New System.Windows.Forms.Padding(2)
        UC_Btn_Down_report_zhgys4.Name = "UC_Btn_Down_report_zhgys4"
        UC_Btn_Down_report_zhgys4.Size = New System.Drawing.Size(120, 23)
        UC_Btn_Down_report_zhgys4.TabIndex = 73
        UC_Btn_Down_report_zhgys4.Text = " 供应商报表"
        UC_Btn_Down_report_zhgys4.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhgys4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        UC_Btn_Down_report_zhgys4.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhxs4
        '
        UC_Btn_Down_report_zhxs4.AutoSize = True
        UC_Btn_Down_report_zhxs4.BackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhxs4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        UC_Btn_Down_report_zhxs4.Cursor = System.Windows.Forms.Cursors.Hand
        UC_Btn_Down_report_zhxs4.FlatAppearance.BorderSize = 0
        UC_Btn_Down_report_zhxs4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhxs4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhxs4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        UC_Btn_Down_report_zhxs4.Image = CType(resources.GetObject("UC_Btn_Down_report_zhxs4.Image"), System.Drawing.Image)
        UC_Btn_Down_report_zhxs4.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhxs4.Location = New System.Drawing.Point(403, 54)
        UC_Btn_Down_report_zhxs4.Margin = New System.Windows.Forms.Padding(2)
        UC_Btn_Down_report_zhxs4.Name = "UC_Btn_Down_report_zhxs4"
        UC_Btn_Down_report_zhxs4.Size = New System.Drawing.Size(120, 23)
        UC_Btn_Down_report_zhxs4.TabIndex = 72
        UC_Btn_Down_report_zhxs4.Text = " 销售报表"
        UC_Btn_Down_report_zhxs4.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhxs4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        UC_Btn_Down_report_zhxs4.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report_zhkh4
        '
        UC_Btn_Down_report_zhkh4.AutoSize = True
        UC_Btn_Down_report_zhkh4.BackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhkh4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        UC_Btn_Down_report_zhkh4.Cursor = System.Windows.Forms.Cursors.Hand
        UC_Btn_Down_report_zhkh4.FlatAppearance.BorderSize = 0
        UC_Btn_Down_report_zhkh4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhkh4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        UC_Btn_Down_report_zhkh4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        UC_Btn_Down_report_zhkh4.Image = CType(resources.GetObject("UC_Btn_Down_report_zhkh4.Image"), System.Drawing.Image)
        UC_Btn_Down_report_zhkh4.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhkh4.Location = New System.Drawing.Point(403, 26)
        UC_Btn_Down_report_zhkh4.Margin = New System.Windows.Forms.Padding(2)
        UC_Btn_Down_report_zhkh4.Name = "UC_Btn_Down_report_zhkh4"
        UC_Btn_Down_report_zhkh4.Size = New System.Drawing.Size(120, 23)
        UC_Btn_Down_report_zhkh4.TabIndex = 71
        UC_Btn_Down_report_zhkh4.Text = " 客户报表"
        UC_Btn_Down_report_zhkh4.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        UC_Btn_Down_report_zhkh4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
    End Sub

End Class
