<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmqt_hd_input_kbxs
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.lbhjje = New System.Windows.Forms.Label()
        Me.lbhjsl = New System.Windows.Forms.Label()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.BtnDgvSet = New System.Windows.Forms.Button()
        Me.pan_maininfo = New System.Windows.Forms.Panel()
        Me.Panrxspzh = New System.Windows.Forms.Panel()
        Me.txtrxspzh_hdsl = New System.Windows.Forms.TextBox()
        Me.txtrxspzh_zk = New System.Windows.Forms.TextBox()
        Me.txtrxspzh_dj = New System.Windows.Forms.TextBox()
        Me.optrxspzh_zk = New System.Windows.Forms.RadioButton()
        Me.optrxspzh_dj = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbmzspsl = New System.Windows.Forms.Label()
        Me.Panhj = New System.Windows.Forms.Panel()
        Me.txthjje = New System.Windows.Forms.TextBox()
        Me.txthjsl = New System.Windows.Forms.TextBox()
        Me.Uc_Select_StoreName1 = New WindowsApplication1.Uc_Select_StoreName()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.opthdyq_NoAllHd = New System.Windows.Forms.RadioButton()
        Me.opthdyq_NoSampTypeHd = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.opthdyq_noyq = New System.Windows.Forms.RadioButton()
        Me.txthdxq = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DTPrq2 = New System.Windows.Forms.DateTimePicker()
        Me.DTPrq1 = New System.Windows.Forms.DateTimePicker()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txthdmc = New System.Windows.Forms.TextBox()
        Me.lbhdmc = New System.Windows.Forms.Label()
        Me.Pan_btn = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnPrn = New System.Windows.Forms.Button()
        Me.btnchg_zk = New System.Windows.Forms.Button()
        Me.Btndelrow = New System.Windows.Forms.Button()
        Me.Btncls = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.Panmain = New System.Windows.Forms.Panel()
        Me.lbgdzhxs = New System.Windows.Forms.Label()
        Me.lbrxspzh = New System.Windows.Forms.Label()
        Me.lbdpzk = New System.Windows.Forms.Label()
        Me.lbkbxs = New System.Windows.Forms.Label()
        Me.PanInput_sp = New System.Windows.Forms.Panel()
        Me.TxtSpbh = New System.Windows.Forms.TextBox()
        Me.BtnSelect_spbh = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_maininfo.SuspendLayout()
        Me.Panrxspzh.SuspendLayout()
        Me.Panhj.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Pan_btn.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panmain.SuspendLayout()
        Me.PanInput_sp.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(291, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(103, 12)
        Me.Label5.TabIndex = 715
        Me.Label5.Text = "参加促销的门店:"
        '
        'DGV
        '
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToOrderColumns = True
        Me.DGV.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGV.Location = New System.Drawing.Point(0, 318)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowTemplate.Height = 23
        Me.DGV.Size = New System.Drawing.Size(1058, 315)
        Me.DGV.TabIndex = 2
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.ForeColor = System.Drawing.Color.Black
        Me.LBmain.Location = New System.Drawing.Point(12, 15)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(93, 20)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "捆绑销售"
        '
        'lbhjje
        '
        Me.lbhjje.AutoSize = True
        Me.lbhjje.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbhjje.Location = New System.Drawing.Point(149, 19)
        Me.lbhjje.Name = "lbhjje"
        Me.lbhjje.Size = New System.Drawing.Size(59, 12)
        Me.lbhjje.TabIndex = 658
        Me.lbhjje.Text = "合计金额:"
        '
        'lbhjsl
        '
        Me.lbhjsl.AutoSize = True
        Me.lbhjsl.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbhjsl.Location = New System.Drawing.Point(14, 19)
        Me.lbhjsl.Name = "lbhjsl"
        Me.lbhjsl.Size = New System.Drawing.Size(59, 12)
        Me.lbhjsl.TabIndex = 655
        Me.lbhjsl.Text = "合计数量:"
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(478, 5)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(75, 30)
        Me.Btnclose.TabIndex = 6
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'BtnDgvSet
        '
        Me.BtnDgvSet.AutoSize = True
        Me.BtnDgvSet.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnDgvSet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDgvSet.Location = New System.Drawing.Point(403, 5)
        Me.BtnDgvSet.Name = "BtnDgvSet"
        Me.BtnDgvSet.Size = New System.Drawing.Size(75, 30)
        Me.BtnDgvSet.TabIndex = 5
        Me.BtnDgvSet.Text = "表格设置"
        Me.BtnDgvSet.UseVisualStyleBackColor = True
        '
        'pan_maininfo
        '
        Me.pan_maininfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pan_maininfo.Controls.Add(Me.Panrxspzh)
        Me.pan_maininfo.Controls.Add(Me.Panhj)
        Me.pan_maininfo.Controls.Add(Me.Uc_Select_StoreName1)
        Me.pan_maininfo.Controls.Add(Me.Panel4)
        Me.pan_maininfo.Controls.Add(Me.txthdxq)
        Me.pan_maininfo.Controls.Add(Me.Label1)
        Me.pan_maininfo.Controls.Add(Me.Label4)
        Me.pan_maininfo.Controls.Add(Me.DTPrq2)
        Me.pan_maininfo.Controls.Add(Me.DTPrq1)
        Me.pan_maininfo.Controls.Add(Me.Label16)
        Me.pan_maininfo.Controls.Add(Me.txthdmc)
        Me.pan_maininfo.Controls.Add(Me.lbhdmc)
        Me.pan_maininfo.Controls.Add(Me.Label5)
        Me.pan_maininfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pan_maininfo.Location = New System.Drawing.Point(0, 90)
        Me.pan_maininfo.Name = "pan_maininfo"
        Me.pan_maininfo.Size = New System.Drawing.Size(1058, 182)
        Me.pan_maininfo.TabIndex = 0
        '
        'Panrxspzh
        '
        Me.Panrxspzh.Controls.Add(Me.txtrxspzh_hdsl)
        Me.Panrxspzh.Controls.Add(Me.txtrxspzh_zk)
        Me.Panrxspzh.Controls.Add(Me.txtrxspzh_dj)
        Me.Panrxspzh.Controls.Add(Me.optrxspzh_zk)
        Me.Panrxspzh.Controls.Add(Me.optrxspzh_dj)
        Me.Panrxspzh.Controls.Add(Me.Label7)
        Me.Panrxspzh.Controls.Add(Me.Label3)
        Me.Panrxspzh.Controls.Add(Me.lbmzspsl)
        Me.Panrxspzh.Location = New System.Drawing.Point(509, 4)
        Me.Panrxspzh.Margin = New System.Windows.Forms.Padding(2)
        Me.Panrxspzh.Name = "Panrxspzh"
        Me.Panrxspzh.Size = New System.Drawing.Size(296, 126)
        Me.Panrxspzh.TabIndex = 6
        '
        'txtrxspzh_hdsl
        '
        Me.txtrxspzh_hdsl.Location = New System.Drawing.Point(210, 26)
        Me.txtrxspzh_hdsl.Name = "txtrxspzh_hdsl"
        Me.txtrxspzh_hdsl.Size = New System.Drawing.Size(65, 21)
        Me.txtrxspzh_hdsl.TabIndex = 0
        '
        'txtrxspzh_zk
        '
        Me.txtrxspzh_zk.Location = New System.Drawing.Point(135, 99)
        Me.txtrxspzh_zk.Name = "txtrxspzh_zk"
        Me.txtrxspzh_zk.Size = New System.Drawing.Size(65, 21)
        Me.txtrxspzh_zk.TabIndex = 2
        '
        'txtrxspzh_dj
        '
        Me.txtrxspzh_dj.Location = New System.Drawing.Point(135, 73)
        Me.txtrxspzh_dj.Name = "txtrxspzh_dj"
        Me.txtrxspzh_dj.Size = New System.Drawing.Size(65, 21)
        Me.txtrxspzh_dj.TabIndex = 1
        '
        'optrxspzh_zk
        '
        Me.optrxspzh_zk.AutoSize = True
        Me.optrxspzh_zk.Location = New System.Drawing.Point(10, 107)
        Me.optrxspzh_zk.Margin = New System.Windows.Forms.Padding(2)
        Me.optrxspzh_zk.Name = "optrxspzh_zk"
        Me.optrxspzh_zk.Size = New System.Drawing.Size(125, 16)
        Me.optrxspzh_zk.TabIndex = 765
        Me.optrxspzh_zk.Text = "每个商品的折扣是:"
        Me.optrxspzh_zk.UseVisualStyleBackColor = True
        '
        'optrxspzh_dj
        '
        Me.optrxspzh_dj.AutoSize = True
        Me.optrxspzh_dj.Checked = True
        Me.optrxspzh_dj.Location = New System.Drawing.Point(10, 81)
        Me.optrxspzh_dj.Margin = New System.Windows.Forms.Padding(2)
        Me.optrxspzh_dj.Name = "optrxspzh_dj"
        Me.optrxspzh_dj.Size = New System.Drawing.Size(125, 16)
        Me.optrxspzh_dj.TabIndex = 764
        Me.optrxspzh_dj.TabStop = True
        Me.optrxspzh_dj.Text = "每个商品的单价是:"
        Me.optrxspzh_dj.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 58)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 12)
        Me.Label7.TabIndex = 763
        Me.Label7.Text = "活动优惠:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(103, 12)
        Me.Label3.TabIndex = 762
        Me.Label3.Text = "满足活动的条件:"
        '
        'lbmzspsl
        '
        Me.lbmzspsl.AutoSize = True
        Me.lbmzspsl.Location = New System.Drawing.Point(8, 34)
        Me.lbmzspsl.Name = "lbmzspsl"
        Me.lbmzspsl.Size = New System.Drawing.Size(203, 12)
        Me.lbmzspsl.TabIndex = 757
        Me.lbmzspsl.Text = "同时购买表格中的任意组合商品数量:"
        Me.lbmzspsl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panhj
        '
        Me.Panhj.Controls.Add(Me.txthjje)
        Me.Panhj.Controls.Add(Me.txthjsl)
        Me.Panhj.Controls.Add(Me.lbhjje)
        Me.Panhj.Controls.Add(Me.lbhjsl)
        Me.Panhj.Location = New System.Drawing.Point(509, 135)
        Me.Panhj.Margin = New System.Windows.Forms.Padding(2)
        Me.Panhj.Name = "Panhj"
        Me.Panhj.Size = New System.Drawing.Size(296, 38)
        Me.Panhj.TabIndex = 753
        '
        'txthjje
        '
        Me.txthjje.Location = New System.Drawing.Point(210, 11)
        Me.txthjje.Name = "txthjje"
        Me.txthjje.ReadOnly = True
        Me.txthjje.Size = New System.Drawing.Size(73, 21)
        Me.txthjje.TabIndex = 697
        Me.txthjje.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txthjsl
        '
        Me.txthjsl.Location = New System.Drawing.Point(75, 11)
        Me.txthjsl.Name = "txthjsl"
        Me.txthjsl.ReadOnly = True
        Me.txthjsl.Size = New System.Drawing.Size(58, 21)
        Me.txthjsl.TabIndex = 696
        Me.txthjsl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Uc_Select_StoreName1
        '
        Me.Uc_Select_StoreName1.Location = New System.Drawing.Point(293, 27)
        Me.Uc_Select_StoreName1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Uc_Select_StoreName1.Name = "Uc_Select_StoreName1"
        Me.Uc_Select_StoreName1.Size = New System.Drawing.Size(212, 146)
        Me.Uc_Select_StoreName1.TabIndex = 5
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.opthdyq_NoAllHd)
        Me.Panel4.Controls.Add(Me.opthdyq_NoSampTypeHd)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.opthdyq_noyq)
        Me.Panel4.Location = New System.Drawing.Point(4, 112)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(271, 66)
        Me.Panel4.TabIndex = 4
        '
        'opthdyq_NoAllHd
        '
        Me.opthdyq_NoAllHd.AutoSize = True
        Me.opthdyq_NoAllHd.Location = New System.Drawing.Point(80, 46)
        Me.opthdyq_NoAllHd.Margin = New System.Windows.Forms.Padding(2)
        Me.opthdyq_NoAllHd.Name = "opthdyq_NoAllHd"
        Me.opthdyq_NoAllHd.Size = New System.Drawing.Size(155, 16)
        Me.opthdyq_NoAllHd.TabIndex = 2
        Me.opthdyq_NoAllHd.Text = "不能与任何活动同时参加"
        Me.opthdyq_NoAllHd.UseVisualStyleBackColor = True
        '
        'opthdyq_NoSampTypeHd
        '
        Me.opthdyq_NoSampTypeHd.AutoSize = True
        Me.opthdyq_NoSampTypeHd.Location = New System.Drawing.Point(80, 25)
        Me.opthdyq_NoSampTypeHd.Margin = New System.Windows.Forms.Padding(2)
        Me.opthdyq_NoSampTypeHd.Name = "opthdyq_NoSampTypeHd"
        Me.opthdyq_NoSampTypeHd.Size = New System.Drawing.Size(179, 16)
        Me.opthdyq_NoSampTypeHd.TabIndex = 1
        Me.opthdyq_NoSampTypeHd.Text = "不能与同类型的活动同时参加"
        Me.opthdyq_NoSampTypeHd.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 12)
        Me.Label6.TabIndex = 718
        Me.Label6.Text = "活动要求:"
        '
        'opthdyq_noyq
        '
        Me.opthdyq_noyq.AutoSize = True
        Me.opthdyq_noyq.Checked = True
        Me.opthdyq_noyq.Location = New System.Drawing.Point(80, 5)
        Me.opthdyq_noyq.Margin = New System.Windows.Forms.Padding(2)
        Me.opthdyq_noyq.Name = "opthdyq_noyq"
        Me.opthdyq_noyq.Size = New System.Drawing.Size(59, 16)
        Me.opthdyq_noyq.TabIndex = 0
        Me.opthdyq_noyq.TabStop = True
        Me.opthdyq_noyq.Text = "无限制"
        Me.opthdyq_noyq.UseVisualStyleBackColor = True
        '
        'txthdxq
        '
        Me.txthdxq.Location = New System.Drawing.Point(86, 37)
        Me.txthdxq.Name = "txthdxq"
        Me.txthdxq.Size = New System.Drawing.Size(162, 21)
        Me.txthdxq.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 751
        Me.Label1.Text = "活动详情:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 12)
        Me.Label4.TabIndex = 749
        Me.Label4.Text = "终止时间:"
        '
        'DTPrq2
        '
        Me.DTPrq2.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPrq2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPrq2.Location = New System.Drawing.Point(86, 90)
        Me.DTPrq2.Name = "DTPrq2"
        Me.DTPrq2.Size = New System.Drawing.Size(162, 21)
        Me.DTPrq2.TabIndex = 3
        '
        'DTPrq1
        '
        Me.DTPrq1.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPrq1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPrq1.Location = New System.Drawing.Point(86, 63)
        Me.DTPrq1.Name = "DTPrq1"
        Me.DTPrq1.Size = New System.Drawing.Size(162, 21)
        Me.DTPrq1.TabIndex = 2
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(14, 69)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(59, 12)
        Me.Label16.TabIndex = 746
        Me.Label16.Text = "起始时间:"
        '
        'txthdmc
        '
        Me.txthdmc.Location = New System.Drawing.Point(86, 10)
        Me.txthdmc.Name = "txthdmc"
        Me.txthdmc.Size = New System.Drawing.Size(162, 21)
        Me.txthdmc.TabIndex = 0
        '
        'lbhdmc
        '
        Me.lbhdmc.AutoSize = True
        Me.lbhdmc.Location = New System.Drawing.Point(14, 16)
        Me.lbhdmc.Name = "lbhdmc"
        Me.lbhdmc.Size = New System.Drawing.Size(59, 12)
        Me.lbhdmc.TabIndex = 745
        Me.lbhdmc.Text = "活动名称:"
        '
        'Pan_btn
        '
        Me.Pan_btn.BackColor = System.Drawing.Color.Silver
        Me.Pan_btn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pan_btn.Controls.Add(Me.Panel1)
        Me.Pan_btn.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_btn.Location = New System.Drawing.Point(0, 46)
        Me.Pan_btn.Name = "Pan_btn"
        Me.Pan_btn.Size = New System.Drawing.Size(1058, 44)
        Me.Pan_btn.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Btnclose)
        Me.Panel1.Controls.Add(Me.BtnDgvSet)
        Me.Panel1.Controls.Add(Me.BtnPrn)
        Me.Panel1.Controls.Add(Me.btnchg_zk)
        Me.Panel1.Controls.Add(Me.Btndelrow)
        Me.Panel1.Controls.Add(Me.Btncls)
        Me.Panel1.Controls.Add(Me.BtnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel1.Size = New System.Drawing.Size(790, 40)
        Me.Panel1.TabIndex = 0
        '
        'BtnPrn
        '
        Me.BtnPrn.AutoSize = True
        Me.BtnPrn.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnPrn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrn.Location = New System.Drawing.Point(316, 5)
        Me.BtnPrn.Name = "BtnPrn"
        Me.BtnPrn.Size = New System.Drawing.Size(87, 30)
        Me.BtnPrn.TabIndex = 4
        Me.BtnPrn.Text = "&P 打印、导出"
        Me.BtnPrn.UseVisualStyleBackColor = True
        '
        'btnchg_zk
        '
        Me.btnchg_zk.AutoSize = True
        Me.btnchg_zk.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnchg_zk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnchg_zk.Location = New System.Drawing.Point(229, 5)
        Me.btnchg_zk.Name = "btnchg_zk"
        Me.btnchg_zk.Size = New System.Drawing.Size(87, 30)
        Me.btnchg_zk.TabIndex = 3
        Me.btnchg_zk.Text = "批量调整折扣"
        Me.btnchg_zk.UseVisualStyleBackColor = True
        '
        'Btndelrow
        '
        Me.Btndelrow.AutoSize = True
        Me.Btndelrow.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btndelrow.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btndelrow.Location = New System.Drawing.Point(154, 5)
        Me.Btndelrow.Name = "Btndelrow"
        Me.Btndelrow.Size = New System.Drawing.Size(75, 30)
        Me.Btndelrow.TabIndex = 2
        Me.Btndelrow.Text = "F7 删除行"
        Me.Btndelrow.UseVisualStyleBackColor = True
        '
        'Btncls
        '
        Me.Btncls.AutoSize = True
        Me.Btncls.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btncls.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btncls.Location = New System.Drawing.Point(79, 5)
        Me.Btncls.Name = "Btncls"
        Me.Btncls.Size = New System.Drawing.Size(75, 30)
        Me.Btncls.TabIndex = 1
        Me.Btncls.Text = "F4 清空"
        Me.Btncls.UseVisualStyleBackColor = True
        '
        'BtnSave
        '
        Me.BtnSave.AutoSize = True
        Me.BtnSave.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSave.Location = New System.Drawing.Point(4, 5)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(75, 30)
        Me.BtnSave.TabIndex = 0
        Me.BtnSave.Text = "&S 保存"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'Panmain
        '
        Me.Panmain.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panmain.Controls.Add(Me.lbgdzhxs)
        Me.Panmain.Controls.Add(Me.lbrxspzh)
        Me.Panmain.Controls.Add(Me.lbdpzk)
        Me.Panmain.Controls.Add(Me.lbkbxs)
        Me.Panmain.Controls.Add(Me.LBmain)
        Me.Panmain.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panmain.Location = New System.Drawing.Point(0, 0)
        Me.Panmain.Name = "Panmain"
        Me.Panmain.Size = New System.Drawing.Size(1058, 46)
        Me.Panmain.TabIndex = 682
        '
        'lbgdzhxs
        '
        Me.lbgdzhxs.AutoSize = True
        Me.lbgdzhxs.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbgdzhxs.Location = New System.Drawing.Point(168, 22)
        Me.lbgdzhxs.Name = "lbgdzhxs"
        Me.lbgdzhxs.Size = New System.Drawing.Size(577, 12)
        Me.lbgdzhxs.TabIndex = 721
        Me.lbgdzhxs.Text = "当零售时录入活动的编号，软件会自动将对应活动的表格中的商品（单价、折扣）导入到零售表格中"
        Me.lbgdzhxs.Visible = False
        '
        'lbrxspzh
        '
        Me.lbrxspzh.AutoSize = True
        Me.lbrxspzh.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbrxspzh.Location = New System.Drawing.Point(168, 23)
        Me.lbrxspzh.Name = "lbrxspzh"
        Me.lbrxspzh.Size = New System.Drawing.Size(577, 12)
        Me.lbrxspzh.TabIndex = 720
        Me.lbrxspzh.Text = "当零售时录入表格中的任意组合的商品，达到活动要求的数量，则会按活动单价（或折扣）进行优惠"
        '
        'lbdpzk
        '
        Me.lbdpzk.AutoSize = True
        Me.lbdpzk.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbdpzk.Location = New System.Drawing.Point(168, 23)
        Me.lbdpzk.Name = "lbdpzk"
        Me.lbdpzk.Size = New System.Drawing.Size(369, 12)
        Me.lbdpzk.TabIndex = 719
        Me.lbdpzk.Text = "当零售时录入这个活动中的任意一个商品，都会按活动进行优惠"
        '
        'lbkbxs
        '
        Me.lbkbxs.AutoSize = True
        Me.lbkbxs.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbkbxs.Location = New System.Drawing.Point(168, 23)
        Me.lbkbxs.Name = "lbkbxs"
        Me.lbkbxs.Size = New System.Drawing.Size(434, 12)
        Me.lbkbxs.TabIndex = 718
        Me.lbkbxs.Text = "当零售时录入这个活动中的所有商品，则这些商品的单价、折扣按活动优惠"
        '
        'PanInput_sp
        '
        Me.PanInput_sp.BackColor = System.Drawing.Color.DarkTurquoise
        Me.PanInput_sp.Controls.Add(Me.TxtSpbh)
        Me.PanInput_sp.Controls.Add(Me.BtnSelect_spbh)
        Me.PanInput_sp.Controls.Add(Me.Label2)
        Me.PanInput_sp.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanInput_sp.Location = New System.Drawing.Point(0, 272)
        Me.PanInput_sp.Name = "PanInput_sp"
        Me.PanInput_sp.Size = New System.Drawing.Size(1058, 46)
        Me.PanInput_sp.TabIndex = 683
        '
        'TxtSpbh
        '
        Me.TxtSpbh.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSpbh.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtSpbh.Location = New System.Drawing.Point(180, 14)
        Me.TxtSpbh.Name = "TxtSpbh"
        Me.TxtSpbh.Size = New System.Drawing.Size(151, 24)
        Me.TxtSpbh.TabIndex = 0
        '
        'BtnSelect_spbh
        '
        Me.BtnSelect_spbh.AutoSize = True
        Me.BtnSelect_spbh.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnSelect_spbh.Image = My.Resources.Resources.放大镜
        Me.BtnSelect_spbh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelect_spbh.Location = New System.Drawing.Point(336, 14)
        Me.BtnSelect_spbh.Name = "BtnSelect_spbh"
        Me.BtnSelect_spbh.Size = New System.Drawing.Size(49, 24)
        Me.BtnSelect_spbh.TabIndex = 1
        Me.BtnSelect_spbh.Text = "  F3"
        Me.BtnSelect_spbh.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(166, 15)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "编号\条码\品名(F1):"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmqt_hd_input_kbxs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btnclose
        Me.ClientSize = New System.Drawing.Size(1058, 633)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.PanInput_sp)
        Me.Controls.Add(Me.pan_maininfo)
        Me.Controls.Add(Me.Pan_btn)
        Me.Controls.Add(Me.Panmain)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmqt_hd_input_kbxs"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "捆绑销售"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_maininfo.ResumeLayout(False)
        Me.pan_maininfo.PerformLayout()
        Me.Panrxspzh.ResumeLayout(False)
        Me.Panrxspzh.PerformLayout()
        Me.Panhj.ResumeLayout(False)
        Me.Panhj.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Pan_btn.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panmain.ResumeLayout(False)
        Me.Panmain.PerformLayout()
        Me.PanInput_sp.ResumeLayout(False)
        Me.PanInput_sp.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents lbhjje As System.Windows.Forms.Label
    Friend WithEvents lbhjsl As System.Windows.Forms.Label
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents BtnDgvSet As System.Windows.Forms.Button
    Friend WithEvents pan_maininfo As System.Windows.Forms.Panel
    Friend WithEvents txthjje As System.Windows.Forms.TextBox
    Friend WithEvents txthjsl As System.Windows.Forms.TextBox
    Friend WithEvents Pan_btn As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Btndelrow As System.Windows.Forms.Button
    Friend WithEvents Btncls As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents Panmain As System.Windows.Forms.Panel
    Friend WithEvents txthdxq As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DTPrq2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTPrq1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txthdmc As System.Windows.Forms.TextBox
    Friend WithEvents lbhdmc As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents opthdyq_NoAllHd As System.Windows.Forms.RadioButton
    Friend WithEvents opthdyq_NoSampTypeHd As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents opthdyq_noyq As System.Windows.Forms.RadioButton
    Friend WithEvents BtnPrn As System.Windows.Forms.Button
    Friend WithEvents Uc_Select_StoreName1 As WindowsApplication1.Uc_Select_StoreName
    Friend WithEvents Panhj As System.Windows.Forms.Panel
    Friend WithEvents lbdpzk As System.Windows.Forms.Label
    Friend WithEvents lbkbxs As System.Windows.Forms.Label
    Friend WithEvents txtrxspzh_hdsl As System.Windows.Forms.TextBox
    Friend WithEvents txtrxspzh_dj As System.Windows.Forms.TextBox
    Friend WithEvents lbmzspsl As System.Windows.Forms.Label
    Friend WithEvents txtrxspzh_zk As System.Windows.Forms.TextBox
    Friend WithEvents optrxspzh_zk As System.Windows.Forms.RadioButton
    Friend WithEvents optrxspzh_dj As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panrxspzh As System.Windows.Forms.Panel
    Friend WithEvents lbrxspzh As System.Windows.Forms.Label
    Friend WithEvents lbgdzhxs As System.Windows.Forms.Label
    Friend WithEvents PanInput_sp As System.Windows.Forms.Panel
    Friend WithEvents TxtSpbh As System.Windows.Forms.TextBox
    Friend WithEvents BtnSelect_spbh As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnchg_zk As System.Windows.Forms.Button
End Class
