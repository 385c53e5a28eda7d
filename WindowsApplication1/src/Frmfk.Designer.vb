<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmfk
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
        Me.Pan_btn = New System.Windows.Forms.Panel()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.btnhelp = New System.Windows.Forms.Button()
        Me.BtnDgvSet = New System.Windows.Forms.Button()
        Me.BtnPrn = New System.Windows.Forms.Button()
        Me.btnFind_dj = New System.Windows.Forms.Button()
        Me.Btnlook = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.txthjfk = New System.Windows.Forms.TextBox()
        Me.cmbjsfs = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtyfje = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtdqqk = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.txtYdd_num = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtYdd_je = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.BtnLook_Ydd = New System.Windows.Forms.Button()
        Me.txtgh = New System.Windows.Forms.TextBox()
        Me.txtStoreName = New System.Windows.Forms.TextBox()
        Me.Txtdjbh = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtcgqk = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Uc_Gys1 = New WindowsApplication1.Uc_Gys()
        Me.TxtJh_Djbh = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btndisp = New System.Windows.Forms.Button()
        Me.chkdisp_all = New System.Windows.Forms.CheckBox()
        Me.DTPrq = New System.Windows.Forms.DateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lbyfje_use2 = New System.Windows.Forms.Label()
        Me.txtjyqk = New System.Windows.Forms.TextBox()
        Me.txthjql = New System.Windows.Forms.TextBox()
        Me.lbyfje_use1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panmain = New System.Windows.Forms.Panel()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.cmbdjbz = New System.Windows.Forms.ComboBox()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.txtzje = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Pan_btn.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panmain.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pan_btn
        '
        Me.Pan_btn.BackColor = System.Drawing.Color.Silver
        Me.Pan_btn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pan_btn.Controls.Add(Me.Btnclose)
        Me.Pan_btn.Controls.Add(Me.btnhelp)
        Me.Pan_btn.Controls.Add(Me.BtnDgvSet)
        Me.Pan_btn.Controls.Add(Me.BtnPrn)
        Me.Pan_btn.Controls.Add(Me.btnFind_dj)
        Me.Pan_btn.Controls.Add(Me.Btnlook)
        Me.Pan_btn.Controls.Add(Me.BtnSave)
        Me.Pan_btn.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_btn.Location = New System.Drawing.Point(0, 58)
        Me.Pan_btn.Margin = New System.Windows.Forms.Padding(4)
        Me.Pan_btn.Name = "Pan_btn"
        Me.Pan_btn.Padding = New System.Windows.Forms.Padding(6)
        Me.Pan_btn.Size = New System.Drawing.Size(1036, 54)
        Me.Pan_btn.TabIndex = 5
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(608, 6)
        Me.Btnclose.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(90, 38)
        Me.Btnclose.TabIndex = 6
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'btnhelp
        '
        Me.btnhelp.AutoSize = True
        Me.btnhelp.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnhelp.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnhelp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnhelp.Location = New System.Drawing.Point(518, 6)
        Me.btnhelp.Margin = New System.Windows.Forms.Padding(4)
        Me.btnhelp.Name = "btnhelp"
        Me.btnhelp.Size = New System.Drawing.Size(90, 38)
        Me.btnhelp.TabIndex = 5
        Me.btnhelp.Text = "&H 帮助"
        Me.btnhelp.UseVisualStyleBackColor = True
        '
        'BtnDgvSet
        '
        Me.BtnDgvSet.AutoSize = True
        Me.BtnDgvSet.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnDgvSet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnDgvSet.Location = New System.Drawing.Point(428, 6)
        Me.BtnDgvSet.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnDgvSet.Name = "BtnDgvSet"
        Me.BtnDgvSet.Size = New System.Drawing.Size(90, 38)
        Me.BtnDgvSet.TabIndex = 4
        Me.BtnDgvSet.Text = "表格设置"
        Me.BtnDgvSet.UseVisualStyleBackColor = True
        '
        'BtnPrn
        '
        Me.BtnPrn.AutoSize = True
        Me.BtnPrn.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnPrn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrn.Location = New System.Drawing.Point(320, 6)
        Me.BtnPrn.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnPrn.Name = "BtnPrn"
        Me.BtnPrn.Size = New System.Drawing.Size(108, 38)
        Me.BtnPrn.TabIndex = 3
        Me.BtnPrn.Text = "&P 打印、导出"
        Me.BtnPrn.UseVisualStyleBackColor = True
        '
        'btnFind_dj
        '
        Me.btnFind_dj.AutoSize = True
        Me.btnFind_dj.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnFind_dj.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFind_dj.Location = New System.Drawing.Point(189, 6)
        Me.btnFind_dj.Margin = New System.Windows.Forms.Padding(4)
        Me.btnFind_dj.Name = "btnFind_dj"
        Me.btnFind_dj.Size = New System.Drawing.Size(131, 38)
        Me.btnFind_dj.TabIndex = 2
        Me.btnFind_dj.Text = "F5 查找付款记录"
        Me.btnFind_dj.UseVisualStyleBackColor = True
        '
        'Btnlook
        '
        Me.Btnlook.AutoSize = True
        Me.Btnlook.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnlook.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnlook.Location = New System.Drawing.Point(96, 6)
        Me.Btnlook.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnlook.Name = "Btnlook"
        Me.Btnlook.Size = New System.Drawing.Size(93, 38)
        Me.Btnlook.TabIndex = 1
        Me.Btnlook.Text = "&L 查看单据"
        Me.Btnlook.UseVisualStyleBackColor = True
        '
        'BtnSave
        '
        Me.BtnSave.AutoSize = True
        Me.BtnSave.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSave.Location = New System.Drawing.Point(6, 6)
        Me.BtnSave.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(90, 38)
        Me.BtnSave.TabIndex = 0
        Me.BtnSave.Text = "&S 保存"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'txthjfk
        '
        Me.txthjfk.BackColor = System.Drawing.SystemColors.Control
        Me.txthjfk.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txthjfk.Location = New System.Drawing.Point(123, 99)
        Me.txthjfk.Margin = New System.Windows.Forms.Padding(4)
        Me.txthjfk.Name = "txthjfk"
        Me.txthjfk.ReadOnly = True
        Me.txthjfk.Size = New System.Drawing.Size(84, 18)
        Me.txthjfk.TabIndex = 716
        Me.txthjfk.Text = "344"
        '
        'cmbjsfs
        '
        Me.cmbjsfs.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbjsfs.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbjsfs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbjsfs.FormattingEnabled = True
        Me.cmbjsfs.Location = New System.Drawing.Point(123, 50)
        Me.cmbjsfs.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbjsfs.Name = "cmbjsfs"
        Me.cmbjsfs.Size = New System.Drawing.Size(192, 23)
        Me.cmbjsfs.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(34, 100)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 15)
        Me.Label5.TabIndex = 715
        Me.Label5.Text = "本次付款:"
        '
        'txtyfje
        '
        Me.txtyfje.BackColor = System.Drawing.SystemColors.Control
        Me.txtyfje.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtyfje.Location = New System.Drawing.Point(123, 40)
        Me.txtyfje.Margin = New System.Windows.Forms.Padding(4)
        Me.txtyfje.Name = "txtyfje"
        Me.txtyfje.ReadOnly = True
        Me.txtyfje.Size = New System.Drawing.Size(84, 18)
        Me.txtyfje.TabIndex = 712
        Me.txtyfje.Text = "344"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(40, 59)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(75, 15)
        Me.Label17.TabIndex = 705
        Me.Label17.Text = "结算方式:"
        '
        'txtdqqk
        '
        Me.txtdqqk.BackColor = System.Drawing.SystemColors.Control
        Me.txtdqqk.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtdqqk.Location = New System.Drawing.Point(123, 72)
        Me.txtdqqk.Margin = New System.Windows.Forms.Padding(4)
        Me.txtdqqk.Name = "txtdqqk"
        Me.txtdqqk.ReadOnly = True
        Me.txtdqqk.Size = New System.Drawing.Size(84, 18)
        Me.txtdqqk.TabIndex = 714
        Me.txtdqqk.Text = "344"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Panel8)
        Me.Panel2.Controls.Add(Me.txtgh)
        Me.Panel2.Controls.Add(Me.txtStoreName)
        Me.Panel2.Controls.Add(Me.Txtdjbh)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Location = New System.Drawing.Point(423, 8)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(556, 131)
        Me.Panel2.TabIndex = 722
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.txtYdd_num)
        Me.Panel8.Controls.Add(Me.Label15)
        Me.Panel8.Controls.Add(Me.Label14)
        Me.Panel8.Controls.Add(Me.txtYdd_je)
        Me.Panel8.Controls.Add(Me.Label13)
        Me.Panel8.Controls.Add(Me.BtnLook_Ydd)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel8.Location = New System.Drawing.Point(364, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(190, 129)
        Me.Panel8.TabIndex = 727
        '
        'txtYdd_num
        '
        Me.txtYdd_num.BackColor = System.Drawing.SystemColors.Control
        Me.txtYdd_num.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtYdd_num.Location = New System.Drawing.Point(75, 39)
        Me.txtYdd_num.Margin = New System.Windows.Forms.Padding(4)
        Me.txtYdd_num.Name = "txtYdd_num"
        Me.txtYdd_num.ReadOnly = True
        Me.txtYdd_num.Size = New System.Drawing.Size(84, 18)
        Me.txtYdd_num.TabIndex = 732
        Me.txtYdd_num.Text = "344"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(4, 42)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(60, 15)
        Me.Label15.TabIndex = 733
        Me.Label15.Text = "单据数:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label14.Location = New System.Drawing.Point(4, 14)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(112, 15)
        Me.Label14.TabIndex = 731
        Me.Label14.Text = "待审核单信息:"
        '
        'txtYdd_je
        '
        Me.txtYdd_je.BackColor = System.Drawing.SystemColors.Control
        Me.txtYdd_je.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtYdd_je.Location = New System.Drawing.Point(75, 58)
        Me.txtYdd_je.Margin = New System.Windows.Forms.Padding(4)
        Me.txtYdd_je.Name = "txtYdd_je"
        Me.txtYdd_je.ReadOnly = True
        Me.txtYdd_je.Size = New System.Drawing.Size(84, 18)
        Me.txtYdd_je.TabIndex = 727
        Me.txtYdd_je.Text = "344"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(4, 61)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 15)
        Me.Label13.TabIndex = 728
        Me.Label13.Text = "总金额:"
        '
        'BtnLook_Ydd
        '
        Me.BtnLook_Ydd.AutoSize = True
        Me.BtnLook_Ydd.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.BtnLook_Ydd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnLook_Ydd.Location = New System.Drawing.Point(7, 88)
        Me.BtnLook_Ydd.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnLook_Ydd.Name = "BtnLook_Ydd"
        Me.BtnLook_Ydd.Size = New System.Drawing.Size(149, 31)
        Me.BtnLook_Ydd.TabIndex = 726
        Me.BtnLook_Ydd.Text = "查看所有待审核单"
        Me.BtnLook_Ydd.UseVisualStyleBackColor = True
        '
        'txtgh
        '
        Me.txtgh.BackColor = System.Drawing.SystemColors.Control
        Me.txtgh.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtgh.Location = New System.Drawing.Point(124, 69)
        Me.txtgh.Margin = New System.Windows.Forms.Padding(4)
        Me.txtgh.Name = "txtgh"
        Me.txtgh.ReadOnly = True
        Me.txtgh.Size = New System.Drawing.Size(100, 18)
        Me.txtgh.TabIndex = 681
        Me.txtgh.Text = "344"
        '
        'txtStoreName
        '
        Me.txtStoreName.BackColor = System.Drawing.SystemColors.Control
        Me.txtStoreName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStoreName.Location = New System.Drawing.Point(124, 44)
        Me.txtStoreName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStoreName.Name = "txtStoreName"
        Me.txtStoreName.ReadOnly = True
        Me.txtStoreName.Size = New System.Drawing.Size(100, 18)
        Me.txtStoreName.TabIndex = 679
        Me.txtStoreName.Text = "344"
        '
        'Txtdjbh
        '
        Me.Txtdjbh.BackColor = System.Drawing.SystemColors.Control
        Me.Txtdjbh.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txtdjbh.Location = New System.Drawing.Point(124, 16)
        Me.Txtdjbh.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtdjbh.Name = "Txtdjbh"
        Me.Txtdjbh.ReadOnly = True
        Me.Txtdjbh.Size = New System.Drawing.Size(100, 18)
        Me.Txtdjbh.TabIndex = 623
        Me.Txtdjbh.Text = "344"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(37, 70)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 15)
        Me.Label12.TabIndex = 680
        Me.Label12.Text = "制单工号:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(37, 44)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 15)
        Me.Label6.TabIndex = 678
        Me.Label6.Text = "门店名称:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(37, 19)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(75, 15)
        Me.Label10.TabIndex = 625
        Me.Label10.Text = "单据编号:"
        '
        'txtcgqk
        '
        Me.txtcgqk.BackColor = System.Drawing.SystemColors.Control
        Me.txtcgqk.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtcgqk.Location = New System.Drawing.Point(123, 12)
        Me.txtcgqk.Margin = New System.Windows.Forms.Padding(4)
        Me.txtcgqk.Name = "txtcgqk"
        Me.txtcgqk.ReadOnly = True
        Me.txtcgqk.Size = New System.Drawing.Size(84, 18)
        Me.txtcgqk.TabIndex = 709
        Me.txtcgqk.Text = "344"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 72)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 15)
        Me.Label1.TabIndex = 713
        Me.Label1.Text = "付款前欠款:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(49, 40)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 15)
        Me.Label2.TabIndex = 711
        Me.Label2.Text = "已预付:"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Uc_Gys1)
        Me.Panel4.Controls.Add(Me.TxtJh_Djbh)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.btndisp)
        Me.Panel4.Controls.Add(Me.chkdisp_all)
        Me.Panel4.Location = New System.Drawing.Point(8, 8)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(411, 184)
        Me.Panel4.TabIndex = 0
        '
        'Uc_Gys1
        '
        Me.Uc_Gys1.BackColor = System.Drawing.Color.Transparent
        Me.Uc_Gys1.Location = New System.Drawing.Point(26, 15)
        Me.Uc_Gys1.Name = "Uc_Gys1"
        Me.Uc_Gys1.Size = New System.Drawing.Size(371, 32)
        Me.Uc_Gys1.TabIndex = 0
        '
        'TxtJh_Djbh
        '
        Me.TxtJh_Djbh.Location = New System.Drawing.Point(102, 55)
        Me.TxtJh_Djbh.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtJh_Djbh.Name = "TxtJh_Djbh"
        Me.TxtJh_Djbh.Size = New System.Drawing.Size(136, 25)
        Me.TxtJh_Djbh.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 62)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 15)
        Me.Label3.TabIndex = 727
        Me.Label3.Text = "单据编号:"
        '
        'btndisp
        '
        Me.btndisp.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btndisp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btndisp.Location = New System.Drawing.Point(301, 122)
        Me.btndisp.Margin = New System.Windows.Forms.Padding(4)
        Me.btndisp.Name = "btndisp"
        Me.btndisp.Size = New System.Drawing.Size(96, 54)
        Me.btndisp.TabIndex = 3
        Me.btndisp.Text = "列出单据"
        Me.btndisp.UseVisualStyleBackColor = True
        '
        'chkdisp_all
        '
        Me.chkdisp_all.AutoSize = True
        Me.chkdisp_all.Location = New System.Drawing.Point(102, 99)
        Me.chkdisp_all.Margin = New System.Windows.Forms.Padding(4)
        Me.chkdisp_all.Name = "chkdisp_all"
        Me.chkdisp_all.Size = New System.Drawing.Size(149, 19)
        Me.chkdisp_all.TabIndex = 2
        Me.chkdisp_all.Text = "包含已结清的单据"
        Me.chkdisp_all.UseVisualStyleBackColor = True
        '
        'DTPrq
        '
        Me.DTPrq.Location = New System.Drawing.Point(123, 12)
        Me.DTPrq.Margin = New System.Windows.Forms.Padding(4)
        Me.DTPrq.Name = "DTPrq"
        Me.DTPrq.Size = New System.Drawing.Size(192, 25)
        Me.DTPrq.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(40, 95)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(75, 15)
        Me.Label11.TabIndex = 666
        Me.Label11.Text = "单据备注:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(40, 21)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(75, 15)
        Me.Label29.TabIndex = 652
        Me.Label29.Text = "付款日期:"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Panel6)
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Controls.Add(Me.lbyfje_use2)
        Me.Panel3.Controls.Add(Me.txtjyqk)
        Me.Panel3.Controls.Add(Me.txthjql)
        Me.Panel3.Controls.Add(Me.lbyfje_use1)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.txthjfk)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.txtdqqk)
        Me.Panel3.Controls.Add(Me.txtyfje)
        Me.Panel3.Controls.Add(Me.txtcgqk)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Location = New System.Drawing.Point(423, 141)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(556, 183)
        Me.Panel3.TabIndex = 723
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Black
        Me.Panel6.Location = New System.Drawing.Point(6, 149)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(542, 2)
        Me.Panel6.TabIndex = 725
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Black
        Me.Panel5.Location = New System.Drawing.Point(5, 62)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(542, 2)
        Me.Panel5.TabIndex = 724
        '
        'lbyfje_use2
        '
        Me.lbyfje_use2.AutoSize = True
        Me.lbyfje_use2.Location = New System.Drawing.Point(209, 124)
        Me.lbyfje_use2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbyfje_use2.Name = "lbyfje_use2"
        Me.lbyfje_use2.Size = New System.Drawing.Size(152, 15)
        Me.lbyfje_use2.TabIndex = 723
        Me.lbyfje_use2.Text = "【实际只收取:1000】"
        '
        'txtjyqk
        '
        Me.txtjyqk.BackColor = System.Drawing.SystemColors.Control
        Me.txtjyqk.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtjyqk.Location = New System.Drawing.Point(123, 159)
        Me.txtjyqk.Margin = New System.Windows.Forms.Padding(4)
        Me.txtjyqk.Name = "txtjyqk"
        Me.txtjyqk.ReadOnly = True
        Me.txtjyqk.Size = New System.Drawing.Size(84, 18)
        Me.txtjyqk.TabIndex = 720
        Me.txtjyqk.Text = "344"
        '
        'txthjql
        '
        Me.txthjql.BackColor = System.Drawing.SystemColors.Control
        Me.txthjql.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txthjql.Location = New System.Drawing.Point(123, 124)
        Me.txthjql.Margin = New System.Windows.Forms.Padding(4)
        Me.txthjql.Name = "txthjql"
        Me.txthjql.ReadOnly = True
        Me.txthjql.Size = New System.Drawing.Size(84, 18)
        Me.txthjql.TabIndex = 717
        Me.txthjql.Text = "344"
        '
        'lbyfje_use1
        '
        Me.lbyfje_use1.AutoSize = True
        Me.lbyfje_use1.Location = New System.Drawing.Point(209, 109)
        Me.lbyfje_use1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbyfje_use1.Name = "lbyfje_use1"
        Me.lbyfje_use1.Size = New System.Drawing.Size(152, 15)
        Me.lbyfje_use1.TabIndex = 721
        Me.lbyfje_use1.Text = "【从预付款扣:1000】"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.Location = New System.Drawing.Point(29, 159)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 15)
        Me.Label8.TabIndex = 719
        Me.Label8.Text = "结余欠款:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(34, 126)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(75, 15)
        Me.Label9.TabIndex = 718
        Me.Label9.Text = "本次去零:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(49, 15)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 15)
        Me.Label4.TabIndex = 710
        Me.Label4.Text = "总欠款:"
        '
        'Panmain
        '
        Me.Panmain.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panmain.Controls.Add(Me.LBmain)
        Me.Panmain.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panmain.Location = New System.Drawing.Point(0, 0)
        Me.Panmain.Margin = New System.Windows.Forms.Padding(4)
        Me.Panmain.Name = "Panmain"
        Me.Panmain.Size = New System.Drawing.Size(1036, 58)
        Me.Panmain.TabIndex = 721
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.ForeColor = System.Drawing.Color.Black
        Me.LBmain.Location = New System.Drawing.Point(16, 19)
        Me.LBmain.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(116, 25)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "采购付款"
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.cmbdjbz)
        Me.Panel7.Controls.Add(Me.DTPrq)
        Me.Panel7.Controls.Add(Me.cmbjsfs)
        Me.Panel7.Controls.Add(Me.Label29)
        Me.Panel7.Controls.Add(Me.Label11)
        Me.Panel7.Controls.Add(Me.Label17)
        Me.Panel7.Location = New System.Drawing.Point(8, 195)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(411, 129)
        Me.Panel7.TabIndex = 1
        '
        'cmbdjbz
        '
        Me.cmbdjbz.FormattingEnabled = True
        Me.cmbdjbz.Location = New System.Drawing.Point(123, 87)
        Me.cmbdjbz.Name = "cmbdjbz"
        Me.cmbdjbz.Size = New System.Drawing.Size(274, 23)
        Me.cmbdjbz.TabIndex = 2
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
        Me.DGV.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGV.Location = New System.Drawing.Point(0, 445)
        Me.DGV.Margin = New System.Windows.Forms.Padding(4)
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowTemplate.Height = 23
        Me.DGV.Size = New System.Drawing.Size(1036, 258)
        Me.DGV.TabIndex = 2
        '
        'txtzje
        '
        Me.txtzje.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtzje.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtzje.Location = New System.Drawing.Point(92, 10)
        Me.txtzje.Name = "txtzje"
        Me.txtzje.ReadOnly = True
        Me.txtzje.Size = New System.Drawing.Size(63, 18)
        Me.txtzje.TabIndex = 709
        Me.txtzje.Text = "344"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel7)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 112)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1036, 333)
        Me.Panel1.TabIndex = 0
        '
        'frmfk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btnclose
        Me.ClientSize = New System.Drawing.Size(1036, 703)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Pan_btn)
        Me.Controls.Add(Me.Panmain)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmfk"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "采购付款"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Pan_btn.ResumeLayout(False)
        Me.Pan_btn.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panmain.ResumeLayout(False)
        Me.Panmain.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Pan_btn As System.Windows.Forms.Panel
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents BtnPrn As System.Windows.Forms.Button
    Friend WithEvents Btnlook As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents txthjfk As System.Windows.Forms.TextBox
    Friend WithEvents cmbjsfs As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtyfje As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtdqqk As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtgh As System.Windows.Forms.TextBox
    Friend WithEvents txtStoreName As System.Windows.Forms.TextBox
    Friend WithEvents Txtdjbh As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtcgqk As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents DTPrq As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panmain As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents lbyfje_use2 As System.Windows.Forms.Label
    Friend WithEvents txtjyqk As System.Windows.Forms.TextBox
    Friend WithEvents txthjql As System.Windows.Forms.TextBox
    Friend WithEvents lbyfje_use1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents btndisp As System.Windows.Forms.Button
    Friend WithEvents chkdisp_all As System.Windows.Forms.CheckBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents txtzje As System.Windows.Forms.TextBox
    Friend WithEvents BtnDgvSet As System.Windows.Forms.Button
    Friend WithEvents TxtJh_Djbh As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbdjbz As System.Windows.Forms.ComboBox
    Friend WithEvents btnhelp As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnLook_Ydd As System.Windows.Forms.Button
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents txtYdd_num As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtYdd_je As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnFind_dj As System.Windows.Forms.Button
    Friend WithEvents Uc_Gys1 As WindowsApplication1.Uc_Gys
End Class
