<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmdjj_find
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
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.chkyxq_start = New System.Windows.Forms.CheckBox()
        Me.DTPyxq_start1 = New System.Windows.Forms.DateTimePicker()
        Me.BtnDgvSet = New System.Windows.Forms.Button()
        Me.BtnPrn = New System.Windows.Forms.Button()
        Me.BtnSelect_jhm_2 = New System.Windows.Forms.Button()
        Me.BtnSelect_jhm_1 = New System.Windows.Forms.Button()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BtnHelp = New System.Windows.Forms.Button()
        Me.btnlook_crjjr = New System.Windows.Forms.Button()
        Me.btnchg_mult = New System.Windows.Forms.Button()
        Me.btnchg = New System.Windows.Forms.Button()
        Me.BtnFind = New System.Windows.Forms.Button()
        Me.Pan_btn = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Pan_find = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DTPyxq_end2 = New System.Windows.Forms.DateTimePicker()
        Me.DTPyxq_end1 = New System.Windows.Forms.DateTimePicker()
        Me.chkyxq_end = New System.Windows.Forms.CheckBox()
        Me.chkje = New System.Windows.Forms.CheckBox()
        Me.cmbonlyhy = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtjhm = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtmc = New System.Windows.Forms.TextBox()
        Me.txthykh = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NUDje = New System.Windows.Forms.NumericUpDown()
        Me.cmbsyfs = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbzt = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DTPyxq_start2 = New System.Windows.Forms.DateTimePicker()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Pan_btn.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Pan_find.SuspendLayout()
        CType(Me.NUDje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(1120, 6)
        Me.Btnclose.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(87, 38)
        Me.Btnclose.TabIndex = 11
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'chkyxq_start
        '
        Me.chkyxq_start.AutoSize = True
        Me.chkyxq_start.Location = New System.Drawing.Point(31, 127)
        Me.chkyxq_start.Margin = New System.Windows.Forms.Padding(4)
        Me.chkyxq_start.Name = "chkyxq_start"
        Me.chkyxq_start.Size = New System.Drawing.Size(135, 19)
        Me.chkyxq_start.TabIndex = 6
        Me.chkyxq_start.Text = "起始有效期: 从"
        Me.chkyxq_start.UseVisualStyleBackColor = True
        '
        'DTPyxq_start1
        '
        Me.DTPyxq_start1.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPyxq_start1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPyxq_start1.Location = New System.Drawing.Point(186, 121)
        Me.DTPyxq_start1.Margin = New System.Windows.Forms.Padding(4)
        Me.DTPyxq_start1.Name = "DTPyxq_start1"
        Me.DTPyxq_start1.Size = New System.Drawing.Size(206, 25)
        Me.DTPyxq_start1.TabIndex = 7
        '
        'BtnDgvSet
        '
        Me.BtnDgvSet.AutoSize = True
        Me.BtnDgvSet.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnDgvSet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDgvSet.Location = New System.Drawing.Point(946, 6)
        Me.BtnDgvSet.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnDgvSet.Name = "BtnDgvSet"
        Me.BtnDgvSet.Size = New System.Drawing.Size(87, 38)
        Me.BtnDgvSet.TabIndex = 9
        Me.BtnDgvSet.Text = "表格设置"
        Me.BtnDgvSet.UseVisualStyleBackColor = True
        '
        'BtnPrn
        '
        Me.BtnPrn.AutoSize = True
        Me.BtnPrn.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnPrn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrn.Location = New System.Drawing.Point(838, 6)
        Me.BtnPrn.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnPrn.Name = "BtnPrn"
        Me.BtnPrn.Size = New System.Drawing.Size(108, 38)
        Me.BtnPrn.TabIndex = 8
        Me.BtnPrn.Text = "&P 打印、导出"
        Me.BtnPrn.UseVisualStyleBackColor = True
        '
        'BtnSelect_jhm_2
        '
        Me.BtnSelect_jhm_2.AutoSize = True
        Me.BtnSelect_jhm_2.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnSelect_jhm_2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelect_jhm_2.Location = New System.Drawing.Point(751, 6)
        Me.BtnSelect_jhm_2.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSelect_jhm_2.Name = "BtnSelect_jhm_2"
        Me.BtnSelect_jhm_2.Size = New System.Drawing.Size(87, 38)
        Me.BtnSelect_jhm_2.TabIndex = 7
        Me.BtnSelect_jhm_2.Text = "&M 多选"
        Me.BtnSelect_jhm_2.UseVisualStyleBackColor = True
        '
        'BtnSelect_jhm_1
        '
        Me.BtnSelect_jhm_1.AutoSize = True
        Me.BtnSelect_jhm_1.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnSelect_jhm_1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelect_jhm_1.Location = New System.Drawing.Point(664, 6)
        Me.BtnSelect_jhm_1.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSelect_jhm_1.Name = "BtnSelect_jhm_1"
        Me.BtnSelect_jhm_1.Size = New System.Drawing.Size(87, 38)
        Me.BtnSelect_jhm_1.TabIndex = 6
        Me.BtnSelect_jhm_1.Text = "&S 单选"
        Me.BtnSelect_jhm_1.UseVisualStyleBackColor = True
        '
        'DGV
        '
        Me.DGV.AllowDrop = True
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToOrderColumns = True
        Me.DGV.AllowUserToResizeRows = False
        Me.DGV.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV.Location = New System.Drawing.Point(0, 343)
        Me.DGV.Margin = New System.Windows.Forms.Padding(4)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowTemplate.Height = 23
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.Size = New System.Drawing.Size(1244, 309)
        Me.DGV.TabIndex = 0
        '
        'BtnAdd
        '
        Me.BtnAdd.AutoSize = True
        Me.BtnAdd.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnAdd.Location = New System.Drawing.Point(93, 6)
        Me.BtnAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(87, 38)
        Me.BtnAdd.TabIndex = 1
        Me.BtnAdd.Text = "&A 增加券"
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'BtnDel
        '
        Me.BtnDel.AutoSize = True
        Me.BtnDel.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnDel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDel.Location = New System.Drawing.Point(455, 6)
        Me.BtnDel.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(87, 38)
        Me.BtnDel.TabIndex = 4
        Me.BtnDel.Text = "&D 删除券"
        Me.BtnDel.UseVisualStyleBackColor = True
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(13, 9)
        Me.LBmain.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(90, 25)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "代金券"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Btnclose)
        Me.Panel2.Controls.Add(Me.BtnHelp)
        Me.Panel2.Controls.Add(Me.BtnDgvSet)
        Me.Panel2.Controls.Add(Me.BtnPrn)
        Me.Panel2.Controls.Add(Me.BtnSelect_jhm_2)
        Me.Panel2.Controls.Add(Me.BtnSelect_jhm_1)
        Me.Panel2.Controls.Add(Me.btnlook_crjjr)
        Me.Panel2.Controls.Add(Me.BtnDel)
        Me.Panel2.Controls.Add(Me.btnchg_mult)
        Me.Panel2.Controls.Add(Me.btnchg)
        Me.Panel2.Controls.Add(Me.BtnAdd)
        Me.Panel2.Controls.Add(Me.BtnFind)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(6)
        Me.Panel2.Size = New System.Drawing.Size(1240, 50)
        Me.Panel2.TabIndex = 0
        '
        'BtnHelp
        '
        Me.BtnHelp.AutoSize = True
        Me.BtnHelp.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnHelp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnHelp.Location = New System.Drawing.Point(1033, 6)
        Me.BtnHelp.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnHelp.Name = "BtnHelp"
        Me.BtnHelp.Size = New System.Drawing.Size(87, 38)
        Me.BtnHelp.TabIndex = 10
        Me.BtnHelp.Text = "&H 帮助"
        Me.BtnHelp.UseVisualStyleBackColor = True
        '
        'btnlook_crjjr
        '
        Me.btnlook_crjjr.AutoSize = True
        Me.btnlook_crjjr.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnlook_crjjr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnlook_crjjr.Location = New System.Drawing.Point(542, 6)
        Me.btnlook_crjjr.Margin = New System.Windows.Forms.Padding(4)
        Me.btnlook_crjjr.Name = "btnlook_crjjr"
        Me.btnlook_crjjr.Size = New System.Drawing.Size(122, 38)
        Me.btnlook_crjjr.TabIndex = 5
        Me.btnlook_crjjr.Text = "查看券使用记录"
        Me.btnlook_crjjr.UseVisualStyleBackColor = True
        '
        'btnchg_mult
        '
        Me.btnchg_mult.AutoSize = True
        Me.btnchg_mult.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnchg_mult.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnchg_mult.Location = New System.Drawing.Point(318, 6)
        Me.btnchg_mult.Margin = New System.Windows.Forms.Padding(4)
        Me.btnchg_mult.Name = "btnchg_mult"
        Me.btnchg_mult.Size = New System.Drawing.Size(137, 38)
        Me.btnchg_mult.TabIndex = 3
        Me.btnchg_mult.Text = "批量更改选中的券"
        Me.btnchg_mult.UseVisualStyleBackColor = True
        '
        'btnchg
        '
        Me.btnchg.AutoSize = True
        Me.btnchg.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnchg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnchg.Location = New System.Drawing.Point(180, 6)
        Me.btnchg.Margin = New System.Windows.Forms.Padding(4)
        Me.btnchg.Name = "btnchg"
        Me.btnchg.Size = New System.Drawing.Size(138, 38)
        Me.btnchg.TabIndex = 2
        Me.btnchg.Text = "&G 更改单张券信息"
        Me.btnchg.UseVisualStyleBackColor = True
        '
        'BtnFind
        '
        Me.BtnFind.AutoSize = True
        Me.BtnFind.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnFind.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnFind.Location = New System.Drawing.Point(6, 6)
        Me.BtnFind.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnFind.Name = "BtnFind"
        Me.BtnFind.Size = New System.Drawing.Size(87, 38)
        Me.BtnFind.TabIndex = 0
        Me.BtnFind.Text = "&F 查询"
        Me.BtnFind.UseVisualStyleBackColor = True
        '
        'Pan_btn
        '
        Me.Pan_btn.BackColor = System.Drawing.Color.Silver
        Me.Pan_btn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pan_btn.Controls.Add(Me.Panel2)
        Me.Pan_btn.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_btn.Location = New System.Drawing.Point(0, 44)
        Me.Pan_btn.Margin = New System.Windows.Forms.Padding(4)
        Me.Pan_btn.Name = "Pan_btn"
        Me.Pan_btn.Size = New System.Drawing.Size(1244, 54)
        Me.Pan_btn.TabIndex = 13
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.LBmain)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1244, 44)
        Me.Panel1.TabIndex = 14
        '
        'Pan_find
        '
        Me.Pan_find.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Pan_find.Controls.Add(Me.Label4)
        Me.Pan_find.Controls.Add(Me.DTPyxq_end2)
        Me.Pan_find.Controls.Add(Me.DTPyxq_end1)
        Me.Pan_find.Controls.Add(Me.chkyxq_end)
        Me.Pan_find.Controls.Add(Me.chkje)
        Me.Pan_find.Controls.Add(Me.cmbonlyhy)
        Me.Pan_find.Controls.Add(Me.Label3)
        Me.Pan_find.Controls.Add(Me.Label13)
        Me.Pan_find.Controls.Add(Me.txtjhm)
        Me.Pan_find.Controls.Add(Me.Label5)
        Me.Pan_find.Controls.Add(Me.txtmc)
        Me.Pan_find.Controls.Add(Me.txthykh)
        Me.Pan_find.Controls.Add(Me.Label1)
        Me.Pan_find.Controls.Add(Me.NUDje)
        Me.Pan_find.Controls.Add(Me.cmbsyfs)
        Me.Pan_find.Controls.Add(Me.Label7)
        Me.Pan_find.Controls.Add(Me.cmbzt)
        Me.Pan_find.Controls.Add(Me.Label39)
        Me.Pan_find.Controls.Add(Me.Label2)
        Me.Pan_find.Controls.Add(Me.DTPyxq_start2)
        Me.Pan_find.Controls.Add(Me.DTPyxq_start1)
        Me.Pan_find.Controls.Add(Me.chkyxq_start)
        Me.Pan_find.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_find.Location = New System.Drawing.Point(0, 98)
        Me.Pan_find.Margin = New System.Windows.Forms.Padding(4)
        Me.Pan_find.Name = "Pan_find"
        Me.Pan_find.Size = New System.Drawing.Size(1244, 245)
        Me.Pan_find.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(405, 165)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 15)
        Me.Label4.TabIndex = 765
        Me.Label4.Text = "到"
        '
        'DTPyxq_end2
        '
        Me.DTPyxq_end2.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPyxq_end2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPyxq_end2.Location = New System.Drawing.Point(441, 158)
        Me.DTPyxq_end2.Margin = New System.Windows.Forms.Padding(4)
        Me.DTPyxq_end2.Name = "DTPyxq_end2"
        Me.DTPyxq_end2.Size = New System.Drawing.Size(206, 25)
        Me.DTPyxq_end2.TabIndex = 11
        '
        'DTPyxq_end1
        '
        Me.DTPyxq_end1.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPyxq_end1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPyxq_end1.Location = New System.Drawing.Point(186, 158)
        Me.DTPyxq_end1.Margin = New System.Windows.Forms.Padding(4)
        Me.DTPyxq_end1.Name = "DTPyxq_end1"
        Me.DTPyxq_end1.Size = New System.Drawing.Size(206, 25)
        Me.DTPyxq_end1.TabIndex = 10
        '
        'chkyxq_end
        '
        Me.chkyxq_end.AutoSize = True
        Me.chkyxq_end.Location = New System.Drawing.Point(31, 164)
        Me.chkyxq_end.Margin = New System.Windows.Forms.Padding(4)
        Me.chkyxq_end.Name = "chkyxq_end"
        Me.chkyxq_end.Size = New System.Drawing.Size(135, 19)
        Me.chkyxq_end.TabIndex = 9
        Me.chkyxq_end.Text = "终止有效期: 从"
        Me.chkyxq_end.UseVisualStyleBackColor = True
        '
        'chkje
        '
        Me.chkje.AutoSize = True
        Me.chkje.Location = New System.Drawing.Point(31, 85)
        Me.chkje.Margin = New System.Windows.Forms.Padding(4)
        Me.chkje.Name = "chkje"
        Me.chkje.Size = New System.Drawing.Size(82, 19)
        Me.chkje.TabIndex = 761
        Me.chkje.Text = "券金额:"
        Me.chkje.UseVisualStyleBackColor = True
        '
        'cmbonlyhy
        '
        Me.cmbonlyhy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbonlyhy.FormattingEnabled = True
        Me.cmbonlyhy.Location = New System.Drawing.Point(452, 78)
        Me.cmbonlyhy.Name = "cmbonlyhy"
        Me.cmbonlyhy.Size = New System.Drawing.Size(160, 23)
        Me.cmbonlyhy.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(363, 86)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 15)
        Me.Label3.TabIndex = 760
        Me.Label3.Text = "要求会员:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(28, 56)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 15)
        Me.Label13.TabIndex = 758
        Me.Label13.Text = "券号码:"
        '
        'txtjhm
        '
        Me.txtjhm.Location = New System.Drawing.Point(102, 46)
        Me.txtjhm.Margin = New System.Windows.Forms.Padding(4)
        Me.txtjhm.Name = "txtjhm"
        Me.txtjhm.Size = New System.Drawing.Size(153, 25)
        Me.txtjhm.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(29, 23)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 15)
        Me.Label5.TabIndex = 756
        Me.Label5.Text = "券名称:"
        '
        'txtmc
        '
        Me.txtmc.Location = New System.Drawing.Point(103, 13)
        Me.txtmc.Margin = New System.Windows.Forms.Padding(4)
        Me.txtmc.Name = "txtmc"
        Me.txtmc.Size = New System.Drawing.Size(153, 25)
        Me.txtmc.TabIndex = 0
        '
        'txthykh
        '
        Me.txthykh.Location = New System.Drawing.Point(193, 197)
        Me.txthykh.Margin = New System.Windows.Forms.Padding(4)
        Me.txthykh.Name = "txthykh"
        Me.txthykh.Size = New System.Drawing.Size(122, 25)
        Me.txthykh.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(29, 208)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 15)
        Me.Label1.TabIndex = 755
        Me.Label1.Text = "指定使用的会员卡号:"
        '
        'NUDje
        '
        Me.NUDje.DecimalPlaces = 2
        Me.NUDje.Location = New System.Drawing.Point(138, 80)
        Me.NUDje.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUDje.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDje.Name = "NUDje"
        Me.NUDje.Size = New System.Drawing.Size(117, 25)
        Me.NUDje.TabIndex = 2
        Me.NUDje.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDje.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cmbsyfs
        '
        Me.cmbsyfs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbsyfs.FormattingEnabled = True
        Me.cmbsyfs.Location = New System.Drawing.Point(452, 13)
        Me.cmbsyfs.Name = "cmbsyfs"
        Me.cmbsyfs.Size = New System.Drawing.Size(160, 23)
        Me.cmbsyfs.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(363, 21)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 15)
        Me.Label7.TabIndex = 752
        Me.Label7.Text = "使用方式:"
        '
        'cmbzt
        '
        Me.cmbzt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbzt.FormattingEnabled = True
        Me.cmbzt.Location = New System.Drawing.Point(452, 46)
        Me.cmbzt.Name = "cmbzt"
        Me.cmbzt.Size = New System.Drawing.Size(160, 23)
        Me.cmbzt.TabIndex = 4
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(393, 54)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(45, 15)
        Me.Label39.TabIndex = 748
        Me.Label39.Text = "状态:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(405, 128)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 15)
        Me.Label2.TabIndex = 725
        Me.Label2.Text = "到"
        '
        'DTPyxq_start2
        '
        Me.DTPyxq_start2.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPyxq_start2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPyxq_start2.Location = New System.Drawing.Point(441, 121)
        Me.DTPyxq_start2.Margin = New System.Windows.Forms.Padding(4)
        Me.DTPyxq_start2.Name = "DTPyxq_start2"
        Me.DTPyxq_start2.Size = New System.Drawing.Size(206, 25)
        Me.DTPyxq_start2.TabIndex = 8
        '
        'frmdjj_find
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1244, 652)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.Pan_find)
        Me.Controls.Add(Me.Pan_btn)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmdjj_find"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "代金券"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Pan_btn.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Pan_find.ResumeLayout(False)
        Me.Pan_find.PerformLayout()
        CType(Me.NUDje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents chkyxq_start As System.Windows.Forms.CheckBox
    Friend WithEvents BtnDgvSet As System.Windows.Forms.Button
    Friend WithEvents BtnPrn As System.Windows.Forms.Button
    Friend WithEvents BtnSelect_jhm_2 As System.Windows.Forms.Button
    Friend WithEvents BtnSelect_jhm_1 As System.Windows.Forms.Button
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BtnFind As System.Windows.Forms.Button
    Friend WithEvents Pan_btn As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Pan_find As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DTPyxq_start2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtjhm As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtmc As System.Windows.Forms.TextBox
    Friend WithEvents txthykh As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NUDje As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmbsyfs As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DTPyxq_start1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbzt As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents cmbonlyhy As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkje As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DTPyxq_end2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTPyxq_end1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkyxq_end As System.Windows.Forms.CheckBox
    Friend WithEvents btnchg As System.Windows.Forms.Button
    Friend WithEvents btnchg_mult As Button
    Friend WithEvents btnlook_crjjr As Button
    Friend WithEvents BtnHelp As System.Windows.Forms.Button
End Class
