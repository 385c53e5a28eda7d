<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmdoc_khao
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Txtdpj = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cmbjj = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Paninfo = New System.Windows.Forms.Panel()
        Me.chkauto_newspbh = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtTxm = New System.Windows.Forms.TextBox()
        Me.Chktjsp_flag = New System.Windows.Forms.CheckBox()
        Me.Chkfdsp_flag = New System.Windows.Forms.CheckBox()
        Me.Chkjfsp_flag = New System.Windows.Forms.CheckBox()
        Me.Txtlszk = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Txtjhj = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Txtpfj = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Txthyj = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Txtlsj = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Cmbhjh = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbpp = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.CmbDw = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Cmbcd = New System.Windows.Forms.ComboBox()
        Me.BtnLb_GEt = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CmbLb = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Txtspmc = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PanBtn = New System.Windows.Forms.Panel()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BtnSelect_Khao = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtKhao = New System.Windows.Forms.TextBox()
        Me.btncls = New System.Windows.Forms.Button()
        Me.Paninfo.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.PanBtn.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Txtdpj
        '
        Me.Txtdpj.Location = New System.Drawing.Point(468, 8)
        Me.Txtdpj.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtdpj.Name = "Txtdpj"
        Me.Txtdpj.Size = New System.Drawing.Size(96, 25)
        Me.Txtdpj.TabIndex = 9
        Me.Txtdpj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(398, 19)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(60, 15)
        Me.Label20.TabIndex = 680
        Me.Label20.Text = "吊牌价:"
        '
        'cmbjj
        '
        Me.cmbjj.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbjj.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbjj.FormattingEnabled = True
        Me.cmbjj.Location = New System.Drawing.Point(279, 132)
        Me.cmbjj.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbjj.Name = "cmbjj"
        Me.cmbjj.Size = New System.Drawing.Size(75, 23)
        Me.cmbjj.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(226, 140)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 15)
        Me.Label1.TabIndex = 678
        Me.Label1.Text = "季节:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 188)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(185, 15)
        Me.Label7.TabIndex = 676
        Me.Label7.Text = "在下表中添加颜色,尺码:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label18.Location = New System.Drawing.Point(18, 25)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(57, 15)
        Me.Label18.TabIndex = 654
        Me.Label18.Text = "*款号:"
        '
        'Paninfo
        '
        Me.Paninfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Paninfo.Controls.Add(Me.chkauto_newspbh)
        Me.Paninfo.Controls.Add(Me.Txtdpj)
        Me.Paninfo.Controls.Add(Me.Label20)
        Me.Paninfo.Controls.Add(Me.cmbjj)
        Me.Paninfo.Controls.Add(Me.Label1)
        Me.Paninfo.Controls.Add(Me.Label7)
        Me.Paninfo.Controls.Add(Me.Label10)
        Me.Paninfo.Controls.Add(Me.TxtTxm)
        Me.Paninfo.Controls.Add(Me.Chktjsp_flag)
        Me.Paninfo.Controls.Add(Me.Chkfdsp_flag)
        Me.Paninfo.Controls.Add(Me.Chkjfsp_flag)
        Me.Paninfo.Controls.Add(Me.Txtlszk)
        Me.Paninfo.Controls.Add(Me.Label32)
        Me.Paninfo.Controls.Add(Me.Txtjhj)
        Me.Paninfo.Controls.Add(Me.Label22)
        Me.Paninfo.Controls.Add(Me.Txtpfj)
        Me.Paninfo.Controls.Add(Me.Label16)
        Me.Paninfo.Controls.Add(Me.Txthyj)
        Me.Paninfo.Controls.Add(Me.Label12)
        Me.Paninfo.Controls.Add(Me.Txtlsj)
        Me.Paninfo.Controls.Add(Me.Label3)
        Me.Paninfo.Controls.Add(Me.Cmbhjh)
        Me.Paninfo.Controls.Add(Me.Label8)
        Me.Paninfo.Controls.Add(Me.cmbpp)
        Me.Paninfo.Controls.Add(Me.Label23)
        Me.Paninfo.Controls.Add(Me.CmbDw)
        Me.Paninfo.Controls.Add(Me.Label11)
        Me.Paninfo.Controls.Add(Me.Cmbcd)
        Me.Paninfo.Controls.Add(Me.BtnLb_GEt)
        Me.Paninfo.Controls.Add(Me.Label6)
        Me.Paninfo.Controls.Add(Me.CmbLb)
        Me.Paninfo.Controls.Add(Me.Label4)
        Me.Paninfo.Controls.Add(Me.Txtspmc)
        Me.Paninfo.Controls.Add(Me.Label5)
        Me.Paninfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.Paninfo.Location = New System.Drawing.Point(0, 100)
        Me.Paninfo.Name = "Paninfo"
        Me.Paninfo.Size = New System.Drawing.Size(828, 210)
        Me.Paninfo.TabIndex = 1
        '
        'chkauto_newspbh
        '
        Me.chkauto_newspbh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkauto_newspbh.AutoSize = True
        Me.chkauto_newspbh.Checked = True
        Me.chkauto_newspbh.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkauto_newspbh.Location = New System.Drawing.Point(516, 184)
        Me.chkauto_newspbh.Margin = New System.Windows.Forms.Padding(4)
        Me.chkauto_newspbh.Name = "chkauto_newspbh"
        Me.chkauto_newspbh.Size = New System.Drawing.Size(301, 19)
        Me.chkauto_newspbh.TabIndex = 681
        Me.chkauto_newspbh.Text = "商品编号不填写,则等于=款号+颜色+尺码"
        Me.chkauto_newspbh.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 142)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 15)
        Me.Label10.TabIndex = 670
        Me.Label10.Text = "条形码:"
        '
        'TxtTxm
        '
        Me.TxtTxm.Location = New System.Drawing.Point(84, 131)
        Me.TxtTxm.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtTxm.Name = "TxtTxm"
        Me.TxtTxm.Size = New System.Drawing.Size(110, 25)
        Me.TxtTxm.TabIndex = 5
        '
        'Chktjsp_flag
        '
        Me.Chktjsp_flag.AutoSize = True
        Me.Chktjsp_flag.Location = New System.Drawing.Point(689, 100)
        Me.Chktjsp_flag.Margin = New System.Windows.Forms.Padding(4)
        Me.Chktjsp_flag.Name = "Chktjsp_flag"
        Me.Chktjsp_flag.Size = New System.Drawing.Size(89, 19)
        Me.Chktjsp_flag.TabIndex = 16
        Me.Chktjsp_flag.Text = "特价商品"
        Me.Chktjsp_flag.UseVisualStyleBackColor = True
        '
        'Chkfdsp_flag
        '
        Me.Chkfdsp_flag.AutoSize = True
        Me.Chkfdsp_flag.Location = New System.Drawing.Point(689, 123)
        Me.Chkfdsp_flag.Margin = New System.Windows.Forms.Padding(4)
        Me.Chkfdsp_flag.Name = "Chkfdsp_flag"
        Me.Chkfdsp_flag.Size = New System.Drawing.Size(89, 19)
        Me.Chkfdsp_flag.TabIndex = 17
        Me.Chkfdsp_flag.Text = "返点商品"
        Me.Chkfdsp_flag.UseVisualStyleBackColor = True
        '
        'Chkjfsp_flag
        '
        Me.Chkjfsp_flag.AutoSize = True
        Me.Chkjfsp_flag.Location = New System.Drawing.Point(689, 77)
        Me.Chkjfsp_flag.Margin = New System.Windows.Forms.Padding(4)
        Me.Chkjfsp_flag.Name = "Chkjfsp_flag"
        Me.Chkjfsp_flag.Size = New System.Drawing.Size(89, 19)
        Me.Chkjfsp_flag.TabIndex = 15
        Me.Chkjfsp_flag.Text = "积分商品"
        Me.Chkjfsp_flag.UseVisualStyleBackColor = True
        '
        'Txtlszk
        '
        Me.Txtlszk.Location = New System.Drawing.Point(689, 43)
        Me.Txtlszk.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtlszk.Name = "Txtlszk"
        Me.Txtlszk.Size = New System.Drawing.Size(96, 25)
        Me.Txtlszk.TabIndex = 14
        Me.Txtlszk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(606, 52)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(75, 15)
        Me.Label32.TabIndex = 665
        Me.Label32.Text = "零售折扣:"
        '
        'Txtjhj
        '
        Me.Txtjhj.Location = New System.Drawing.Point(468, 144)
        Me.Txtjhj.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtjhj.Name = "Txtjhj"
        Me.Txtjhj.Size = New System.Drawing.Size(96, 25)
        Me.Txtjhj.TabIndex = 13
        Me.Txtjhj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(398, 154)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(60, 15)
        Me.Label22.TabIndex = 664
        Me.Label22.Text = "进货价:"
        '
        'Txtpfj
        '
        Me.Txtpfj.Location = New System.Drawing.Point(468, 110)
        Me.Txtpfj.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtpfj.Name = "Txtpfj"
        Me.Txtpfj.Size = New System.Drawing.Size(96, 25)
        Me.Txtpfj.TabIndex = 12
        Me.Txtpfj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(398, 121)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(60, 15)
        Me.Label16.TabIndex = 663
        Me.Label16.Text = "批发价:"
        '
        'Txthyj
        '
        Me.Txthyj.Location = New System.Drawing.Point(468, 76)
        Me.Txthyj.Margin = New System.Windows.Forms.Padding(4)
        Me.Txthyj.Name = "Txthyj"
        Me.Txthyj.Size = New System.Drawing.Size(96, 25)
        Me.Txthyj.TabIndex = 11
        Me.Txthyj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(398, 87)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 15)
        Me.Label12.TabIndex = 662
        Me.Label12.Text = "会员价:"
        '
        'Txtlsj
        '
        Me.Txtlsj.Location = New System.Drawing.Point(468, 42)
        Me.Txtlsj.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtlsj.Name = "Txtlsj"
        Me.Txtlsj.Size = New System.Drawing.Size(96, 25)
        Me.Txtlsj.TabIndex = 10
        Me.Txtlsj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(398, 53)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 15)
        Me.Label3.TabIndex = 660
        Me.Label3.Text = "零售价:"
        '
        'Cmbhjh
        '
        Me.Cmbhjh.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.Cmbhjh.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Cmbhjh.FormattingEnabled = True
        Me.Cmbhjh.Location = New System.Drawing.Point(279, 100)
        Me.Cmbhjh.Margin = New System.Windows.Forms.Padding(4)
        Me.Cmbhjh.Name = "Cmbhjh"
        Me.Cmbhjh.Size = New System.Drawing.Size(75, 23)
        Me.Cmbhjh.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(226, 108)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 15)
        Me.Label8.TabIndex = 649
        Me.Label8.Text = "货架:"
        '
        'cmbpp
        '
        Me.cmbpp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbpp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbpp.FormattingEnabled = True
        Me.cmbpp.Location = New System.Drawing.Point(84, 101)
        Me.cmbpp.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbpp.Name = "cmbpp"
        Me.cmbpp.Size = New System.Drawing.Size(110, 23)
        Me.cmbpp.TabIndex = 4
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(30, 109)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(45, 15)
        Me.Label23.TabIndex = 650
        Me.Label23.Text = "品牌:"
        '
        'CmbDw
        '
        Me.CmbDw.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbDw.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbDw.FormattingEnabled = True
        Me.CmbDw.Location = New System.Drawing.Point(279, 70)
        Me.CmbDw.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbDw.Name = "CmbDw"
        Me.CmbDw.Size = New System.Drawing.Size(75, 23)
        Me.CmbDw.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(218, 78)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 15)
        Me.Label11.TabIndex = 647
        Me.Label11.Text = "*单位:"
        '
        'Cmbcd
        '
        Me.Cmbcd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.Cmbcd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Cmbcd.FormattingEnabled = True
        Me.Cmbcd.Location = New System.Drawing.Point(84, 70)
        Me.Cmbcd.Margin = New System.Windows.Forms.Padding(4)
        Me.Cmbcd.Name = "Cmbcd"
        Me.Cmbcd.Size = New System.Drawing.Size(110, 23)
        Me.Cmbcd.TabIndex = 3
        '
        'BtnLb_GEt
        '
        Me.BtnLb_GEt.Image = My.Resources.Resources.放大镜
        Me.BtnLb_GEt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnLb_GEt.Location = New System.Drawing.Point(302, 38)
        Me.BtnLb_GEt.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnLb_GEt.Name = "BtnLb_GEt"
        Me.BtnLb_GEt.Size = New System.Drawing.Size(52, 26)
        Me.BtnLb_GEt.TabIndex = 2
        Me.BtnLb_GEt.TabStop = False
        Me.BtnLb_GEt.Text = "F4"
        Me.BtnLb_GEt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnLb_GEt.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(30, 77)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 15)
        Me.Label6.TabIndex = 648
        Me.Label6.Text = "产地:"
        '
        'CmbLb
        '
        Me.CmbLb.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbLb.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbLb.FormattingEnabled = True
        Me.CmbLb.Location = New System.Drawing.Point(84, 39)
        Me.CmbLb.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbLb.Name = "CmbLb"
        Me.CmbLb.Size = New System.Drawing.Size(210, 23)
        Me.CmbLb.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 17)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 15)
        Me.Label4.TabIndex = 653
        Me.Label4.Text = "*品名:"
        '
        'Txtspmc
        '
        Me.Txtspmc.Location = New System.Drawing.Point(84, 6)
        Me.Txtspmc.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtspmc.Name = "Txtspmc"
        Me.Txtspmc.Size = New System.Drawing.Size(270, 25)
        Me.Txtspmc.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(22, 49)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 15)
        Me.Label5.TabIndex = 643
        Me.Label5.Text = "*类别:"
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToOrderColumns = True
        Me.DGV.AllowUserToResizeRows = False
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGV.Location = New System.Drawing.Point(0, 310)
        Me.DGV.Margin = New System.Windows.Forms.Padding(4)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowTemplate.Height = 23
        Me.DGV.Size = New System.Drawing.Size(828, 306)
        Me.DGV.TabIndex = 676
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(13, 9)
        Me.LBmain.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(194, 25)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "按款号添加商品"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.LBmain)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(828, 44)
        Me.Panel1.TabIndex = 678
        '
        'PanBtn
        '
        Me.PanBtn.Controls.Add(Me.BtnOk)
        Me.PanBtn.Controls.Add(Me.btncls)
        Me.PanBtn.Controls.Add(Me.Btnclose)
        Me.PanBtn.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanBtn.Location = New System.Drawing.Point(0, 616)
        Me.PanBtn.Margin = New System.Windows.Forms.Padding(4)
        Me.PanBtn.Name = "PanBtn"
        Me.PanBtn.Padding = New System.Windows.Forms.Padding(0, 6, 8, 8)
        Me.PanBtn.Size = New System.Drawing.Size(828, 67)
        Me.PanBtn.TabIndex = 0
        '
        'BtnOk
        '
        Me.BtnOk.AutoSize = True
        Me.BtnOk.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnOk.Location = New System.Drawing.Point(520, 6)
        Me.BtnOk.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Size = New System.Drawing.Size(100, 53)
        Me.BtnOk.TabIndex = 0
        Me.BtnOk.Text = "F5 保存"
        Me.BtnOk.UseVisualStyleBackColor = True
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(720, 6)
        Me.Btnclose.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(100, 53)
        Me.Btnclose.TabIndex = 2
        Me.Btnclose.Text = "Esc 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.Blue
        Me.Label27.Location = New System.Drawing.Point(399, 25)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(409, 15)
        Me.Label27.TabIndex = 73
        Me.Label27.Text = "带 * 号的项目不能空 , 折扣:0 - 1 如 0.9 是指90%  9折"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BtnSelect_Khao)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.txtKhao)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 44)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(828, 56)
        Me.Panel2.TabIndex = 0
        '
        'BtnSelect_Khao
        '
        Me.BtnSelect_Khao.AutoSize = True
        Me.BtnSelect_Khao.Image = My.Resources.Resources.放大镜
        Me.BtnSelect_Khao.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelect_Khao.Location = New System.Drawing.Point(303, 14)
        Me.BtnSelect_Khao.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSelect_Khao.Name = "BtnSelect_Khao"
        Me.BtnSelect_Khao.Size = New System.Drawing.Size(57, 26)
        Me.BtnSelect_Khao.TabIndex = 1
        Me.BtnSelect_Khao.Text = "   F3"
        Me.BtnSelect_Khao.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(271, 24)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(23, 15)
        Me.Label13.TabIndex = 655
        Me.Label13.Text = "F1"
        '
        'txtKhao
        '
        Me.txtKhao.Location = New System.Drawing.Point(85, 14)
        Me.txtKhao.Margin = New System.Windows.Forms.Padding(4)
        Me.txtKhao.Name = "txtKhao"
        Me.txtKhao.Size = New System.Drawing.Size(178, 25)
        Me.txtKhao.TabIndex = 0
        '
        'btncls
        '
        Me.btncls.Dock = System.Windows.Forms.DockStyle.Right
        Me.btncls.Location = New System.Drawing.Point(620, 6)
        Me.btncls.Name = "btncls"
        Me.btncls.Size = New System.Drawing.Size(100, 53)
        Me.btncls.TabIndex = 1
        Me.btncls.Text = "&C 清空内容"
        Me.btncls.UseVisualStyleBackColor = True
        '
        'frmdoc_khao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(828, 683)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.Paninfo)
        Me.Controls.Add(Me.PanBtn)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.Name = "frmdoc_khao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "按款号添加商品"
        Me.Paninfo.ResumeLayout(False)
        Me.Paninfo.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PanBtn.ResumeLayout(False)
        Me.PanBtn.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Txtdpj As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmbjj As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Paninfo As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtTxm As System.Windows.Forms.TextBox
    Friend WithEvents Chktjsp_flag As System.Windows.Forms.CheckBox
    Friend WithEvents Chkfdsp_flag As System.Windows.Forms.CheckBox
    Friend WithEvents Chkjfsp_flag As System.Windows.Forms.CheckBox
    Friend WithEvents Txtlszk As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Txtjhj As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Txtpfj As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Txthyj As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Txtlsj As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Cmbhjh As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbpp As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents CmbDw As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Cmbcd As System.Windows.Forms.ComboBox
    Friend WithEvents BtnLb_GEt As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CmbLb As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Txtspmc As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PanBtn As System.Windows.Forms.Panel
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtKhao As System.Windows.Forms.TextBox
    Friend WithEvents chkauto_newspbh As System.Windows.Forms.CheckBox
    Friend WithEvents BtnSelect_Khao As System.Windows.Forms.Button
    Friend WithEvents btncls As System.Windows.Forms.Button
End Class
