<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmset_qtyw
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
        Me.chkpfjh_tempfile = New System.Windows.Forms.CheckBox()
        Me.chkdj_nosave_prn = New System.Windows.Forms.CheckBox()
        Me.chkTx_hy_srtx = New System.Windows.Forms.CheckBox()
        Me.chkTx_lowtx = New System.Windows.Forms.CheckBox()
        Me.chkin_sublb = New System.Windows.Forms.CheckBox()
        Me.chkthtx = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.Btnsave = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.optfkc_dcktx = New System.Windows.Forms.RadioButton()
        Me.optfkc_btx = New System.Windows.Forms.RadioButton()
        Me.optfkc_allcktx = New System.Windows.Forms.RadioButton()
        Me.optfkc_allckfkc = New System.Windows.Forms.RadioButton()
        Me.optfkc_dckfkc = New System.Windows.Forms.RadioButton()
        Me.nudqlje = New System.Windows.Forms.NumericUpDown()
        Me.cmbpf_qkcsx_tx = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbdj_xsd = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.NudPf_DjLowCbj_Red_Val = New System.Windows.Forms.NumericUpDown()
        Me.ChkPf_DjLowCbj_Red_Prompt = New System.Windows.Forms.CheckBox()
        Me.NudPf_DjLowCbj_Yelow_Val = New System.Windows.Forms.NumericUpDown()
        Me.ChkPf_DjLowCbj_Yelow_Prompt = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CmbJgType_Jh = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CmbJgType_Pf = New System.Windows.Forms.ComboBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.chkYg_OnlyDisp_MyStoreName = New System.Windows.Forms.CheckBox()
        Me.NudZk_Max_Val = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Chk_Auto_Open_ywtx = New System.Windows.Forms.CheckBox()
        Me.ChkYdd_SaveAs_Zsd_Del_Ydd = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Cmbcbhs = New System.Windows.Forms.ComboBox()
        Me.ChkTX_Cqwjq = New System.Windows.Forms.CheckBox()
        Me.ChkTx_qkcsx = New System.Windows.Forms.CheckBox()
        Me.Chk_Auto_Open_LS = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbDoc_Find_Sort_Sec = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbDoc_Find_Sort_Main = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.cmbDoc_Find_Sort_fx = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.paninfo = New System.Windows.Forms.Panel()
        Me.pansort = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.chknewadd_jh = New System.Windows.Forms.CheckBox()
        Me.chknewadd_pf = New System.Windows.Forms.CheckBox()
        Me.chknewadd_pd = New System.Windows.Forms.CheckBox()
        Me.chknewadd_bs = New System.Windows.Forms.CheckBox()
        Me.chknewadd_by = New System.Windows.Forms.CheckBox()
        Me.chknewadd_zc = New System.Windows.Forms.CheckBox()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.nudqlje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.NudPf_DjLowCbj_Red_Val, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudPf_DjLowCbj_Yelow_Val, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.NudZk_Max_Val, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.paninfo.SuspendLayout()
        Me.pansort.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkpfjh_tempfile
        '
        Me.chkpfjh_tempfile.AutoSize = True
        Me.chkpfjh_tempfile.Location = New System.Drawing.Point(22, 63)
        Me.chkpfjh_tempfile.Name = "chkpfjh_tempfile"
        Me.chkpfjh_tempfile.Size = New System.Drawing.Size(809, 19)
        Me.chkpfjh_tempfile.TabIndex = 2
        Me.chkpfjh_tempfile.Text = "录入单据时系统自动创建临时文件，当软件异常退出后可以重新读回【批发、进货、盘点、转仓、报损、报溢、调拨】"
        Me.chkpfjh_tempfile.UseVisualStyleBackColor = True
        '
        'chkdj_nosave_prn
        '
        Me.chkdj_nosave_prn.AutoSize = True
        Me.chkdj_nosave_prn.Location = New System.Drawing.Point(22, 13)
        Me.chkdj_nosave_prn.Name = "chkdj_nosave_prn"
        Me.chkdj_nosave_prn.Size = New System.Drawing.Size(299, 19)
        Me.chkdj_nosave_prn.TabIndex = 0
        Me.chkdj_nosave_prn.Text = "进货、批发、转仓单在未保存前可以打印"
        Me.chkdj_nosave_prn.UseVisualStyleBackColor = True
        '
        'chkTx_hy_srtx
        '
        Me.chkTx_hy_srtx.AutoSize = True
        Me.chkTx_hy_srtx.Location = New System.Drawing.Point(851, 13)
        Me.chkTx_hy_srtx.Name = "chkTx_hy_srtx"
        Me.chkTx_hy_srtx.Size = New System.Drawing.Size(232, 19)
        Me.chkTx_hy_srtx.TabIndex = 7
        Me.chkTx_hy_srtx.Text = "软件登陆时:生日会员自动提醒"
        Me.chkTx_hy_srtx.UseVisualStyleBackColor = True
        Me.chkTx_hy_srtx.Visible = False
        '
        'chkTx_lowtx
        '
        Me.chkTx_lowtx.AutoSize = True
        Me.chkTx_lowtx.Location = New System.Drawing.Point(851, 38)
        Me.chkTx_lowtx.Name = "chkTx_lowtx"
        Me.chkTx_lowtx.Size = New System.Drawing.Size(262, 19)
        Me.chkTx_lowtx.TabIndex = 8
        Me.chkTx_lowtx.Text = "软件登陆时:库存低于下限自动提醒"
        Me.chkTx_lowtx.UseVisualStyleBackColor = True
        Me.chkTx_lowtx.Visible = False
        '
        'chkin_sublb
        '
        Me.chkin_sublb.AutoSize = True
        Me.chkin_sublb.Location = New System.Drawing.Point(20, 14)
        Me.chkin_sublb.Name = "chkin_sublb"
        Me.chkin_sublb.Size = New System.Drawing.Size(254, 19)
        Me.chkin_sublb.TabIndex = 0
        Me.chkin_sublb.Text = "进行查询统计时类别项包含子类别"
        Me.chkin_sublb.UseVisualStyleBackColor = True
        '
        'chkthtx
        '
        Me.chkthtx.AutoSize = True
        Me.chkthtx.Location = New System.Drawing.Point(22, 38)
        Me.chkthtx.Name = "chkthtx"
        Me.chkthtx.Size = New System.Drawing.Size(472, 19)
        Me.chkthtx.TabIndex = 1
        Me.chkthtx.Text = "批发退货、采购进货:对没有发生业务往来的单位进行退货要做提醒"
        Me.chkthtx.UseVisualStyleBackColor = True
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
        Me.Panel3.Size = New System.Drawing.Size(928, 54)
        Me.Panel3.TabIndex = 183
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnclose)
        Me.Panel2.Controls.Add(Me.Btnsave)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(6)
        Me.Panel2.Size = New System.Drawing.Size(611, 50)
        Me.Panel2.TabIndex = 0
        '
        'btnclose
        '
        Me.btnclose.AutoSize = True
        Me.btnclose.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnclose.Location = New System.Drawing.Point(106, 6)
        Me.btnclose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(100, 38)
        Me.btnclose.TabIndex = 1
        Me.btnclose.Text = "&C 关闭"
        Me.btnclose.UseVisualStyleBackColor = True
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
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.LBmain)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(928, 62)
        Me.Panel5.TabIndex = 184
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LBmain.Location = New System.Drawing.Point(13, 21)
        Me.LBmain.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(168, 25)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "其它业务设置"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(18, 17)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120, 15)
        Me.Label13.TabIndex = 185
        Me.Label13.Text = "批发、进货业务:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 165)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(263, 15)
        Me.Label1.TabIndex = 196
        Me.Label1.Text = "批发销售:当客户欠款超出设定的上限:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 228)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(165, 15)
        Me.Label2.TabIndex = 197
        Me.Label2.Text = "库存不足时的处理方式:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(784, 225)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(240, 15)
        Me.Label3.TabIndex = 198
        Me.Label3.Text = "进货、批发结款时的默认去零金额:"
        Me.Label3.Visible = False
        '
        'optfkc_dcktx
        '
        Me.optfkc_dcktx.AutoSize = True
        Me.optfkc_dcktx.Location = New System.Drawing.Point(104, 6)
        Me.optfkc_dcktx.Name = "optfkc_dcktx"
        Me.optfkc_dcktx.Size = New System.Drawing.Size(253, 19)
        Me.optfkc_dcktx.TabIndex = 1
        Me.optfkc_dcktx.TabStop = True
        Me.optfkc_dcktx.Text = "库存不足提醒【只检查出货仓库】"
        Me.optfkc_dcktx.UseVisualStyleBackColor = True
        '
        'optfkc_btx
        '
        Me.optfkc_btx.AutoSize = True
        Me.optfkc_btx.Location = New System.Drawing.Point(6, 6)
        Me.optfkc_btx.Name = "optfkc_btx"
        Me.optfkc_btx.Size = New System.Drawing.Size(73, 19)
        Me.optfkc_btx.TabIndex = 0
        Me.optfkc_btx.TabStop = True
        Me.optfkc_btx.Text = "不提醒"
        Me.optfkc_btx.UseVisualStyleBackColor = True
        '
        'optfkc_allcktx
        '
        Me.optfkc_allcktx.AutoSize = True
        Me.optfkc_allcktx.Location = New System.Drawing.Point(104, 31)
        Me.optfkc_allcktx.Name = "optfkc_allcktx"
        Me.optfkc_allcktx.Size = New System.Drawing.Size(223, 19)
        Me.optfkc_allcktx.TabIndex = 2
        Me.optfkc_allcktx.TabStop = True
        Me.optfkc_allcktx.Text = "库存不足提醒【检查总数量】"
        Me.optfkc_allcktx.UseVisualStyleBackColor = True
        '
        'optfkc_allckfkc
        '
        Me.optfkc_allckfkc.AutoSize = True
        Me.optfkc_allckfkc.Location = New System.Drawing.Point(376, 31)
        Me.optfkc_allckfkc.Name = "optfkc_allckfkc"
        Me.optfkc_allckfkc.Size = New System.Drawing.Size(231, 19)
        Me.optfkc_allckfkc.TabIndex = 4
        Me.optfkc_allckfkc.TabStop = True
        Me.optfkc_allckfkc.Text = "不允许负库存 【检查总数量】"
        Me.optfkc_allckfkc.UseVisualStyleBackColor = True
        '
        'optfkc_dckfkc
        '
        Me.optfkc_dckfkc.AutoSize = True
        Me.optfkc_dckfkc.Location = New System.Drawing.Point(376, 6)
        Me.optfkc_dckfkc.Name = "optfkc_dckfkc"
        Me.optfkc_dckfkc.Size = New System.Drawing.Size(261, 19)
        Me.optfkc_dckfkc.TabIndex = 3
        Me.optfkc_dckfkc.TabStop = True
        Me.optfkc_dckfkc.Text = "不允许负库存 【只检查出货仓库】"
        Me.optfkc_dckfkc.UseVisualStyleBackColor = True
        '
        'nudqlje
        '
        Me.nudqlje.DecimalPlaces = 2
        Me.nudqlje.Location = New System.Drawing.Point(835, 254)
        Me.nudqlje.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudqlje.Name = "nudqlje"
        Me.nudqlje.Size = New System.Drawing.Size(86, 25)
        Me.nudqlje.TabIndex = 5
        Me.nudqlje.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudqlje.Visible = False
        '
        'cmbpf_qkcsx_tx
        '
        Me.cmbpf_qkcsx_tx.FormattingEnabled = True
        Me.cmbpf_qkcsx_tx.Location = New System.Drawing.Point(307, 157)
        Me.cmbpf_qkcsx_tx.Name = "cmbpf_qkcsx_tx"
        Me.cmbpf_qkcsx_tx.Size = New System.Drawing.Size(270, 23)
        Me.cmbpf_qkcsx_tx.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(18, 353)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 15)
        Me.Label5.TabIndex = 213
        Me.Label5.Text = "其它:"
        '
        'cmbdj_xsd
        '
        Me.cmbdj_xsd.FormattingEnabled = True
        Me.cmbdj_xsd.Location = New System.Drawing.Point(194, 189)
        Me.cmbdj_xsd.Name = "cmbdj_xsd"
        Me.cmbdj_xsd.Size = New System.Drawing.Size(186, 23)
        Me.cmbdj_xsd.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 197)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(150, 15)
        Me.Label6.TabIndex = 214
        Me.Label6.Text = "商品单价小数点精度:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.optfkc_allckfkc)
        Me.Panel1.Controls.Add(Me.optfkc_dckfkc)
        Me.Panel1.Controls.Add(Me.optfkc_allcktx)
        Me.Panel1.Controls.Add(Me.optfkc_dcktx)
        Me.Panel1.Controls.Add(Me.optfkc_btx)
        Me.Panel1.Location = New System.Drawing.Point(192, 220)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(657, 56)
        Me.Panel1.TabIndex = 7
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.NudPf_DjLowCbj_Red_Val)
        Me.Panel4.Controls.Add(Me.ChkPf_DjLowCbj_Red_Prompt)
        Me.Panel4.Controls.Add(Me.NudPf_DjLowCbj_Yelow_Val)
        Me.Panel4.Controls.Add(Me.ChkPf_DjLowCbj_Yelow_Prompt)
        Me.Panel4.Controls.Add(Me.Label14)
        Me.Panel4.Controls.Add(Me.Label12)
        Me.Panel4.Controls.Add(Me.Label15)
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Controls.Add(Me.CmbJgType_Jh)
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Controls.Add(Me.CmbJgType_Pf)
        Me.Panel4.Controls.Add(Me.cmbpf_qkcsx_tx)
        Me.Panel4.Controls.Add(Me.nudqlje)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.chkpfjh_tempfile)
        Me.Panel4.Controls.Add(Me.chkdj_nosave_prn)
        Me.Panel4.Controls.Add(Me.chkthtx)
        Me.Panel4.Location = New System.Drawing.Point(21, 35)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(890, 304)
        Me.Panel4.TabIndex = 0
        '
        'NudPf_DjLowCbj_Red_Val
        '
        Me.NudPf_DjLowCbj_Red_Val.DecimalPlaces = 2
        Me.NudPf_DjLowCbj_Red_Val.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NudPf_DjLowCbj_Red_Val.Location = New System.Drawing.Point(278, 222)
        Me.NudPf_DjLowCbj_Red_Val.Name = "NudPf_DjLowCbj_Red_Val"
        Me.NudPf_DjLowCbj_Red_Val.Size = New System.Drawing.Size(86, 25)
        Me.NudPf_DjLowCbj_Red_Val.TabIndex = 10
        Me.NudPf_DjLowCbj_Red_Val.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NudPf_DjLowCbj_Red_Val.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'ChkPf_DjLowCbj_Red_Prompt
        '
        Me.ChkPf_DjLowCbj_Red_Prompt.AutoSize = True
        Me.ChkPf_DjLowCbj_Red_Prompt.Location = New System.Drawing.Point(22, 228)
        Me.ChkPf_DjLowCbj_Red_Prompt.Name = "ChkPf_DjLowCbj_Red_Prompt"
        Me.ChkPf_DjLowCbj_Red_Prompt.Size = New System.Drawing.Size(481, 19)
        Me.ChkPf_DjLowCbj_Red_Prompt.TabIndex = 9
        Me.ChkPf_DjLowCbj_Red_Prompt.Text = "批发销售的售价利润小于等于                  %时，以红色显示"
        Me.ChkPf_DjLowCbj_Red_Prompt.UseVisualStyleBackColor = True
        '
        'NudPf_DjLowCbj_Yelow_Val
        '
        Me.NudPf_DjLowCbj_Yelow_Val.DecimalPlaces = 2
        Me.NudPf_DjLowCbj_Yelow_Val.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NudPf_DjLowCbj_Yelow_Val.Location = New System.Drawing.Point(278, 192)
        Me.NudPf_DjLowCbj_Yelow_Val.Name = "NudPf_DjLowCbj_Yelow_Val"
        Me.NudPf_DjLowCbj_Yelow_Val.Size = New System.Drawing.Size(86, 25)
        Me.NudPf_DjLowCbj_Yelow_Val.TabIndex = 8
        Me.NudPf_DjLowCbj_Yelow_Val.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NudPf_DjLowCbj_Yelow_Val.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'ChkPf_DjLowCbj_Yelow_Prompt
        '
        Me.ChkPf_DjLowCbj_Yelow_Prompt.AutoSize = True
        Me.ChkPf_DjLowCbj_Yelow_Prompt.Location = New System.Drawing.Point(22, 198)
        Me.ChkPf_DjLowCbj_Yelow_Prompt.Name = "ChkPf_DjLowCbj_Yelow_Prompt"
        Me.ChkPf_DjLowCbj_Yelow_Prompt.Size = New System.Drawing.Size(481, 19)
        Me.ChkPf_DjLowCbj_Yelow_Prompt.TabIndex = 7
        Me.ChkPf_DjLowCbj_Yelow_Prompt.Text = "批发销售的售价利润小于等于                  %时，以黄色显示"
        Me.ChkPf_DjLowCbj_Yelow_Prompt.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(579, 113)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(232, 15)
        Me.Label14.TabIndex = 226
        Me.Label14.Text = "并在下次录单时优先使用此记忆价"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(503, 95)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(315, 15)
        Me.Label12.TabIndex = 225
        Me.Label12.Text = "记忆价格:记忆商品对应客户（供应商）的单价"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(503, 135)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(180, 15)
        Me.Label15.TabIndex = 224
        Me.Label15.Text = "不记忆:不更新不保存单价"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(19, 132)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(240, 15)
        Me.Label11.TabIndex = 221
        Me.Label11.Text = "保存采购进货单的时对单价的处理:"
        '
        'CmbJgType_Jh
        '
        Me.CmbJgType_Jh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbJgType_Jh.FormattingEnabled = True
        Me.CmbJgType_Jh.Location = New System.Drawing.Point(307, 124)
        Me.CmbJgType_Jh.Name = "CmbJgType_Jh"
        Me.CmbJgType_Jh.Size = New System.Drawing.Size(166, 23)
        Me.CmbJgType_Jh.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(19, 103)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(240, 15)
        Me.Label10.TabIndex = 219
        Me.Label10.Text = "保存批发销售单的时对单价的处理:"
        '
        'CmbJgType_Pf
        '
        Me.CmbJgType_Pf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbJgType_Pf.FormattingEnabled = True
        Me.CmbJgType_Pf.Location = New System.Drawing.Point(307, 95)
        Me.CmbJgType_Pf.Name = "CmbJgType_Pf"
        Me.CmbJgType_Pf.Size = New System.Drawing.Size(166, 23)
        Me.CmbJgType_Pf.TabIndex = 3
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.chknewadd_zc)
        Me.Panel6.Controls.Add(Me.chknewadd_by)
        Me.Panel6.Controls.Add(Me.chknewadd_bs)
        Me.Panel6.Controls.Add(Me.chknewadd_pd)
        Me.Panel6.Controls.Add(Me.chknewadd_pf)
        Me.Panel6.Controls.Add(Me.chknewadd_jh)
        Me.Panel6.Controls.Add(Me.Label18)
        Me.Panel6.Controls.Add(Me.chkYg_OnlyDisp_MyStoreName)
        Me.Panel6.Controls.Add(Me.NudZk_Max_Val)
        Me.Panel6.Controls.Add(Me.Label16)
        Me.Panel6.Controls.Add(Me.Chk_Auto_Open_ywtx)
        Me.Panel6.Controls.Add(Me.ChkYdd_SaveAs_Zsd_Del_Ydd)
        Me.Panel6.Controls.Add(Me.Label9)
        Me.Panel6.Controls.Add(Me.Cmbcbhs)
        Me.Panel6.Controls.Add(Me.ChkTX_Cqwjq)
        Me.Panel6.Controls.Add(Me.ChkTx_qkcsx)
        Me.Panel6.Controls.Add(Me.Chk_Auto_Open_LS)
        Me.Panel6.Controls.Add(Me.Panel1)
        Me.Panel6.Controls.Add(Me.cmbdj_xsd)
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Controls.Add(Me.Label2)
        Me.Panel6.Controls.Add(Me.chkTx_hy_srtx)
        Me.Panel6.Controls.Add(Me.chkTx_lowtx)
        Me.Panel6.Controls.Add(Me.chkin_sublb)
        Me.Panel6.Location = New System.Drawing.Point(21, 371)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(890, 365)
        Me.Panel6.TabIndex = 1
        '
        'chkYg_OnlyDisp_MyStoreName
        '
        Me.chkYg_OnlyDisp_MyStoreName.AutoSize = True
        Me.chkYg_OnlyDisp_MyStoreName.Location = New System.Drawing.Point(20, 114)
        Me.chkYg_OnlyDisp_MyStoreName.Name = "chkYg_OnlyDisp_MyStoreName"
        Me.chkYg_OnlyDisp_MyStoreName.Size = New System.Drawing.Size(502, 19)
        Me.chkYg_OnlyDisp_MyStoreName.TabIndex = 4
        Me.chkYg_OnlyDisp_MyStoreName.Text = "软件登陆的工号:只列出有查看【当前门店】或【所有门店】权限的员工"
        Me.chkYg_OnlyDisp_MyStoreName.UseVisualStyleBackColor = True
        '
        'NudZk_Max_Val
        '
        Me.NudZk_Max_Val.DecimalPlaces = 1
        Me.NudZk_Max_Val.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NudZk_Max_Val.Location = New System.Drawing.Point(187, 286)
        Me.NudZk_Max_Val.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NudZk_Max_Val.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NudZk_Max_Val.Name = "NudZk_Max_Val"
        Me.NudZk_Max_Val.Size = New System.Drawing.Size(66, 25)
        Me.NudZk_Max_Val.TabIndex = 8
        Me.NudZk_Max_Val.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NudZk_Max_Val.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(17, 292)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(153, 15)
        Me.Label16.TabIndex = 222
        Me.Label16.Text = "折扣值的范围:  0 --"
        '
        'Chk_Auto_Open_ywtx
        '
        Me.Chk_Auto_Open_ywtx.AutoSize = True
        Me.Chk_Auto_Open_ywtx.Location = New System.Drawing.Point(20, 64)
        Me.Chk_Auto_Open_ywtx.Name = "Chk_Auto_Open_ywtx"
        Me.Chk_Auto_Open_ywtx.Size = New System.Drawing.Size(232, 19)
        Me.Chk_Auto_Open_ywtx.TabIndex = 2
        Me.Chk_Auto_Open_ywtx.Text = "软件登陆时:自动打开业务提醒"
        Me.Chk_Auto_Open_ywtx.UseVisualStyleBackColor = True
        '
        'ChkYdd_SaveAs_Zsd_Del_Ydd
        '
        Me.ChkYdd_SaveAs_Zsd_Del_Ydd.AutoSize = True
        Me.ChkYdd_SaveAs_Zsd_Del_Ydd.Location = New System.Drawing.Point(20, 89)
        Me.ChkYdd_SaveAs_Zsd_Del_Ydd.Name = "ChkYdd_SaveAs_Zsd_Del_Ydd"
        Me.ChkYdd_SaveAs_Zsd_Del_Ydd.Size = New System.Drawing.Size(344, 19)
        Me.ChkYdd_SaveAs_Zsd_Del_Ydd.TabIndex = 3
        Me.ChkYdd_SaveAs_Zsd_Del_Ydd.Text = "待审核单保存为正式单据，自动删除待审原核单"
        Me.ChkYdd_SaveAs_Zsd_Del_Ydd.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(17, 165)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(150, 15)
        Me.Label9.TabIndex = 221
        Me.Label9.Text = "软件成本价计算方式:"
        '
        'Cmbcbhs
        '
        Me.Cmbcbhs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmbcbhs.FormattingEnabled = True
        Me.Cmbcbhs.Location = New System.Drawing.Point(194, 157)
        Me.Cmbcbhs.Name = "Cmbcbhs"
        Me.Cmbcbhs.Size = New System.Drawing.Size(186, 23)
        Me.Cmbcbhs.TabIndex = 5
        '
        'ChkTX_Cqwjq
        '
        Me.ChkTX_Cqwjq.AutoSize = True
        Me.ChkTX_Cqwjq.Location = New System.Drawing.Point(851, 88)
        Me.ChkTX_Cqwjq.Name = "ChkTX_Cqwjq"
        Me.ChkTX_Cqwjq.Size = New System.Drawing.Size(337, 19)
        Me.ChkTX_Cqwjq.TabIndex = 10
        Me.ChkTX_Cqwjq.Text = "软件登陆时:客户销售单超期未结清的自动提醒"
        Me.ChkTX_Cqwjq.UseVisualStyleBackColor = True
        Me.ChkTX_Cqwjq.Visible = False
        '
        'ChkTx_qkcsx
        '
        Me.ChkTx_qkcsx.AutoSize = True
        Me.ChkTx_qkcsx.Location = New System.Drawing.Point(851, 63)
        Me.ChkTx_qkcsx.Name = "ChkTx_qkcsx"
        Me.ChkTx_qkcsx.Size = New System.Drawing.Size(292, 19)
        Me.ChkTx_qkcsx.TabIndex = 9
        Me.ChkTx_qkcsx.Text = "软件登陆时:客户欠款超上限的自动提醒"
        Me.ChkTx_qkcsx.UseVisualStyleBackColor = True
        Me.ChkTx_qkcsx.Visible = False
        '
        'Chk_Auto_Open_LS
        '
        Me.Chk_Auto_Open_LS.AutoSize = True
        Me.Chk_Auto_Open_LS.Location = New System.Drawing.Point(20, 39)
        Me.Chk_Auto_Open_LS.Name = "Chk_Auto_Open_LS"
        Me.Chk_Auto_Open_LS.Size = New System.Drawing.Size(232, 19)
        Me.Chk_Auto_Open_LS.TabIndex = 1
        Me.Chk_Auto_Open_LS.Text = "软件登陆时:自动进入零售界面"
        Me.Chk_Auto_Open_LS.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(322, 21)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 15)
        Me.Label8.TabIndex = 219
        Me.Label8.Text = "次级排序:"
        '
        'cmbDoc_Find_Sort_Sec
        '
        Me.cmbDoc_Find_Sort_Sec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDoc_Find_Sort_Sec.FormattingEnabled = True
        Me.cmbDoc_Find_Sort_Sec.Location = New System.Drawing.Point(414, 13)
        Me.cmbDoc_Find_Sort_Sec.Name = "cmbDoc_Find_Sort_Sec"
        Me.cmbDoc_Find_Sort_Sec.Size = New System.Drawing.Size(186, 23)
        Me.cmbDoc_Find_Sort_Sec.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 21)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 15)
        Me.Label7.TabIndex = 217
        Me.Label7.Text = "优先排序:"
        '
        'cmbDoc_Find_Sort_Main
        '
        Me.cmbDoc_Find_Sort_Main.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDoc_Find_Sort_Main.FormattingEnabled = True
        Me.cmbDoc_Find_Sort_Main.Location = New System.Drawing.Point(110, 13)
        Me.cmbDoc_Find_Sort_Main.Name = "cmbDoc_Find_Sort_Main"
        Me.cmbDoc_Find_Sort_Main.Size = New System.Drawing.Size(186, 23)
        Me.cmbDoc_Find_Sort_Main.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(18, 14)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(210, 15)
        Me.Label17.TabIndex = 217
        Me.Label17.Text = "商品查询窗口默认的排序规则:"
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.cmbDoc_Find_Sort_fx)
        Me.Panel7.Controls.Add(Me.Label4)
        Me.Panel7.Controls.Add(Me.cmbDoc_Find_Sort_Main)
        Me.Panel7.Controls.Add(Me.Label7)
        Me.Panel7.Controls.Add(Me.cmbDoc_Find_Sort_Sec)
        Me.Panel7.Controls.Add(Me.Label8)
        Me.Panel7.Location = New System.Drawing.Point(21, 38)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(890, 51)
        Me.Panel7.TabIndex = 218
        '
        'cmbDoc_Find_Sort_fx
        '
        Me.cmbDoc_Find_Sort_fx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDoc_Find_Sort_fx.FormattingEnabled = True
        Me.cmbDoc_Find_Sort_fx.Location = New System.Drawing.Point(750, 13)
        Me.cmbDoc_Find_Sort_fx.Name = "cmbDoc_Find_Sort_fx"
        Me.cmbDoc_Find_Sort_fx.Size = New System.Drawing.Size(124, 23)
        Me.cmbDoc_Find_Sort_fx.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(658, 21)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 15)
        Me.Label4.TabIndex = 221
        Me.Label4.Text = "排序方向:"
        '
        'paninfo
        '
        Me.paninfo.Controls.Add(Me.Panel4)
        Me.paninfo.Controls.Add(Me.Label5)
        Me.paninfo.Controls.Add(Me.Label13)
        Me.paninfo.Controls.Add(Me.Panel6)
        Me.paninfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.paninfo.Location = New System.Drawing.Point(0, 116)
        Me.paninfo.Name = "paninfo"
        Me.paninfo.Size = New System.Drawing.Size(928, 757)
        Me.paninfo.TabIndex = 219
        '
        'pansort
        '
        Me.pansort.Controls.Add(Me.Panel7)
        Me.pansort.Controls.Add(Me.Label17)
        Me.pansort.Dock = System.Windows.Forms.DockStyle.Top
        Me.pansort.Location = New System.Drawing.Point(0, 873)
        Me.pansort.Name = "pansort"
        Me.pansort.Size = New System.Drawing.Size(928, 97)
        Me.pansort.TabIndex = 220
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(19, 333)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(353, 15)
        Me.Label18.TabIndex = 224
        Me.Label18.Text = "当业务单据输入编号不能匹配到商品,提示新增商品:"
        '
        'chknewadd_jh
        '
        Me.chknewadd_jh.AutoSize = True
        Me.chknewadd_jh.Location = New System.Drawing.Point(388, 331)
        Me.chknewadd_jh.Name = "chknewadd_jh"
        Me.chknewadd_jh.Size = New System.Drawing.Size(89, 19)
        Me.chknewadd_jh.TabIndex = 9
        Me.chknewadd_jh.Text = "采购进货"
        Me.chknewadd_jh.UseVisualStyleBackColor = True
        '
        'chknewadd_pf
        '
        Me.chknewadd_pf.AutoSize = True
        Me.chknewadd_pf.Location = New System.Drawing.Point(486, 331)
        Me.chknewadd_pf.Name = "chknewadd_pf"
        Me.chknewadd_pf.Size = New System.Drawing.Size(89, 19)
        Me.chknewadd_pf.TabIndex = 10
        Me.chknewadd_pf.Text = "批发销售"
        Me.chknewadd_pf.UseVisualStyleBackColor = True
        '
        'chknewadd_pd
        '
        Me.chknewadd_pd.AutoSize = True
        Me.chknewadd_pd.Location = New System.Drawing.Point(584, 331)
        Me.chknewadd_pd.Name = "chknewadd_pd"
        Me.chknewadd_pd.Size = New System.Drawing.Size(59, 19)
        Me.chknewadd_pd.TabIndex = 11
        Me.chknewadd_pd.Text = "盘点"
        Me.chknewadd_pd.UseVisualStyleBackColor = True
        '
        'chknewadd_bs
        '
        Me.chknewadd_bs.AutoSize = True
        Me.chknewadd_bs.Location = New System.Drawing.Point(652, 331)
        Me.chknewadd_bs.Name = "chknewadd_bs"
        Me.chknewadd_bs.Size = New System.Drawing.Size(59, 19)
        Me.chknewadd_bs.TabIndex = 12
        Me.chknewadd_bs.Text = "报损"
        Me.chknewadd_bs.UseVisualStyleBackColor = True
        '
        'chknewadd_by
        '
        Me.chknewadd_by.AutoSize = True
        Me.chknewadd_by.Location = New System.Drawing.Point(720, 331)
        Me.chknewadd_by.Name = "chknewadd_by"
        Me.chknewadd_by.Size = New System.Drawing.Size(59, 19)
        Me.chknewadd_by.TabIndex = 13
        Me.chknewadd_by.Text = "报溢"
        Me.chknewadd_by.UseVisualStyleBackColor = True
        '
        'chknewadd_zc
        '
        Me.chknewadd_zc.AutoSize = True
        Me.chknewadd_zc.Location = New System.Drawing.Point(788, 331)
        Me.chknewadd_zc.Name = "chknewadd_zc"
        Me.chknewadd_zc.Size = New System.Drawing.Size(59, 19)
        Me.chknewadd_zc.TabIndex = 14
        Me.chknewadd_zc.Text = "转仓"
        Me.chknewadd_zc.UseVisualStyleBackColor = True
        '
        'frmset_qtyw
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(928, 982)
        Me.Controls.Add(Me.pansort)
        Me.Controls.Add(Me.paninfo)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmset_qtyw"
        Me.Text = "Form3"
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.nudqlje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.NudPf_DjLowCbj_Red_Val, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NudPf_DjLowCbj_Yelow_Val, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.NudZk_Max_Val, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.paninfo.ResumeLayout(False)
        Me.paninfo.PerformLayout()
        Me.pansort.ResumeLayout(False)
        Me.pansort.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkpfjh_tempfile As CheckBox
    Friend WithEvents chkdj_nosave_prn As CheckBox
    Friend WithEvents chkTx_hy_srtx As CheckBox
    Friend WithEvents chkTx_lowtx As CheckBox
    Friend WithEvents chkin_sublb As CheckBox
    Friend WithEvents chkthtx As CheckBox
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Btnsave As Button
    Friend WithEvents Panel5 As Panel
    Friend WithEvents LBmain As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents optfkc_dcktx As RadioButton
    Friend WithEvents optfkc_btx As RadioButton
    Friend WithEvents optfkc_allcktx As RadioButton
    Friend WithEvents optfkc_allckfkc As RadioButton
    Friend WithEvents optfkc_dckfkc As RadioButton
    Friend WithEvents nudqlje As NumericUpDown
    Friend WithEvents cmbpf_qkcsx_tx As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents cmbdj_xsd As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Chk_Auto_Open_LS As CheckBox
    Friend WithEvents ChkTX_Cqwjq As CheckBox
    Friend WithEvents ChkTx_qkcsx As CheckBox
    Friend WithEvents Label8 As Label
    Friend WithEvents cmbDoc_Find_Sort_Sec As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents cmbDoc_Find_Sort_Main As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Cmbcbhs As ComboBox
    Friend WithEvents ChkYdd_SaveAs_Zsd_Del_Ydd As CheckBox
    Friend WithEvents Chk_Auto_Open_ywtx As CheckBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents CmbJgType_Jh As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents CmbJgType_Pf As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents ChkPf_DjLowCbj_Yelow_Prompt As CheckBox
    Friend WithEvents NudPf_DjLowCbj_Yelow_Val As NumericUpDown
    Friend WithEvents NudPf_DjLowCbj_Red_Val As NumericUpDown
    Friend WithEvents ChkPf_DjLowCbj_Red_Prompt As CheckBox
    Friend WithEvents NudZk_Max_Val As NumericUpDown
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Panel7 As Panel
    Friend WithEvents paninfo As Panel
    Friend WithEvents pansort As Panel
    Friend WithEvents btnclose As Button
    Friend WithEvents cmbDoc_Find_Sort_fx As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents chkYg_OnlyDisp_MyStoreName As CheckBox
    Friend WithEvents chknewadd_zc As CheckBox
    Friend WithEvents chknewadd_by As CheckBox
    Friend WithEvents chknewadd_bs As CheckBox
    Friend WithEvents chknewadd_pd As CheckBox
    Friend WithEvents chknewadd_pf As CheckBox
    Friend WithEvents chknewadd_jh As CheckBox
    Friend WithEvents Label18 As Label
End Class
