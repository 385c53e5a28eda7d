<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDoc_Tool_Chg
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
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TabChgTool = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cmbPP = New System.Windows.Forms.ComboBox()
        Me.btnchgpp = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cmbCD = New System.Windows.Forms.ComboBox()
        Me.btnchgcd = New System.Windows.Forms.Button()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmbqtsx = New System.Windows.Forms.ComboBox()
        Me.btnchgqtsx = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnchg_zt_tj = New System.Windows.Forms.Button()
        Me.btnchg_zt_stop = New System.Windows.Forms.Button()
        Me.btnchg_zt_fd = New System.Windows.Forms.Button()
        Me.btnchg_zt_jf = New System.Windows.Forms.Button()
        Me.Chktjsp_flag = New System.Windows.Forms.CheckBox()
        Me.Chkstop_flag = New System.Windows.Forms.CheckBox()
        Me.Chkfdsp_flag = New System.Windows.Forms.CheckBox()
        Me.Chkjfsp_flag = New System.Windows.Forms.CheckBox()
        Me.BtnLb_GEt = New System.Windows.Forms.Button()
        Me.btnchglb = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmblb = New System.Windows.Forms.ComboBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnchgzk = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtchgzk_zk = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbzk = New System.Windows.Forms.ComboBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtchgdj_je = New System.Windows.Forms.TextBox()
        Me.optje = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtchgdj_zk = New System.Windows.Forms.TextBox()
        Me.optzk = New System.Windows.Forms.RadioButton()
        Me.cmbdjsou = New System.Windows.Forms.ComboBox()
        Me.btnchgdj = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbdjnew = New System.Windows.Forms.ComboBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.btnchghylbzk = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtchghylb_zk = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbhylb = New System.Windows.Forms.ComboBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.txtfdjg_lsj = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.btnfdjg_lsj = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtfdjg_hyj = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.btnfdjg_hyj = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtfdjg_lszk = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.btnfdjg_lszk = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.cmbfdjg_dsg = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btnchgfdjg_jgAndZk = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.btnchgfdjg_flag = New System.Windows.Forms.Button()
        Me.chkfdjg_flag = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmbfdjg_sou = New System.Windows.Forms.ComboBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.cmbhjh_Storename_copy = New System.Windows.Forms.ComboBox()
        Me.btnhjh_copy = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmbhjh_Storename = New System.Windows.Forms.ComboBox()
        Me.cmbhjh = New System.Windows.Forms.ComboBox()
        Me.btnhjh_chg = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.Panel5.SuspendLayout()
        Me.TabChgTool.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.TabChgTool)
        Me.Panel5.Controls.Add(Me.Panel2)
        Me.Panel5.Controls.Add(Me.Panel1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(711, 556)
        Me.Panel5.TabIndex = 12
        '
        'TabChgTool
        '
        Me.TabChgTool.Controls.Add(Me.TabPage1)
        Me.TabChgTool.Controls.Add(Me.TabPage2)
        Me.TabChgTool.Controls.Add(Me.TabPage3)
        Me.TabChgTool.Controls.Add(Me.TabPage4)
        Me.TabChgTool.Controls.Add(Me.TabPage5)
        Me.TabChgTool.Controls.Add(Me.TabPage6)
        Me.TabChgTool.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabChgTool.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TabChgTool.ItemSize = New System.Drawing.Size(177, 30)
        Me.TabChgTool.Location = New System.Drawing.Point(0, 60)
        Me.TabChgTool.Name = "TabChgTool"
        Me.TabChgTool.SelectedIndex = 0
        Me.TabChgTool.Size = New System.Drawing.Size(711, 496)
        Me.TabChgTool.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cmbPP)
        Me.TabPage1.Controls.Add(Me.btnchgpp)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.cmbCD)
        Me.TabPage1.Controls.Add(Me.btnchgcd)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.cmbqtsx)
        Me.TabPage1.Controls.Add(Me.btnchgqtsx)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.btnchg_zt_tj)
        Me.TabPage1.Controls.Add(Me.btnchg_zt_stop)
        Me.TabPage1.Controls.Add(Me.btnchg_zt_fd)
        Me.TabPage1.Controls.Add(Me.btnchg_zt_jf)
        Me.TabPage1.Controls.Add(Me.Chktjsp_flag)
        Me.TabPage1.Controls.Add(Me.Chkstop_flag)
        Me.TabPage1.Controls.Add(Me.Chkfdsp_flag)
        Me.TabPage1.Controls.Add(Me.Chkjfsp_flag)
        Me.TabPage1.Controls.Add(Me.BtnLb_GEt)
        Me.TabPage1.Controls.Add(Me.btnchglb)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.cmblb)
        Me.TabPage1.Location = New System.Drawing.Point(4, 34)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(703, 458)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "更改类别、状态"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'cmbPP
        '
        Me.cmbPP.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbPP.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPP.FormattingEnabled = True
        Me.cmbPP.Location = New System.Drawing.Point(132, 147)
        Me.cmbPP.Name = "cmbPP"
        Me.cmbPP.Size = New System.Drawing.Size(276, 23)
        Me.cmbPP.TabIndex = 31
        '
        'btnchgpp
        '
        Me.btnchgpp.Location = New System.Drawing.Point(477, 140)
        Me.btnchgpp.Name = "btnchgpp"
        Me.btnchgpp.Size = New System.Drawing.Size(93, 33)
        Me.btnchgpp.TabIndex = 32
        Me.btnchgpp.Text = "更改"
        Me.btnchgpp.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(14, 155)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(45, 15)
        Me.Label24.TabIndex = 34
        Me.Label24.Text = "品牌:"
        '
        'cmbCD
        '
        Me.cmbCD.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbCD.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCD.FormattingEnabled = True
        Me.cmbCD.Location = New System.Drawing.Point(132, 104)
        Me.cmbCD.Name = "cmbCD"
        Me.cmbCD.Size = New System.Drawing.Size(276, 23)
        Me.cmbCD.TabIndex = 29
        '
        'btnchgcd
        '
        Me.btnchgcd.Location = New System.Drawing.Point(477, 97)
        Me.btnchgcd.Name = "btnchgcd"
        Me.btnchgcd.Size = New System.Drawing.Size(93, 33)
        Me.btnchgcd.TabIndex = 30
        Me.btnchgcd.Text = "更改"
        Me.btnchgcd.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(14, 112)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(45, 15)
        Me.Label25.TabIndex = 33
        Me.Label25.Text = "产地:"
        '
        'cmbqtsx
        '
        Me.cmbqtsx.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbqtsx.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbqtsx.FormattingEnabled = True
        Me.cmbqtsx.Location = New System.Drawing.Point(132, 65)
        Me.cmbqtsx.Name = "cmbqtsx"
        Me.cmbqtsx.Size = New System.Drawing.Size(276, 23)
        Me.cmbqtsx.TabIndex = 5
        '
        'btnchgqtsx
        '
        Me.btnchgqtsx.Location = New System.Drawing.Point(477, 58)
        Me.btnchgqtsx.Name = "btnchgqtsx"
        Me.btnchgqtsx.Size = New System.Drawing.Size(93, 33)
        Me.btnchgqtsx.TabIndex = 6
        Me.btnchgqtsx.Text = "更改"
        Me.btnchgqtsx.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(14, 73)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(105, 15)
        Me.Label22.TabIndex = 25
        Me.Label22.Text = "选择其它属性:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 313)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 15)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "选择新状态:"
        '
        'btnchg_zt_tj
        '
        Me.btnchg_zt_tj.Location = New System.Drawing.Point(562, 349)
        Me.btnchg_zt_tj.Name = "btnchg_zt_tj"
        Me.btnchg_zt_tj.Size = New System.Drawing.Size(93, 33)
        Me.btnchg_zt_tj.TabIndex = 18
        Me.btnchg_zt_tj.Text = "更改"
        Me.btnchg_zt_tj.UseVisualStyleBackColor = True
        '
        'btnchg_zt_stop
        '
        Me.btnchg_zt_stop.Location = New System.Drawing.Point(562, 305)
        Me.btnchg_zt_stop.Name = "btnchg_zt_stop"
        Me.btnchg_zt_stop.Size = New System.Drawing.Size(93, 33)
        Me.btnchg_zt_stop.TabIndex = 16
        Me.btnchg_zt_stop.Text = "更改"
        Me.btnchg_zt_stop.UseVisualStyleBackColor = True
        '
        'btnchg_zt_fd
        '
        Me.btnchg_zt_fd.Location = New System.Drawing.Point(250, 349)
        Me.btnchg_zt_fd.Name = "btnchg_zt_fd"
        Me.btnchg_zt_fd.Size = New System.Drawing.Size(93, 33)
        Me.btnchg_zt_fd.TabIndex = 14
        Me.btnchg_zt_fd.Text = "更改"
        Me.btnchg_zt_fd.UseVisualStyleBackColor = True
        '
        'btnchg_zt_jf
        '
        Me.btnchg_zt_jf.Location = New System.Drawing.Point(250, 305)
        Me.btnchg_zt_jf.Name = "btnchg_zt_jf"
        Me.btnchg_zt_jf.Size = New System.Drawing.Size(93, 33)
        Me.btnchg_zt_jf.TabIndex = 12
        Me.btnchg_zt_jf.Text = "更改"
        Me.btnchg_zt_jf.UseVisualStyleBackColor = True
        '
        'Chktjsp_flag
        '
        Me.Chktjsp_flag.AutoSize = True
        Me.Chktjsp_flag.Location = New System.Drawing.Point(458, 357)
        Me.Chktjsp_flag.Margin = New System.Windows.Forms.Padding(4)
        Me.Chktjsp_flag.Name = "Chktjsp_flag"
        Me.Chktjsp_flag.Size = New System.Drawing.Size(89, 19)
        Me.Chktjsp_flag.TabIndex = 17
        Me.Chktjsp_flag.Text = "特价商品"
        Me.Chktjsp_flag.UseVisualStyleBackColor = True
        '
        'Chkstop_flag
        '
        Me.Chkstop_flag.AutoSize = True
        Me.Chkstop_flag.Location = New System.Drawing.Point(458, 313)
        Me.Chkstop_flag.Margin = New System.Windows.Forms.Padding(4)
        Me.Chkstop_flag.Name = "Chkstop_flag"
        Me.Chkstop_flag.Size = New System.Drawing.Size(89, 19)
        Me.Chkstop_flag.TabIndex = 15
        Me.Chkstop_flag.Text = "停用商品"
        Me.Chkstop_flag.UseVisualStyleBackColor = True
        '
        'Chkfdsp_flag
        '
        Me.Chkfdsp_flag.AutoSize = True
        Me.Chkfdsp_flag.Location = New System.Drawing.Point(146, 357)
        Me.Chkfdsp_flag.Margin = New System.Windows.Forms.Padding(4)
        Me.Chkfdsp_flag.Name = "Chkfdsp_flag"
        Me.Chkfdsp_flag.Size = New System.Drawing.Size(89, 19)
        Me.Chkfdsp_flag.TabIndex = 13
        Me.Chkfdsp_flag.Text = "返点商品"
        Me.Chkfdsp_flag.UseVisualStyleBackColor = True
        '
        'Chkjfsp_flag
        '
        Me.Chkjfsp_flag.AutoSize = True
        Me.Chkjfsp_flag.Location = New System.Drawing.Point(146, 313)
        Me.Chkjfsp_flag.Margin = New System.Windows.Forms.Padding(4)
        Me.Chkjfsp_flag.Name = "Chkjfsp_flag"
        Me.Chkjfsp_flag.Size = New System.Drawing.Size(89, 19)
        Me.Chkjfsp_flag.TabIndex = 11
        Me.Chkjfsp_flag.Text = "积分商品"
        Me.Chkjfsp_flag.UseVisualStyleBackColor = True
        '
        'BtnLb_GEt
        '
        Me.BtnLb_GEt.Image = My.Resources.Resources.放大镜
        Me.BtnLb_GEt.Location = New System.Drawing.Point(415, 21)
        Me.BtnLb_GEt.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnLb_GEt.Name = "BtnLb_GEt"
        Me.BtnLb_GEt.Size = New System.Drawing.Size(40, 26)
        Me.BtnLb_GEt.TabIndex = 1
        Me.BtnLb_GEt.UseVisualStyleBackColor = True
        '
        'btnchglb
        '
        Me.btnchglb.Location = New System.Drawing.Point(477, 16)
        Me.btnchglb.Name = "btnchglb"
        Me.btnchglb.Size = New System.Drawing.Size(93, 33)
        Me.btnchglb.TabIndex = 2
        Me.btnchglb.Text = "更改"
        Me.btnchglb.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 15)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "选择新类别:"
        '
        'cmblb
        '
        Me.cmblb.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmblb.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmblb.FormattingEnabled = True
        Me.cmblb.Location = New System.Drawing.Point(132, 23)
        Me.cmblb.Name = "cmblb"
        Me.cmblb.Size = New System.Drawing.Size(276, 23)
        Me.cmblb.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnchgzk)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.txtchgzk_zk)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.cmbzk)
        Me.TabPage2.Location = New System.Drawing.Point(4, 34)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(703, 458)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "更改折扣"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnchgzk
        '
        Me.btnchgzk.Location = New System.Drawing.Point(333, 61)
        Me.btnchgzk.Name = "btnchgzk"
        Me.btnchgzk.Size = New System.Drawing.Size(93, 33)
        Me.btnchgzk.TabIndex = 2
        Me.btnchgzk.Text = "更 改"
        Me.btnchgzk.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(15, 283)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(255, 15)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "折扣范围: 0 - 1  例:0.5＝50%折扣"
        '
        'txtchgzk_zk
        '
        Me.txtchgzk_zk.Location = New System.Drawing.Point(191, 69)
        Me.txtchgzk_zk.Name = "txtchgzk_zk"
        Me.txtchgzk_zk.Size = New System.Drawing.Size(76, 25)
        Me.txtchgzk_zk.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(164, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(15, 15)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "="
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 15)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "更改的折扣项目:"
        '
        'cmbzk
        '
        Me.cmbzk.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbzk.FormattingEnabled = True
        Me.cmbzk.Location = New System.Drawing.Point(18, 71)
        Me.cmbzk.Name = "cmbzk"
        Me.cmbzk.Size = New System.Drawing.Size(125, 23)
        Me.cmbzk.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.Label19)
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.txtchgdj_je)
        Me.TabPage3.Controls.Add(Me.optje)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.txtchgdj_zk)
        Me.TabPage3.Controls.Add(Me.optzk)
        Me.TabPage3.Controls.Add(Me.cmbdjsou)
        Me.TabPage3.Controls.Add(Me.btnchgdj)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.cmbdjnew)
        Me.TabPage3.Location = New System.Drawing.Point(4, 34)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(703, 458)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "更改单价"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Blue
        Me.Label20.Location = New System.Drawing.Point(57, 350)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(469, 15)
        Me.Label20.TabIndex = 43
        Me.Label20.Text = "假设【零售价】=8.00元  ， 更改后 【零售价】= 8 + 0.5 =8.50元"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Blue
        Me.Label21.Location = New System.Drawing.Point(28, 327)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(364, 15)
        Me.Label21.TabIndex = 42
        Me.Label21.Text = "例:【零售价】 = 【零售价】 【金额加上（0.50）】"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Blue
        Me.Label19.Location = New System.Drawing.Point(57, 293)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(477, 15)
        Me.Label19.TabIndex = 41
        Me.Label19.Text = "假设【进货价】=5.00元  ， 更改后 【零售价】= 5 x 1.2 = 6.00元"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(28, 270)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(342, 15)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "例:【零售价】 =【 进货价】 选择【 折扣=1.2】"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(28, 237)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(255, 15)
        Me.Label12.TabIndex = 39
        Me.Label12.Text = "折扣范围: >=0   例:0.85＝85%折扣"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(555, 88)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(22, 15)
        Me.Label11.TabIndex = 38
        Me.Label11.Text = "元"
        '
        'txtchgdj_je
        '
        Me.txtchgdj_je.Location = New System.Drawing.Point(454, 82)
        Me.txtchgdj_je.Name = "txtchgdj_je"
        Me.txtchgdj_je.Size = New System.Drawing.Size(94, 25)
        Me.txtchgdj_je.TabIndex = 5
        '
        'optje
        '
        Me.optje.AutoSize = True
        Me.optje.Location = New System.Drawing.Point(343, 88)
        Me.optje.Name = "optje"
        Me.optje.Size = New System.Drawing.Size(58, 19)
        Me.optje.TabIndex = 4
        Me.optje.Text = "金额"
        Me.optje.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(407, 88)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 15)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "加上"
        '
        'txtchgdj_zk
        '
        Me.txtchgdj_zk.Location = New System.Drawing.Point(454, 30)
        Me.txtchgdj_zk.Name = "txtchgdj_zk"
        Me.txtchgdj_zk.Size = New System.Drawing.Size(57, 25)
        Me.txtchgdj_zk.TabIndex = 3
        '
        'optzk
        '
        Me.optzk.AutoSize = True
        Me.optzk.Checked = True
        Me.optzk.Location = New System.Drawing.Point(343, 36)
        Me.optzk.Name = "optzk"
        Me.optzk.Size = New System.Drawing.Size(58, 19)
        Me.optzk.TabIndex = 2
        Me.optzk.TabStop = True
        Me.optzk.Text = "折扣"
        Me.optzk.UseVisualStyleBackColor = True
        '
        'cmbdjsou
        '
        Me.cmbdjsou.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbdjsou.FormattingEnabled = True
        Me.cmbdjsou.Location = New System.Drawing.Point(191, 60)
        Me.cmbdjsou.Name = "cmbdjsou"
        Me.cmbdjsou.Size = New System.Drawing.Size(125, 23)
        Me.cmbdjsou.TabIndex = 1
        '
        'btnchgdj
        '
        Me.btnchgdj.Location = New System.Drawing.Point(454, 152)
        Me.btnchgdj.Name = "btnchgdj"
        Me.btnchgdj.Size = New System.Drawing.Size(104, 41)
        Me.btnchgdj.TabIndex = 6
        Me.btnchgdj.Text = "更 改"
        Me.btnchgdj.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(407, 36)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 15)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "乘以 "
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(160, 64)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(15, 15)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "="
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(15, 29)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 15)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = "更改的单价项目:"
        '
        'cmbdjnew
        '
        Me.cmbdjnew.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbdjnew.FormattingEnabled = True
        Me.cmbdjnew.Location = New System.Drawing.Point(18, 58)
        Me.cmbdjnew.Name = "cmbdjnew"
        Me.cmbdjnew.Size = New System.Drawing.Size(125, 23)
        Me.cmbdjnew.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.btnchghylbzk)
        Me.TabPage4.Controls.Add(Me.Label13)
        Me.TabPage4.Controls.Add(Me.txtchghylb_zk)
        Me.TabPage4.Controls.Add(Me.Label14)
        Me.TabPage4.Controls.Add(Me.Label15)
        Me.TabPage4.Controls.Add(Me.cmbhylb)
        Me.TabPage4.Location = New System.Drawing.Point(4, 34)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(703, 458)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "更改:商品对应会员类别折扣"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'btnchghylbzk
        '
        Me.btnchghylbzk.Location = New System.Drawing.Point(335, 46)
        Me.btnchghylbzk.Name = "btnchghylbzk"
        Me.btnchghylbzk.Size = New System.Drawing.Size(93, 33)
        Me.btnchghylbzk.TabIndex = 2
        Me.btnchghylbzk.Text = "更 改"
        Me.btnchghylbzk.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(17, 268)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(255, 15)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "折扣范围: 0 - 1  例:0.5＝50%折扣"
        '
        'txtchghylb_zk
        '
        Me.txtchghylb_zk.Location = New System.Drawing.Point(193, 54)
        Me.txtchghylb_zk.Name = "txtchghylb_zk"
        Me.txtchghylb_zk.Size = New System.Drawing.Size(76, 25)
        Me.txtchghylb_zk.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(166, 67)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(15, 15)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "="
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(17, 27)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(150, 15)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "商品对应的会员类别:"
        '
        'cmbhylb
        '
        Me.cmbhylb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbhylb.FormattingEnabled = True
        Me.cmbhylb.Location = New System.Drawing.Point(20, 56)
        Me.cmbhylb.Name = "cmbhylb"
        Me.cmbhylb.Size = New System.Drawing.Size(125, 23)
        Me.cmbhylb.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Panel8)
        Me.TabPage5.Controls.Add(Me.Panel4)
        Me.TabPage5.Controls.Add(Me.Panel3)
        Me.TabPage5.Controls.Add(Me.Panel7)
        Me.TabPage5.Controls.Add(Me.Panel6)
        Me.TabPage5.Controls.Add(Me.Label16)
        Me.TabPage5.Controls.Add(Me.cmbfdjg_sou)
        Me.TabPage5.Location = New System.Drawing.Point(4, 34)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(703, 458)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "分店价格"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Transparent
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.txtfdjg_lsj)
        Me.Panel8.Controls.Add(Me.Label30)
        Me.Panel8.Controls.Add(Me.btnfdjg_lsj)
        Me.Panel8.Location = New System.Drawing.Point(20, 307)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(595, 58)
        Me.Panel8.TabIndex = 5
        '
        'txtfdjg_lsj
        '
        Me.txtfdjg_lsj.Location = New System.Drawing.Point(417, 15)
        Me.txtfdjg_lsj.Name = "txtfdjg_lsj"
        Me.txtfdjg_lsj.Size = New System.Drawing.Size(80, 25)
        Me.txtfdjg_lsj.TabIndex = 1
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(158, 25)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(225, 15)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "设为这个分店的【零售价】等于:"
        '
        'btnfdjg_lsj
        '
        Me.btnfdjg_lsj.AutoSize = True
        Me.btnfdjg_lsj.Location = New System.Drawing.Point(24, 11)
        Me.btnfdjg_lsj.Name = "btnfdjg_lsj"
        Me.btnfdjg_lsj.Size = New System.Drawing.Size(107, 33)
        Me.btnfdjg_lsj.TabIndex = 0
        Me.btnfdjg_lsj.Text = "更改零售价"
        Me.btnfdjg_lsj.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.txtfdjg_hyj)
        Me.Panel4.Controls.Add(Me.Label28)
        Me.Panel4.Controls.Add(Me.btnfdjg_hyj)
        Me.Panel4.Location = New System.Drawing.Point(20, 243)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(595, 58)
        Me.Panel4.TabIndex = 4
        '
        'txtfdjg_hyj
        '
        Me.txtfdjg_hyj.Location = New System.Drawing.Point(417, 15)
        Me.txtfdjg_hyj.Name = "txtfdjg_hyj"
        Me.txtfdjg_hyj.Size = New System.Drawing.Size(80, 25)
        Me.txtfdjg_hyj.TabIndex = 1
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(158, 25)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(225, 15)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "设为这个分店的【会员价】等于:"
        '
        'btnfdjg_hyj
        '
        Me.btnfdjg_hyj.AutoSize = True
        Me.btnfdjg_hyj.Location = New System.Drawing.Point(24, 11)
        Me.btnfdjg_hyj.Name = "btnfdjg_hyj"
        Me.btnfdjg_hyj.Size = New System.Drawing.Size(107, 33)
        Me.btnfdjg_hyj.TabIndex = 0
        Me.btnfdjg_hyj.Text = "更改会员价"
        Me.btnfdjg_hyj.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.txtfdjg_lszk)
        Me.Panel3.Controls.Add(Me.Label29)
        Me.Panel3.Controls.Add(Me.btnfdjg_lszk)
        Me.Panel3.Location = New System.Drawing.Point(20, 179)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(595, 58)
        Me.Panel3.TabIndex = 3
        '
        'txtfdjg_lszk
        '
        Me.txtfdjg_lszk.Location = New System.Drawing.Point(417, 15)
        Me.txtfdjg_lszk.Name = "txtfdjg_lszk"
        Me.txtfdjg_lszk.Size = New System.Drawing.Size(80, 25)
        Me.txtfdjg_lszk.TabIndex = 1
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(158, 25)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(240, 15)
        Me.Label29.TabIndex = 0
        Me.Label29.Text = "设为这个分店的【零售折扣】等于:"
        '
        'btnfdjg_lszk
        '
        Me.btnfdjg_lszk.AutoSize = True
        Me.btnfdjg_lszk.Location = New System.Drawing.Point(24, 11)
        Me.btnfdjg_lszk.Name = "btnfdjg_lszk"
        Me.btnfdjg_lszk.Size = New System.Drawing.Size(107, 33)
        Me.btnfdjg_lszk.TabIndex = 0
        Me.btnfdjg_lszk.Text = "更改零售折扣"
        Me.btnfdjg_lszk.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Transparent
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.cmbfdjg_dsg)
        Me.Panel7.Controls.Add(Me.Label17)
        Me.Panel7.Controls.Add(Me.btnchgfdjg_jgAndZk)
        Me.Panel7.Location = New System.Drawing.Point(20, 115)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(595, 58)
        Me.Panel7.TabIndex = 2
        '
        'cmbfdjg_dsg
        '
        Me.cmbfdjg_dsg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbfdjg_dsg.FormattingEnabled = True
        Me.cmbfdjg_dsg.Location = New System.Drawing.Point(352, 17)
        Me.cmbfdjg_dsg.Name = "cmbfdjg_dsg"
        Me.cmbfdjg_dsg.Size = New System.Drawing.Size(197, 23)
        Me.cmbfdjg_dsg.TabIndex = 1
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(159, 25)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(180, 15)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "设为与这个分店价格相同:"
        '
        'btnchgfdjg_jgAndZk
        '
        Me.btnchgfdjg_jgAndZk.AutoSize = True
        Me.btnchgfdjg_jgAndZk.Location = New System.Drawing.Point(24, 11)
        Me.btnchgfdjg_jgAndZk.Name = "btnchgfdjg_jgAndZk"
        Me.btnchgfdjg_jgAndZk.Size = New System.Drawing.Size(122, 33)
        Me.btnchgfdjg_jgAndZk.TabIndex = 2
        Me.btnchgfdjg_jgAndZk.Text = "更改价格、折扣"
        Me.btnchgfdjg_jgAndZk.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.btnchgfdjg_flag)
        Me.Panel6.Controls.Add(Me.chkfdjg_flag)
        Me.Panel6.Location = New System.Drawing.Point(20, 61)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(595, 48)
        Me.Panel6.TabIndex = 1
        '
        'btnchgfdjg_flag
        '
        Me.btnchgfdjg_flag.Location = New System.Drawing.Point(24, 7)
        Me.btnchgfdjg_flag.Name = "btnchgfdjg_flag"
        Me.btnchgfdjg_flag.Size = New System.Drawing.Size(93, 33)
        Me.btnchgfdjg_flag.TabIndex = 2
        Me.btnchgfdjg_flag.Text = "更改状态"
        Me.btnchgfdjg_flag.UseVisualStyleBackColor = True
        '
        'chkfdjg_flag
        '
        Me.chkfdjg_flag.AutoSize = True
        Me.chkfdjg_flag.Location = New System.Drawing.Point(136, 21)
        Me.chkfdjg_flag.Margin = New System.Windows.Forms.Padding(4)
        Me.chkfdjg_flag.Name = "chkfdjg_flag"
        Me.chkfdjg_flag.Size = New System.Drawing.Size(59, 19)
        Me.chkfdjg_flag.TabIndex = 1
        Me.chkfdjg_flag.Text = "有效"
        Me.chkfdjg_flag.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(16, 31)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120, 15)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "更改的分店名称:"
        '
        'cmbfdjg_sou
        '
        Me.cmbfdjg_sou.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbfdjg_sou.FormattingEnabled = True
        Me.cmbfdjg_sou.Location = New System.Drawing.Point(156, 23)
        Me.cmbfdjg_sou.Name = "cmbfdjg_sou"
        Me.cmbfdjg_sou.Size = New System.Drawing.Size(197, 23)
        Me.cmbfdjg_sou.TabIndex = 0
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.cmbhjh_Storename_copy)
        Me.TabPage6.Controls.Add(Me.btnhjh_copy)
        Me.TabPage6.Controls.Add(Me.Label27)
        Me.TabPage6.Controls.Add(Me.cmbhjh_Storename)
        Me.TabPage6.Controls.Add(Me.cmbhjh)
        Me.TabPage6.Controls.Add(Me.btnhjh_chg)
        Me.TabPage6.Controls.Add(Me.Label26)
        Me.TabPage6.Controls.Add(Me.Label18)
        Me.TabPage6.Location = New System.Drawing.Point(4, 34)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(703, 458)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "货架号"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'cmbhjh_Storename_copy
        '
        Me.cmbhjh_Storename_copy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbhjh_Storename_copy.FormattingEnabled = True
        Me.cmbhjh_Storename_copy.Location = New System.Drawing.Point(323, 118)
        Me.cmbhjh_Storename_copy.Name = "cmbhjh_Storename_copy"
        Me.cmbhjh_Storename_copy.Size = New System.Drawing.Size(237, 23)
        Me.cmbhjh_Storename_copy.TabIndex = 3
        '
        'btnhjh_copy
        '
        Me.btnhjh_copy.Location = New System.Drawing.Point(581, 111)
        Me.btnhjh_copy.Name = "btnhjh_copy"
        Me.btnhjh_copy.Size = New System.Drawing.Size(93, 33)
        Me.btnhjh_copy.TabIndex = 4
        Me.btnhjh_copy.Text = "更改"
        Me.btnhjh_copy.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(40, 125)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(270, 15)
        Me.Label27.TabIndex = 39
        Me.Label27.Text = "把此门店的货架号复制给被修改的门店:"
        '
        'cmbhjh_Storename
        '
        Me.cmbhjh_Storename.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbhjh_Storename.FormattingEnabled = True
        Me.cmbhjh_Storename.Location = New System.Drawing.Point(188, 31)
        Me.cmbhjh_Storename.Name = "cmbhjh_Storename"
        Me.cmbhjh_Storename.Size = New System.Drawing.Size(372, 23)
        Me.cmbhjh_Storename.TabIndex = 0
        '
        'cmbhjh
        '
        Me.cmbhjh.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbhjh.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbhjh.FormattingEnabled = True
        Me.cmbhjh.Location = New System.Drawing.Point(188, 73)
        Me.cmbhjh.Name = "cmbhjh"
        Me.cmbhjh.Size = New System.Drawing.Size(372, 23)
        Me.cmbhjh.TabIndex = 1
        '
        'btnhjh_chg
        '
        Me.btnhjh_chg.Location = New System.Drawing.Point(581, 67)
        Me.btnhjh_chg.Name = "btnhjh_chg"
        Me.btnhjh_chg.Size = New System.Drawing.Size(93, 33)
        Me.btnhjh_chg.TabIndex = 2
        Me.btnhjh_chg.Text = "更改"
        Me.btnhjh_chg.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(40, 39)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(135, 15)
        Me.Label26.TabIndex = 35
        Me.Label26.Text = "被修改的门店名称:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(40, 81)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(105, 15)
        Me.Label18.TabIndex = 22
        Me.Label18.Text = "选择新货架号:"
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 44)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(711, 16)
        Me.Panel2.TabIndex = 8
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.btnclose)
        Me.Panel1.Controls.Add(Me.LBmain)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(711, 44)
        Me.Panel1.TabIndex = 7
        '
        'btnclose
        '
        Me.btnclose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnclose.AutoSize = True
        Me.btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnclose.Location = New System.Drawing.Point(614, 11)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(93, 33)
        Me.btnclose.TabIndex = 5
        Me.btnclose.Text = "&X 关闭"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(13, 9)
        Me.LBmain.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(168, 25)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "批量更改商品"
        '
        'FrmDoc_Tool_Chg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnclose
        Me.ClientSize = New System.Drawing.Size(711, 556)
        Me.Controls.Add(Me.Panel5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDoc_Tool_Chg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "批量更改商品"
        Me.Panel5.ResumeLayout(False)
        Me.TabChgTool.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents TabChgTool As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents cmbhjh As System.Windows.Forms.ComboBox
    Friend WithEvents btnhjh_chg As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnchg_zt_tj As System.Windows.Forms.Button
    Friend WithEvents btnchg_zt_stop As System.Windows.Forms.Button
    Friend WithEvents btnchg_zt_fd As System.Windows.Forms.Button
    Friend WithEvents btnchg_zt_jf As System.Windows.Forms.Button
    Friend WithEvents Chktjsp_flag As System.Windows.Forms.CheckBox
    Friend WithEvents Chkstop_flag As System.Windows.Forms.CheckBox
    Friend WithEvents Chkfdsp_flag As System.Windows.Forms.CheckBox
    Friend WithEvents Chkjfsp_flag As System.Windows.Forms.CheckBox
    Friend WithEvents BtnLb_GEt As System.Windows.Forms.Button
    Friend WithEvents btnchglb As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmblb As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnchgzk As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtchgzk_zk As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbzk As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtchgdj_je As System.Windows.Forms.TextBox
    Friend WithEvents optje As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtchgdj_zk As System.Windows.Forms.TextBox
    Friend WithEvents optzk As System.Windows.Forms.RadioButton
    Friend WithEvents cmbdjsou As System.Windows.Forms.ComboBox
    Friend WithEvents btnchgdj As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbdjnew As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents btnchghylbzk As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtchghylb_zk As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbhylb As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbfdjg_dsg As System.Windows.Forms.ComboBox
    Friend WithEvents btnchgfdjg_jgAndZk As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents btnchgfdjg_flag As System.Windows.Forms.Button
    Friend WithEvents chkfdjg_flag As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbfdjg_sou As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbqtsx As System.Windows.Forms.ComboBox
    Friend WithEvents btnchgqtsx As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmbPP As System.Windows.Forms.ComboBox
    Friend WithEvents btnchgpp As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cmbCD As System.Windows.Forms.ComboBox
    Friend WithEvents btnchgcd As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents cmbhjh_Storename As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cmbhjh_Storename_copy As System.Windows.Forms.ComboBox
    Friend WithEvents btnhjh_copy As System.Windows.Forms.Button
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents txtfdjg_lsj As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents btnfdjg_lsj As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtfdjg_hyj As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents btnfdjg_hyj As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtfdjg_lszk As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents btnfdjg_lszk As System.Windows.Forms.Button
End Class
