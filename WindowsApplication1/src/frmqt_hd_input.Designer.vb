<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmqt_hd_input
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
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Pan_btn = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.Panmain = New System.Windows.Forms.Panel()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.lbdpzk = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txthdmc = New System.Windows.Forms.TextBox()
        Me.lbysje = New System.Windows.Forms.Label()
        Me.BtnSelect_sp1 = New System.Windows.Forms.Button()
        Me.txthdspsl = New System.Windows.Forms.TextBox()
        Me.lbhdspsl = New System.Windows.Forms.Label()
        Me.lbhdtext = New System.Windows.Forms.Label()
        Me.DTPrq2 = New System.Windows.Forms.DateTimePicker()
        Me.DTPrq1 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txthdxq = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.opthdyq_noyq = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.opthdyq_NoSampTypeHd = New System.Windows.Forms.RadioButton()
        Me.opthdyq_NoAllHd = New System.Windows.Forms.RadioButton()
        Me.txtmzje = New System.Windows.Forms.TextBox()
        Me.lbmzje = New System.Windows.Forms.Label()
        Me.lbmztext = New System.Windows.Forms.Label()
        Me.txtmzspsl = New System.Windows.Forms.TextBox()
        Me.lbmzspsl = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txthdje = New System.Windows.Forms.TextBox()
        Me.lbhdje = New System.Windows.Forms.Label()
        Me.txthdzk = New System.Windows.Forms.TextBox()
        Me.lbhdzk = New System.Windows.Forms.Label()
        Me.lbhdspinfo = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panbs = New System.Windows.Forms.Panel()
        Me.chkhdmjje_bs = New System.Windows.Forms.CheckBox()
        Me.Pansplb = New System.Windows.Forms.Panel()
        Me.Optsplb = New System.Windows.Forms.RadioButton()
        Me.OptAll = New System.Windows.Forms.RadioButton()
        Me.btnsale_selectallsplb = New System.Windows.Forms.Button()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.panhdsp = New System.Windows.Forms.Panel()
        Me.lbhdspcm = New System.Windows.Forms.Label()
        Me.lbhdspys = New System.Windows.Forms.Label()
        Me.lbhdspbh = New System.Windows.Forms.Label()
        Me.panhdzk = New System.Windows.Forms.Panel()
        Me.panhdje = New System.Windows.Forms.Panel()
        Me.panmzsp = New System.Windows.Forms.Panel()
        Me.lbmzspcm = New System.Windows.Forms.Label()
        Me.lbmzspys = New System.Windows.Forms.Label()
        Me.lbmzspbh = New System.Windows.Forms.Label()
        Me.lbmzspinfo = New System.Windows.Forms.Label()
        Me.BtnSelect_sp2 = New System.Windows.Forms.Button()
        Me.panmzje = New System.Windows.Forms.Panel()
        Me.Panhdyq = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Uc_Select_StoreName1 = New WindowsApplication1.Uc_Select_StoreName()
        Me.lbmjje = New System.Windows.Forms.Label()
        Me.chkonlyhy = New System.Windows.Forms.CheckBox()
        Me.Pan_btn.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panmain.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panbs.SuspendLayout()
        Me.Pansplb.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panhdsp.SuspendLayout()
        Me.panhdzk.SuspendLayout()
        Me.panhdje.SuspendLayout()
        Me.panmzsp.SuspendLayout()
        Me.panmzje.SuspendLayout()
        Me.Panhdyq.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 90)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(660, 6)
        Me.Panel2.TabIndex = 688
        '
        'Pan_btn
        '
        Me.Pan_btn.BackColor = System.Drawing.Color.Silver
        Me.Pan_btn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pan_btn.Controls.Add(Me.Panel1)
        Me.Pan_btn.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_btn.Location = New System.Drawing.Point(0, 46)
        Me.Pan_btn.Name = "Pan_btn"
        Me.Pan_btn.Size = New System.Drawing.Size(660, 44)
        Me.Pan_btn.TabIndex = 7
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Btnclose)
        Me.Panel1.Controls.Add(Me.btnsave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel1.Size = New System.Drawing.Size(602, 40)
        Me.Panel1.TabIndex = 0
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(79, 5)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(75, 30)
        Me.Btnclose.TabIndex = 2
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'btnsave
        '
        Me.btnsave.AutoSize = True
        Me.btnsave.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnsave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsave.Location = New System.Drawing.Point(4, 5)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(75, 30)
        Me.btnsave.TabIndex = 0
        Me.btnsave.Text = "&S 保存"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'Panmain
        '
        Me.Panmain.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panmain.Controls.Add(Me.LBmain)
        Me.Panmain.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panmain.Location = New System.Drawing.Point(0, 0)
        Me.Panmain.Name = "Panmain"
        Me.Panmain.Size = New System.Drawing.Size(660, 46)
        Me.Panmain.TabIndex = 687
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
        Me.LBmain.Text = "加钱换购"
        '
        'lbdpzk
        '
        Me.lbdpzk.AutoSize = True
        Me.lbdpzk.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbdpzk.Location = New System.Drawing.Point(347, 374)
        Me.lbdpzk.Name = "lbdpzk"
        Me.lbdpzk.Size = New System.Drawing.Size(272, 60)
        Me.lbdpzk.TabIndex = 719
        Me.lbdpzk.Text = "说明:零售时购买指定的商品（达到数量）时，" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "再录入赠送商品时，软件会自动把赠" &
    "送商品" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（对应的" &
    "数量）的折扣置为0（0金额）"
        Me.lbdpzk.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(37, 160)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(59, 12)
        Me.Label16.TabIndex = 693
        Me.Label16.Text = "起始时间:"
        '
        'txthdmc
        '
        Me.txthdmc.Location = New System.Drawing.Point(123, 102)
        Me.txthdmc.Name = "txthdmc"
        Me.txthdmc.Size = New System.Drawing.Size(163, 21)
        Me.txthdmc.TabIndex = 0
        '
        'lbysje
        '
        Me.lbysje.AutoSize = True
        Me.lbysje.Location = New System.Drawing.Point(36, 107)
        Me.lbysje.Name = "lbysje"
        Me.lbysje.Size = New System.Drawing.Size(59, 12)
        Me.lbysje.TabIndex = 691
        Me.lbysje.Text = "活动名称:"
        '
        'BtnSelect_sp1
        '
        Me.BtnSelect_sp1.Image = Global.WindowsApplication1.My.Resources.Resources.放大镜
        Me.BtnSelect_sp1.Location = New System.Drawing.Point(104, 6)
        Me.BtnSelect_sp1.Name = "BtnSelect_sp1"
        Me.BtnSelect_sp1.Size = New System.Drawing.Size(24, 20)
        Me.BtnSelect_sp1.TabIndex = 708
        Me.BtnSelect_sp1.UseVisualStyleBackColor = True
        '
        'txthdspsl
        '
        Me.txthdspsl.Location = New System.Drawing.Point(104, 68)
        Me.txthdspsl.Name = "txthdspsl"
        Me.txthdspsl.Size = New System.Drawing.Size(90, 21)
        Me.txthdspsl.TabIndex = 1
        '
        'lbhdspsl
        '
        Me.lbhdspsl.AutoSize = True
        Me.lbhdspsl.Location = New System.Drawing.Point(17, 76)
        Me.lbhdspsl.Name = "lbhdspsl"
        Me.lbhdspsl.Size = New System.Drawing.Size(83, 12)
        Me.lbhdspsl.TabIndex = 711
        Me.lbhdspsl.Text = "活动商品数量:"
        '
        'lbhdtext
        '
        Me.lbhdtext.AutoSize = True
        Me.lbhdtext.Location = New System.Drawing.Point(17, 14)
        Me.lbhdtext.Name = "lbhdtext"
        Me.lbhdtext.Size = New System.Drawing.Size(83, 12)
        Me.lbhdtext.TabIndex = 710
        Me.lbhdtext.Text = "活动商品编号:"
        '
        'DTPrq2
        '
        Me.DTPrq2.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPrq2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPrq2.Location = New System.Drawing.Point(124, 181)
        Me.DTPrq2.Name = "DTPrq2"
        Me.DTPrq2.Size = New System.Drawing.Size(164, 21)
        Me.DTPrq2.TabIndex = 3
        '
        'DTPrq1
        '
        Me.DTPrq1.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPrq1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPrq1.Location = New System.Drawing.Point(124, 154)
        Me.DTPrq1.Name = "DTPrq1"
        Me.DTPrq1.Size = New System.Drawing.Size(164, 21)
        Me.DTPrq1.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(37, 186)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 714
        Me.Label1.Text = "终止时间:"
        '
        'txthdxq
        '
        Me.txthdxq.Location = New System.Drawing.Point(124, 128)
        Me.txthdxq.Name = "txthdxq"
        Me.txthdxq.Size = New System.Drawing.Size(510, 21)
        Me.txthdxq.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(37, 134)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 12)
        Me.Label2.TabIndex = 716
        Me.Label2.Text = "活动详情:"
        '
        'opthdyq_noyq
        '
        Me.opthdyq_noyq.AutoSize = True
        Me.opthdyq_noyq.Checked = True
        Me.opthdyq_noyq.Location = New System.Drawing.Point(74, 7)
        Me.opthdyq_noyq.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.opthdyq_noyq.Name = "opthdyq_noyq"
        Me.opthdyq_noyq.Size = New System.Drawing.Size(59, 16)
        Me.opthdyq_noyq.TabIndex = 0
        Me.opthdyq_noyq.TabStop = True
        Me.opthdyq_noyq.Text = "无限制"
        Me.opthdyq_noyq.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 12)
        Me.Label4.TabIndex = 718
        Me.Label4.Text = "活动要求:"
        '
        'opthdyq_NoSampTypeHd
        '
        Me.opthdyq_NoSampTypeHd.AutoSize = True
        Me.opthdyq_NoSampTypeHd.Location = New System.Drawing.Point(74, 27)
        Me.opthdyq_NoSampTypeHd.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.opthdyq_NoSampTypeHd.Name = "opthdyq_NoSampTypeHd"
        Me.opthdyq_NoSampTypeHd.Size = New System.Drawing.Size(179, 16)
        Me.opthdyq_NoSampTypeHd.TabIndex = 1
        Me.opthdyq_NoSampTypeHd.Text = "不能与同类型的活动同时参加"
        Me.opthdyq_NoSampTypeHd.UseVisualStyleBackColor = True
        '
        'opthdyq_NoAllHd
        '
        Me.opthdyq_NoAllHd.AutoSize = True
        Me.opthdyq_NoAllHd.Location = New System.Drawing.Point(74, 48)
        Me.opthdyq_NoAllHd.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.opthdyq_NoAllHd.Name = "opthdyq_NoAllHd"
        Me.opthdyq_NoAllHd.Size = New System.Drawing.Size(155, 16)
        Me.opthdyq_NoAllHd.TabIndex = 2
        Me.opthdyq_NoAllHd.Text = "不能与任何活动同时参加"
        Me.opthdyq_NoAllHd.UseVisualStyleBackColor = True
        '
        'txtmzje
        '
        Me.txtmzje.Location = New System.Drawing.Point(104, 0)
        Me.txtmzje.Name = "txtmzje"
        Me.txtmzje.Size = New System.Drawing.Size(90, 21)
        Me.txtmzje.TabIndex = 0
        '
        'lbmzje
        '
        Me.lbmzje.AutoSize = True
        Me.lbmzje.Location = New System.Drawing.Point(17, 8)
        Me.lbmzje.Name = "lbmzje"
        Me.lbmzje.Size = New System.Drawing.Size(59, 12)
        Me.lbmzje.TabIndex = 722
        Me.lbmzje.Text = "满足金额:"
        '
        'lbmztext
        '
        Me.lbmztext.AutoSize = True
        Me.lbmztext.Location = New System.Drawing.Point(17, 13)
        Me.lbmztext.Name = "lbmztext"
        Me.lbmztext.Size = New System.Drawing.Size(83, 12)
        Me.lbmztext.TabIndex = 724
        Me.lbmztext.Text = "满足商品编号:"
        Me.lbmztext.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtmzspsl
        '
        Me.txtmzspsl.Location = New System.Drawing.Point(104, 63)
        Me.txtmzspsl.Name = "txtmzspsl"
        Me.txtmzspsl.Size = New System.Drawing.Size(90, 21)
        Me.txtmzspsl.TabIndex = 1
        '
        'lbmzspsl
        '
        Me.lbmzspsl.AutoSize = True
        Me.lbmzspsl.Location = New System.Drawing.Point(17, 71)
        Me.lbmzspsl.Name = "lbmzspsl"
        Me.lbmzspsl.Size = New System.Drawing.Size(59, 12)
        Me.lbmzspsl.TabIndex = 726
        Me.lbmzspsl.Text = "满足数量:"
        Me.lbmzspsl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(199, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 12)
        Me.Label9.TabIndex = 727
        Me.Label9.Text = "元"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(199, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(17, 12)
        Me.Label10.TabIndex = 730
        Me.Label10.Text = "元"
        '
        'txthdje
        '
        Me.txthdje.Location = New System.Drawing.Point(104, 0)
        Me.txthdje.Name = "txthdje"
        Me.txthdje.Size = New System.Drawing.Size(90, 21)
        Me.txthdje.TabIndex = 0
        '
        'lbhdje
        '
        Me.lbhdje.AutoSize = True
        Me.lbhdje.Location = New System.Drawing.Point(17, 8)
        Me.lbhdje.Name = "lbhdje"
        Me.lbhdje.Size = New System.Drawing.Size(59, 12)
        Me.lbhdje.TabIndex = 729
        Me.lbhdje.Text = "活动金额:"
        '
        'txthdzk
        '
        Me.txthdzk.Location = New System.Drawing.Point(104, 0)
        Me.txthdzk.Name = "txthdzk"
        Me.txthdzk.Size = New System.Drawing.Size(90, 21)
        Me.txthdzk.TabIndex = 0
        '
        'lbhdzk
        '
        Me.lbhdzk.AutoSize = True
        Me.lbhdzk.Location = New System.Drawing.Point(17, 8)
        Me.lbhdzk.Name = "lbhdzk"
        Me.lbhdzk.Size = New System.Drawing.Size(59, 12)
        Me.lbhdzk.TabIndex = 732
        Me.lbhdzk.Text = "满足折扣:"
        '
        'lbhdspinfo
        '
        Me.lbhdspinfo.AutoSize = True
        Me.lbhdspinfo.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbhdspinfo.Location = New System.Drawing.Point(130, 50)
        Me.lbhdspinfo.Name = "lbhdspinfo"
        Me.lbhdspinfo.Size = New System.Drawing.Size(57, 12)
        Me.lbhdspinfo.TabIndex = 733
        Me.lbhdspinfo.Text = "商品名称"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 10)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(59, 12)
        Me.Label15.TabIndex = 738
        Me.Label15.Text = "活动范围:"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panbs)
        Me.Panel3.Controls.Add(Me.Pansplb)
        Me.Panel3.Controls.Add(Me.panhdsp)
        Me.Panel3.Controls.Add(Me.panhdzk)
        Me.Panel3.Controls.Add(Me.panhdje)
        Me.Panel3.Controls.Add(Me.panmzsp)
        Me.Panel3.Controls.Add(Me.panmzje)
        Me.Panel3.Location = New System.Drawing.Point(20, 207)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(296, 426)
        Me.Panel3.TabIndex = 4
        '
        'Panbs
        '
        Me.Panbs.Controls.Add(Me.chkhdmjje_bs)
        Me.Panbs.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panbs.Location = New System.Drawing.Point(0, 424)
        Me.Panbs.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panbs.Name = "Panbs"
        Me.Panbs.Size = New System.Drawing.Size(296, 31)
        Me.Panbs.TabIndex = 7
        Me.Panbs.Visible = False
        '
        'chkhdmjje_bs
        '
        Me.chkhdmjje_bs.AutoSize = True
        Me.chkhdmjje_bs.Location = New System.Drawing.Point(12, 10)
        Me.chkhdmjje_bs.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkhdmjje_bs.Name = "chkhdmjje_bs"
        Me.chkhdmjje_bs.Size = New System.Drawing.Size(252, 16)
        Me.chkhdmjje_bs.TabIndex = 6
        Me.chkhdmjje_bs.Text = "此活动可以按满足的金额倍数进行累计满减"
        Me.chkhdmjje_bs.UseVisualStyleBackColor = True
        '
        'Pansplb
        '
        Me.Pansplb.Controls.Add(Me.Optsplb)
        Me.Pansplb.Controls.Add(Me.OptAll)
        Me.Pansplb.Controls.Add(Me.btnsale_selectallsplb)
        Me.Pansplb.Controls.Add(Me.dgv)
        Me.Pansplb.Controls.Add(Me.Label12)
        Me.Pansplb.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pansplb.Location = New System.Drawing.Point(0, 265)
        Me.Pansplb.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Pansplb.Name = "Pansplb"
        Me.Pansplb.Size = New System.Drawing.Size(296, 159)
        Me.Pansplb.TabIndex = 5
        Me.Pansplb.Visible = False
        '
        'Optsplb
        '
        Me.Optsplb.AutoSize = True
        Me.Optsplb.Location = New System.Drawing.Point(12, 49)
        Me.Optsplb.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Optsplb.Name = "Optsplb"
        Me.Optsplb.Size = New System.Drawing.Size(167, 16)
        Me.Optsplb.TabIndex = 782
        Me.Optsplb.Text = "指定表格中的部分商品类别"
        Me.Optsplb.UseVisualStyleBackColor = True
        '
        'OptAll
        '
        Me.OptAll.AutoSize = True
        Me.OptAll.Checked = True
        Me.OptAll.Location = New System.Drawing.Point(12, 30)
        Me.OptAll.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.OptAll.Name = "OptAll"
        Me.OptAll.Size = New System.Drawing.Size(71, 16)
        Me.OptAll.TabIndex = 781
        Me.OptAll.TabStop = True
        Me.OptAll.Text = "所有商品"
        Me.OptAll.UseVisualStyleBackColor = True
        '
        'btnsale_selectallsplb
        '
        Me.btnsale_selectallsplb.AutoSize = True
        Me.btnsale_selectallsplb.Location = New System.Drawing.Point(220, 43)
        Me.btnsale_selectallsplb.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.btnsale_selectallsplb.Name = "btnsale_selectallsplb"
        Me.btnsale_selectallsplb.Size = New System.Drawing.Size(63, 23)
        Me.btnsale_selectallsplb.TabIndex = 780
        Me.btnsale_selectallsplb.Text = "选中所有"
        Me.btnsale_selectallsplb.UseVisualStyleBackColor = True
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Location = New System.Drawing.Point(12, 68)
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        Me.dgv.RowTemplate.Height = 23
        Me.dgv.Size = New System.Drawing.Size(269, 85)
        Me.dgv.TabIndex = 779
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 13)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(167, 12)
        Me.Label12.TabIndex = 778
        Me.Label12.Text = "进行满足消费金额计算的商品:"
        '
        'panhdsp
        '
        Me.panhdsp.Controls.Add(Me.lbhdspcm)
        Me.panhdsp.Controls.Add(Me.lbhdspys)
        Me.panhdsp.Controls.Add(Me.lbhdspbh)
        Me.panhdsp.Controls.Add(Me.lbhdspinfo)
        Me.panhdsp.Controls.Add(Me.BtnSelect_sp1)
        Me.panhdsp.Controls.Add(Me.txthdspsl)
        Me.panhdsp.Controls.Add(Me.lbhdspsl)
        Me.panhdsp.Controls.Add(Me.lbhdtext)
        Me.panhdsp.Dock = System.Windows.Forms.DockStyle.Top
        Me.panhdsp.Location = New System.Drawing.Point(0, 171)
        Me.panhdsp.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.panhdsp.Name = "panhdsp"
        Me.panhdsp.Size = New System.Drawing.Size(296, 94)
        Me.panhdsp.TabIndex = 4
        '
        'lbhdspcm
        '
        Me.lbhdspcm.AutoSize = True
        Me.lbhdspcm.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbhdspcm.Location = New System.Drawing.Point(187, 32)
        Me.lbhdspcm.Name = "lbhdspcm"
        Me.lbhdspcm.Size = New System.Drawing.Size(19, 12)
        Me.lbhdspcm.TabIndex = 740
        Me.lbhdspcm.Text = "bh"
        '
        'lbhdspys
        '
        Me.lbhdspys.AutoSize = True
        Me.lbhdspys.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbhdspys.Location = New System.Drawing.Point(133, 32)
        Me.lbhdspys.Name = "lbhdspys"
        Me.lbhdspys.Size = New System.Drawing.Size(19, 12)
        Me.lbhdspys.TabIndex = 739
        Me.lbhdspys.Text = "bh"
        '
        'lbhdspbh
        '
        Me.lbhdspbh.AutoSize = True
        Me.lbhdspbh.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbhdspbh.Location = New System.Drawing.Point(133, 14)
        Me.lbhdspbh.Name = "lbhdspbh"
        Me.lbhdspbh.Size = New System.Drawing.Size(19, 12)
        Me.lbhdspbh.TabIndex = 738
        Me.lbhdspbh.Text = "bh"
        '
        'panhdzk
        '
        Me.panhdzk.Controls.Add(Me.txthdzk)
        Me.panhdzk.Controls.Add(Me.lbhdzk)
        Me.panhdzk.Dock = System.Windows.Forms.DockStyle.Top
        Me.panhdzk.Location = New System.Drawing.Point(0, 142)
        Me.panhdzk.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.panhdzk.Name = "panhdzk"
        Me.panhdzk.Size = New System.Drawing.Size(296, 29)
        Me.panhdzk.TabIndex = 3
        '
        'panhdje
        '
        Me.panhdje.Controls.Add(Me.Label10)
        Me.panhdje.Controls.Add(Me.txthdje)
        Me.panhdje.Controls.Add(Me.lbhdje)
        Me.panhdje.Dock = System.Windows.Forms.DockStyle.Top
        Me.panhdje.Location = New System.Drawing.Point(0, 116)
        Me.panhdje.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.panhdje.Name = "panhdje"
        Me.panhdje.Size = New System.Drawing.Size(296, 26)
        Me.panhdje.TabIndex = 2
        '
        'panmzsp
        '
        Me.panmzsp.Controls.Add(Me.lbmzspcm)
        Me.panmzsp.Controls.Add(Me.lbmzspys)
        Me.panmzsp.Controls.Add(Me.lbmzspbh)
        Me.panmzsp.Controls.Add(Me.lbmzspinfo)
        Me.panmzsp.Controls.Add(Me.txtmzspsl)
        Me.panmzsp.Controls.Add(Me.lbmzspsl)
        Me.panmzsp.Controls.Add(Me.BtnSelect_sp2)
        Me.panmzsp.Controls.Add(Me.lbmztext)
        Me.panmzsp.Dock = System.Windows.Forms.DockStyle.Top
        Me.panmzsp.Location = New System.Drawing.Point(0, 26)
        Me.panmzsp.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.panmzsp.Name = "panmzsp"
        Me.panmzsp.Size = New System.Drawing.Size(296, 90)
        Me.panmzsp.TabIndex = 1
        '
        'lbmzspcm
        '
        Me.lbmzspcm.AutoSize = True
        Me.lbmzspcm.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbmzspcm.Location = New System.Drawing.Point(188, 30)
        Me.lbmzspcm.Name = "lbmzspcm"
        Me.lbmzspcm.Size = New System.Drawing.Size(19, 12)
        Me.lbmzspcm.TabIndex = 737
        Me.lbmzspcm.Text = "bh"
        '
        'lbmzspys
        '
        Me.lbmzspys.AutoSize = True
        Me.lbmzspys.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbmzspys.Location = New System.Drawing.Point(134, 30)
        Me.lbmzspys.Name = "lbmzspys"
        Me.lbmzspys.Size = New System.Drawing.Size(19, 12)
        Me.lbmzspys.TabIndex = 736
        Me.lbmzspys.Text = "bh"
        '
        'lbmzspbh
        '
        Me.lbmzspbh.AutoSize = True
        Me.lbmzspbh.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbmzspbh.Location = New System.Drawing.Point(134, 13)
        Me.lbmzspbh.Name = "lbmzspbh"
        Me.lbmzspbh.Size = New System.Drawing.Size(19, 12)
        Me.lbmzspbh.TabIndex = 735
        Me.lbmzspbh.Text = "bh"
        '
        'lbmzspinfo
        '
        Me.lbmzspinfo.AutoSize = True
        Me.lbmzspinfo.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbmzspinfo.Location = New System.Drawing.Point(134, 50)
        Me.lbmzspinfo.Name = "lbmzspinfo"
        Me.lbmzspinfo.Size = New System.Drawing.Size(57, 12)
        Me.lbmzspinfo.TabIndex = 734
        Me.lbmzspinfo.Text = "商品名称"
        '
        'BtnSelect_sp2
        '
        Me.BtnSelect_sp2.Image = Global.WindowsApplication1.My.Resources.Resources.放大镜
        Me.BtnSelect_sp2.Location = New System.Drawing.Point(104, 9)
        Me.BtnSelect_sp2.Name = "BtnSelect_sp2"
        Me.BtnSelect_sp2.Size = New System.Drawing.Size(24, 20)
        Me.BtnSelect_sp2.TabIndex = 725
        Me.BtnSelect_sp2.UseVisualStyleBackColor = True
        '
        'panmzje
        '
        Me.panmzje.Controls.Add(Me.Label9)
        Me.panmzje.Controls.Add(Me.txtmzje)
        Me.panmzje.Controls.Add(Me.lbmzje)
        Me.panmzje.Dock = System.Windows.Forms.DockStyle.Top
        Me.panmzje.Location = New System.Drawing.Point(0, 0)
        Me.panmzje.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.panmzje.Name = "panmzje"
        Me.panmzje.Size = New System.Drawing.Size(296, 26)
        Me.panmzje.TabIndex = 0
        '
        'Panhdyq
        '
        Me.Panhdyq.Controls.Add(Me.opthdyq_NoAllHd)
        Me.Panhdyq.Controls.Add(Me.opthdyq_NoSampTypeHd)
        Me.Panhdyq.Controls.Add(Me.Label4)
        Me.Panhdyq.Controls.Add(Me.opthdyq_noyq)
        Me.Panhdyq.Location = New System.Drawing.Point(320, 152)
        Me.Panhdyq.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panhdyq.Name = "Panhdyq"
        Me.Panhdyq.Size = New System.Drawing.Size(313, 68)
        Me.Panhdyq.TabIndex = 5
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Uc_Select_StoreName1)
        Me.Panel5.Controls.Add(Me.Label15)
        Me.Panel5.Location = New System.Drawing.Point(320, 222)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(311, 138)
        Me.Panel5.TabIndex = 6
        '
        'Uc_Select_StoreName1
        '
        Me.Uc_Select_StoreName1.Location = New System.Drawing.Point(74, 10)
        Me.Uc_Select_StoreName1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Uc_Select_StoreName1.Name = "Uc_Select_StoreName1"
        Me.Uc_Select_StoreName1.Size = New System.Drawing.Size(225, 126)
        Me.Uc_Select_StoreName1.TabIndex = 717
        '
        'lbmjje
        '
        Me.lbmjje.AutoSize = True
        Me.lbmjje.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbmjje.Location = New System.Drawing.Point(347, 397)
        Me.lbmjje.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbmjje.Name = "lbmjje"
        Me.lbmjje.Size = New System.Drawing.Size(280, 132)
        Me.lbmjje.TabIndex = 720
        Me.lbmjje.Text = "    针对整笔交易的活动，在结算窗口会自动计" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "算减免的金额，并最终将减免金额平摊到" &
    "参加活" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "动的商品的交易折扣上，如有多个活动则会依据" &
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "减免金额的从大到小依次判断。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "可以指定部分类别的商品参加满减活动。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "也可以设置满减活动按倍数进行累计满减。"
        Me.lbmjje.Visible = False
        '
        'chkonlyhy
        '
        Me.chkonlyhy.AutoSize = True
        Me.chkonlyhy.Location = New System.Drawing.Point(328, 104)
        Me.chkonlyhy.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.chkonlyhy.Name = "chkonlyhy"
        Me.chkonlyhy.Size = New System.Drawing.Size(96, 16)
        Me.chkonlyhy.TabIndex = 721
        Me.chkonlyhy.Text = "仅限会员参加"
        Me.chkonlyhy.UseVisualStyleBackColor = True
        Me.chkonlyhy.Visible = False
        '
        'frmqt_hd_input
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btnclose
        Me.ClientSize = New System.Drawing.Size(660, 643)
        Me.Controls.Add(Me.chkonlyhy)
        Me.Controls.Add(Me.lbmjje)
        Me.Controls.Add(Me.lbdpzk)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panhdyq)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.txthdxq)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DTPrq2)
        Me.Controls.Add(Me.DTPrq1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txthdmc)
        Me.Controls.Add(Me.lbysje)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Pan_btn)
        Me.Controls.Add(Me.Panmain)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "frmqt_hd_input"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "加钱换购"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Pan_btn.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panmain.ResumeLayout(False)
        Me.Panmain.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panbs.ResumeLayout(False)
        Me.Panbs.PerformLayout()
        Me.Pansplb.ResumeLayout(False)
        Me.Pansplb.PerformLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panhdsp.ResumeLayout(False)
        Me.panhdsp.PerformLayout()
        Me.panhdzk.ResumeLayout(False)
        Me.panhdzk.PerformLayout()
        Me.panhdje.ResumeLayout(False)
        Me.panhdje.PerformLayout()
        Me.panmzsp.ResumeLayout(False)
        Me.panmzsp.PerformLayout()
        Me.panmzje.ResumeLayout(False)
        Me.panmzje.PerformLayout()
        Me.Panhdyq.ResumeLayout(False)
        Me.Panhdyq.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Pan_btn As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents Panmain As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txthdmc As System.Windows.Forms.TextBox
    Friend WithEvents lbysje As System.Windows.Forms.Label
    Friend WithEvents BtnSelect_sp1 As System.Windows.Forms.Button
    Friend WithEvents txthdspsl As System.Windows.Forms.TextBox
    Friend WithEvents lbhdspsl As System.Windows.Forms.Label
    Friend WithEvents lbhdtext As System.Windows.Forms.Label
    Friend WithEvents DTPrq2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTPrq1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txthdxq As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents opthdyq_noyq As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents opthdyq_NoSampTypeHd As System.Windows.Forms.RadioButton
    Friend WithEvents opthdyq_NoAllHd As System.Windows.Forms.RadioButton
    Friend WithEvents txtmzje As System.Windows.Forms.TextBox
    Friend WithEvents lbmzje As System.Windows.Forms.Label
    Friend WithEvents lbmztext As System.Windows.Forms.Label
    Friend WithEvents txtmzspsl As System.Windows.Forms.TextBox
    Friend WithEvents lbmzspsl As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txthdje As System.Windows.Forms.TextBox
    Friend WithEvents lbhdje As System.Windows.Forms.Label
    Friend WithEvents txthdzk As System.Windows.Forms.TextBox
    Friend WithEvents lbhdzk As System.Windows.Forms.Label
    Friend WithEvents lbhdspinfo As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents panmzsp As System.Windows.Forms.Panel
    Friend WithEvents panmzje As System.Windows.Forms.Panel
    Friend WithEvents panhdsp As System.Windows.Forms.Panel
    Friend WithEvents panhdzk As System.Windows.Forms.Panel
    Friend WithEvents panhdje As System.Windows.Forms.Panel
    Friend WithEvents BtnSelect_sp2 As System.Windows.Forms.Button
    Friend WithEvents lbmzspinfo As System.Windows.Forms.Label
    Friend WithEvents Panhdyq As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Uc_Select_StoreName1 As WindowsApplication1.Uc_Select_StoreName
    Friend WithEvents lbdpzk As System.Windows.Forms.Label
    Friend WithEvents Pansplb As System.Windows.Forms.Panel
    Friend WithEvents Optsplb As System.Windows.Forms.RadioButton
    Friend WithEvents OptAll As System.Windows.Forms.RadioButton
    Friend WithEvents btnsale_selectallsplb As System.Windows.Forms.Button
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panbs As System.Windows.Forms.Panel
    Friend WithEvents chkhdmjje_bs As System.Windows.Forms.CheckBox
    Friend WithEvents lbmjje As System.Windows.Forms.Label
    Friend WithEvents lbmzspbh As System.Windows.Forms.Label
    Friend WithEvents lbhdspcm As System.Windows.Forms.Label
    Friend WithEvents lbhdspys As System.Windows.Forms.Label
    Friend WithEvents lbhdspbh As System.Windows.Forms.Label
    Friend WithEvents lbmzspcm As System.Windows.Forms.Label
    Friend WithEvents lbmzspys As System.Windows.Forms.Label
    Friend WithEvents chkonlyhy As System.Windows.Forms.CheckBox
End Class
