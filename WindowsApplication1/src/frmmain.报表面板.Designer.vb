Partial Class frmmain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmmain))
        Me.UC_Btn_Down_report11.Location = New System.Drawing.Point(60, 437)
        Me.UC_Btn_Down_report11.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report11.Name = "UC_Btn_Down_report11"
        Me.UC_Btn_Down_report11.Size = New System.Drawing.Size(120, 25)
        Me.UC_Btn_Down_report11.TabIndex = 55
        Me.UC_Btn_Down_report11.Text = " 出入金查询"
        Me.UC_Btn_Down_report11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report11.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report11.UseVisualStyleBackColor = False
        Me.UC_Btn_Down_report11.Visible = False
        '
        'UC_Btn_Down_report12
        '
        Me.UC_Btn_Down_report12.AutoSize = True
        Me.UC_Btn_Down_report12.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report12.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report12.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report12.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report12.Image = CType(resources.GetObject("UC_Btn_Down_report12.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report12.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report12.Location = New System.Drawing.Point(60, 408)
        Me.UC_Btn_Down_report12.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report12.Name = "UC_Btn_Down_report12"
        Me.UC_Btn_Down_report12.Size = New System.Drawing.Size(120, 25)
        Me.UC_Btn_Down_report12.TabIndex = 54
        Me.UC_Btn_Down_report12.Text = " 盘点单查询"
        Me.UC_Btn_Down_report12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report12.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report12.UseVisualStyleBackColor = False
        Me.UC_Btn_Down_report12.Visible = False
        '
        'BtnShortCuts_Keys
        '
        Me.BtnShortCuts_Keys.AutoSize = True
        Me.BtnShortCuts_Keys.BackColor = System.Drawing.Color.Transparent
        Me.BtnShortCuts_Keys.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnShortCuts_Keys.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnShortCuts_Keys.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnShortCuts_Keys.FlatAppearance.BorderColor = System.Drawing.Color.PowderBlue
        Me.BtnShortCuts_Keys.FlatAppearance.BorderSize = 0
        Me.BtnShortCuts_Keys.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.BtnShortCuts_Keys.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.BtnShortCuts_Keys.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnShortCuts_Keys.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnShortCuts_Keys.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnShortCuts_Keys.Location = New System.Drawing.Point(765, 0)
        Me.BtnShortCuts_Keys.Margin = New System.Windows.Forms.Padding(0)
        Me.BtnShortCuts_Keys.Name = "BtnShortCuts_Keys"
        Me.BtnShortCuts_Keys.Padding = New System.Windows.Forms.Padding(10, 0, 6, 0)
        Me.BtnShortCuts_Keys.Size = New System.Drawing.Size(70, 30)
        Me.BtnShortCuts_Keys.TabIndex = 9
        Me.BtnShortCuts_Keys.Text = "快捷键"
        Me.BtnShortCuts_Keys.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnShortCuts_Keys.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report13
        '
        Me.UC_Btn_Down_report13.AutoSize = True
        Me.UC_Btn_Down_report13.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report13.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report13.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report13.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report13.Image = CType(resources.GetObject("UC_Btn_Down_report13.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report13.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report13.Location = New System.Drawing.Point(60, 379)
        Me.UC_Btn_Down_report13.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report13.Name = "UC_Btn_Down_report13"
        Me.UC_Btn_Down_report13.Size = New System.Drawing.Size(127, 25)
        Me.UC_Btn_Down_report13.TabIndex = 53
        Me.UC_Btn_Down_report13.Text = " 采购进货单查询"
        Me.UC_Btn_Down_report13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report13.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report13.UseVisualStyleBackColor = False
        Me.UC_Btn_Down_report13.Visible = False
        '
        'UC_Btn_Down_report14
        '
        Me.UC_Btn_Down_report14.AutoSize = True
        Me.UC_Btn_Down_report14.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report14.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report14.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report14.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report14.Image = CType(resources.GetObject("UC_Btn_Down_report14.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report14.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report14.Location = New System.Drawing.Point(60, 350)
        Me.UC_Btn_Down_report14.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report14.Name = "UC_Btn_Down_report14"
        Me.UC_Btn_Down_report14.Size = New System.Drawing.Size(120, 25)
        Me.UC_Btn_Down_report14.TabIndex = 52
        Me.UC_Btn_Down_report14.Text = " 费用支出查询"
        Me.UC_Btn_Down_report14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report14.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report14.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report15
        '
        Me.UC_Btn_Down_report15.AutoSize = True
        Me.UC_Btn_Down_report15.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report15.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report15.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report15.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report15.Image = CType(resources.GetObject("UC_Btn_Down_report15.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report15.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report15.Location = New System.Drawing.Point(60, 322)
        Me.UC_Btn_Down_report15.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report15.Name = "UC_Btn_Down_report15"
        Me.UC_Btn_Down_report15.Size = New System.Drawing.Size(120, 25)
        Me.UC_Btn_Down_report15.TabIndex = 51
        Me.UC_Btn_Down_report15.Text = " 其它收入查询"
        Me.UC_Btn_Down_report15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report15.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report15.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report16
        '
        Me.UC_Btn_Down_report16.AutoSize = True
        Me.UC_Btn_Down_report16.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report16.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report16.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report16.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report16.Image = CType(resources.GetObject("UC_Btn_Down_report16.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report16.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report16.Location = New System.Drawing.Point(60, 293)
        Me.UC_Btn_Down_report16.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report16.Name = "UC_Btn_Down_report16"
        Me.UC_Btn_Down_report16.Size = New System.Drawing.Size(120, 25)
        Me.UC_Btn_Down_report16.TabIndex = 50
        Me.UC_Btn_Down_report16.Text = " 调拨单查询"
        Me.UC_Btn_Down_report16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report16.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report16.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report5
        '
        Me.UC_Btn_Down_report5.AutoSize = True
        Me.UC_Btn_Down_report5.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report5.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report5.Image = CType(resources.GetObject("UC_Btn_Down_report5.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report5.Location = New System.Drawing.Point(59, 264)
        Me.UC_Btn_Down_report5.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report5.Name = "UC_Btn_Down_report5"
        Me.UC_Btn_Down_report5.Size = New System.Drawing.Size(120, 25)
        Me.UC_Btn_Down_report5.TabIndex = 49
        Me.UC_Btn_Down_report5.Text = " 报溢单查询"
        Me.UC_Btn_Down_report5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report5.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report6
        '
        Me.UC_Btn_Down_report6.AutoSize = True
        Me.UC_Btn_Down_report6.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report6.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report6.Image = CType(resources.GetObject("UC_Btn_Down_report6.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report6.Location = New System.Drawing.Point(59, 235)
        Me.UC_Btn_Down_report6.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report6.Name = "UC_Btn_Down_report6"
        Me.UC_Btn_Down_report6.Size = New System.Drawing.Size(120, 25)
        Me.UC_Btn_Down_report6.TabIndex = 48
        Me.UC_Btn_Down_report6.Text = " 报损单查询"
        Me.UC_Btn_Down_report6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report6.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report7
        '
        Me.UC_Btn_Down_report7.AutoSize = True
        Me.UC_Btn_Down_report7.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report7.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report7.Image = CType(resources.GetObject("UC_Btn_Down_report7.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report7.Location = New System.Drawing.Point(59, 206)
        Me.UC_Btn_Down_report7.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report7.Name = "UC_Btn_Down_report7"
        Me.UC_Btn_Down_report7.Size = New System.Drawing.Size(120, 25)
        Me.UC_Btn_Down_report7.TabIndex = 47
        Me.UC_Btn_Down_report7.Text = " 转仓单查询"
        Me.UC_Btn_Down_report7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report7.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report8
        '
        Me.UC_Btn_Down_report8.AutoSize = True
        Me.UC_Btn_Down_report8.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report8.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report8.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report8.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report8.Image = CType(resources.GetObject("UC_Btn_Down_report8.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report8.Location = New System.Drawing.Point(59, 178)
        Me.UC_Btn_Down_report8.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report8.Name = "UC_Btn_Down_report8"
        Me.UC_Btn_Down_report8.Size = New System.Drawing.Size(120, 25)
        Me.UC_Btn_Down_report8.TabIndex = 46
        Me.UC_Btn_Down_report8.Text = " 盘点单查询"
        Me.UC_Btn_Down_report8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report8.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report1
        '
        Me.UC_Btn_Down_report1.AutoSize = True
        Me.UC_Btn_Down_report1.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report1.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report1.Image = CType(resources.GetObject("UC_Btn_Down_report1.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report1.Location = New System.Drawing.Point(59, 149)
        Me.UC_Btn_Down_report1.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report1.Name = "UC_Btn_Down_report1"
        Me.UC_Btn_Down_report1.Size = New System.Drawing.Size(127, 25)
        Me.UC_Btn_Down_report1.TabIndex = 45
        Me.UC_Btn_Down_report1.Text = " 采购进货单查询"
        Me.UC_Btn_Down_report1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report1.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report2
        '
        Me.UC_Btn_Down_report2.AutoSize = True
        Me.UC_Btn_Down_report2.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report2.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report2.Image = CType(resources.GetObject("UC_Btn_Down_report2.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report2.Location = New System.Drawing.Point(59, 120)
        Me.UC_Btn_Down_report2.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report2.Name = "UC_Btn_Down_report2"
        Me.UC_Btn_Down_report2.Size = New System.Drawing.Size(127, 25)
        Me.UC_Btn_Down_report2.TabIndex = 44
        Me.UC_Btn_Down_report2.Text = " 批发销售单查询"
        Me.UC_Btn_Down_report2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report2.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report3
        '
        Me.UC_Btn_Down_report3.AutoSize = True
        Me.UC_Btn_Down_report3.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report3.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report3.Image = CType(resources.GetObject("UC_Btn_Down_report3.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report3.Location = New System.Drawing.Point(59, 91)
        Me.UC_Btn_Down_report3.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report3.Name = "UC_Btn_Down_report3"
        Me.UC_Btn_Down_report3.Size = New System.Drawing.Size(120, 25)
        Me.UC_Btn_Down_report3.TabIndex = 43
        Me.UC_Btn_Down_report3.Text = " 出入金查询"
        Me.UC_Btn_Down_report3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report3.UseVisualStyleBackColor = False
        '
        'UC_Btn_Down_report4
        '
        Me.UC_Btn_Down_report4.AutoSize = True
        Me.UC_Btn_Down_report4.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report4.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report4.Image = CType(resources.GetObject("UC_Btn_Down_report4.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report4.Location = New System.Drawing.Point(59, 62)
        Me.UC_Btn_Down_report4.Margin = New System.Windows.Forms.Padding(2)
        Me.UC_Btn_Down_report4.Name = "UC_Btn_Down_report4"
        Me.UC_Btn_Down_report4.Size = New System.Drawing.Size(120, 25)
        Me.UC_Btn_Down_report4.TabIndex = 42
        Me.UC_Btn_Down_report4.Text = " 零售单查询"
        Me.UC_Btn_Down_report4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.UC_Btn_Down_report4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report4.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("微软雅黑", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label20.Location = New System.Drawing.Point(39, 28)
        Me.Label20.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(74, 22)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "单据查询"
        '
        'TimerAutoBak
        '
        Me.TimerAutoBak.Enabled = True
        Me.TimerAutoBak.Interval = 60000
        '
        'TimerSoft_update
        '
        Me.TimerSoft_update.Interval = 1000
        '
        'ContextMenuStrip_djj
        '
        Me.ContextMenuStrip_djj.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.查询代金券ToolStripMenuItem1, Me.ToolStripMenuItem16, Me.新增代金券ToolStripMenuItem1, Me.零售自动赠券ToolStripMenuItem1})
        Me.ContextMenuStrip_djj.Name = "ContextMenuStrip_djj"
        Me.ContextMenuStrip_djj.Size = New System.Drawing.Size(209, 76)
        '
        '查询代金券ToolStripMenuItem1
        '
        Me.查询代金券ToolStripMenuItem1.Name = "查询代金券ToolStripMenuItem1"
        Me.查询代金券ToolStripMenuItem1.Size = New System.Drawing.Size(208, 22)
        Me.查询代金券ToolStripMenuItem1.Text = "查询代金券"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(205, 6)
        '
        '新增代金券ToolStripMenuItem1
        '
        Me.新增代金券ToolStripMenuItem1.Name = "新增代金券ToolStripMenuItem1"
        Me.新增代金券ToolStripMenuItem1.Size = New System.Drawing.Size(208, 22)
        Me.新增代金券ToolStripMenuItem1.Text = "手工新增代金券"
        '
        '零售自动赠券ToolStripMenuItem1
        '
        Me.零售自动赠券ToolStripMenuItem1.Name = "零售自动赠券ToolStripMenuItem1"
        Me.零售自动赠券ToolStripMenuItem1.Size = New System.Drawing.Size(208, 22)
        Me.零售自动赠券ToolStripMenuItem1.Text = "零售自动赠送代金券活动"
        '
        'UC_Btn_Down_report_jybb
        '
        Me.UC_Btn_Down_report_jybb.AutoSize = True
        Me.UC_Btn_Down_report_jybb.BackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_jybb.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UC_Btn_Down_report_jybb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UC_Btn_Down_report_jybb.FlatAppearance.BorderSize = 0
        Me.UC_Btn_Down_report_jybb.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_jybb.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.UC_Btn_Down_report_jybb.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.UC_Btn_Down_report_jybb.Image = CType(resources.GetObject("UC_Btn_Down_report_jybb.Image"), System.Drawing.Image)
        Me.UC_Btn_Down_report_jybb.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_jybb.Location = New System.Drawing.Point(0, 32)
        Me.UC_Btn_Down_report_jybb.Name = "UC_Btn_Down_report_jybb"
        Me.UC_Btn_Down_report_jybb.Size = New System.Drawing.Size(160, 29)
        Me.UC_Btn_Down_report_jybb.TabIndex = 41
        Me.UC_Btn_Down_report_jybb.Text = " 综合查询"
        Me.UC_Btn_Down_report_jybb.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.UC_Btn_Down_report_jybb.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UC_Btn_Down_report_jybb.UseVisualStyleBackColor = False
        Me.UC_Btn_Down_report_jybb.Visible = False
        '
        'frmmain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1020, 714)
        Me.Controls.Add(Me.PanMid_systool)
        Me.Controls.Add(Me.PanMid_qtyw)
        Me.Controls.Add(Me.PanMid_kcgl)
        Me.Controls.Add(Me.PanMid_cgjh)
        Me.Controls.Add(Me.PanMid_sale)
        Me.Controls.Add(Me.PanMid_base)
        Me.Controls.Add(Me.PanMid_report)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Pan_Left)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.KeyPreview = True
        Me.Name = "frmmain"
        Me.Text = "大洋服装鞋帽销售系统"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Pan_Left.ResumeLayout(False)
        Me.Pan_Left.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanMid_base.ResumeLayout(False)
        Me.PanMid_base.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.ContextMenu_kcgl.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.PanMid_sale.ResumeLayout(False)
        Me.PanMid_sale.PerformLayout()
        Me.PanMid_cgjh.ResumeLayout(False)
        Me.PanMid_cgjh.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.PanMid_kcgl.ResumeLayout(False)
        Me.PanMid_kcgl.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.PanMid_qtyw.ResumeLayout(False)
        Me.PanMid_qtyw.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.PanMid_systool.ResumeLayout(False)
        Me.PanMid_systool.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.ContextMenu_tool.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ContextMenu_ShortCuts_Key.ResumeLayout(False)
        Me.PanMid_report.ResumeLayout(False)
        Me.PanMid_report.PerformLayout()
        Me.ContextMenuStrip_djj.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
