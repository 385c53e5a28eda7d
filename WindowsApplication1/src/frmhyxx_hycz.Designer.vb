<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmhyxx_hycz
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
        Me.btnok = New System.Windows.Forms.Button
        Me.btnclose = New System.Windows.Forms.Button
        Me.cmbdjbz = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.DTPrq = New System.Windows.Forms.DateTimePicker
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtczje = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxTxm = New System.Windows.Forms.TextBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.LBmain = New System.Windows.Forms.Label
        Me.txthykh = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtbz = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtsj = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Txtdjbh = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbjsr = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.btnprn = New System.Windows.Forms.Button
        Me.btnnew = New System.Windows.Forms.Button
        Me.BtnSelect_hykh = New System.Windows.Forms.Button
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.txtJE_SjYe = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtJE_LsWfQk = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtknye = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtzsje = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbjsfs = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Panel5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnok
        '
        Me.btnok.Location = New System.Drawing.Point(190, 500)
        Me.btnok.Margin = New System.Windows.Forms.Padding(4)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(97, 40)
        Me.btnok.TabIndex = 8
        Me.btnok.Text = "&Y 确定"
        Me.btnok.UseVisualStyleBackColor = True
        '
        'btnclose
        '
        Me.btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnclose.Location = New System.Drawing.Point(401, 500)
        Me.btnclose.Margin = New System.Windows.Forms.Padding(4)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(97, 40)
        Me.btnclose.TabIndex = 10
        Me.btnclose.Text = "&X 关闭"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'cmbdjbz
        '
        Me.cmbdjbz.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbdjbz.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbdjbz.FormattingEnabled = True
        Me.cmbdjbz.Location = New System.Drawing.Point(132, 467)
        Me.cmbdjbz.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbdjbz.Name = "cmbdjbz"
        Me.cmbdjbz.Size = New System.Drawing.Size(481, 23)
        Me.cmbdjbz.TabIndex = 7
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(76, 471)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(45, 15)
        Me.Label25.TabIndex = 686
        Me.Label25.Text = "备注:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DTPrq
        '
        Me.DTPrq.Location = New System.Drawing.Point(132, 372)
        Me.DTPrq.Margin = New System.Windows.Forms.Padding(4)
        Me.DTPrq.Name = "DTPrq"
        Me.DTPrq.Size = New System.Drawing.Size(175, 25)
        Me.DTPrq.TabIndex = 4
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(76, 378)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(45, 15)
        Me.Label29.TabIndex = 685
        Me.Label29.Text = "日期:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtczje
        '
        Me.txtczje.Location = New System.Drawing.Point(132, 306)
        Me.txtczje.Margin = New System.Windows.Forms.Padding(4)
        Me.txtczje.Name = "txtczje"
        Me.txtczje.Size = New System.Drawing.Size(175, 25)
        Me.txtczje.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(44, 88)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 15)
        Me.Label1.TabIndex = 681
        Me.Label1.Text = "会员卡号:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(46, 316)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 15)
        Me.Label4.TabIndex = 684
        Me.Label4.Text = "充值金额:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxTxm
        '
        Me.TxTxm.BackColor = System.Drawing.SystemColors.Control
        Me.TxTxm.Location = New System.Drawing.Point(102, 14)
        Me.TxTxm.Margin = New System.Windows.Forms.Padding(4)
        Me.TxTxm.Name = "TxTxm"
        Me.TxTxm.ReadOnly = True
        Me.TxTxm.Size = New System.Drawing.Size(182, 25)
        Me.TxTxm.TabIndex = 680
        Me.TxTxm.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel5.Controls.Add(Me.LBmain)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(665, 52)
        Me.Panel5.TabIndex = 683
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.Location = New System.Drawing.Point(16, 15)
        Me.LBmain.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(116, 25)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "会员充值"
        '
        'txthykh
        '
        Me.txthykh.BackColor = System.Drawing.SystemColors.Window
        Me.txthykh.Location = New System.Drawing.Point(131, 76)
        Me.txthykh.Margin = New System.Windows.Forms.Padding(4)
        Me.txthykh.Name = "txthykh"
        Me.txthykh.Size = New System.Drawing.Size(182, 25)
        Me.txthykh.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(45, 25)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 15)
        Me.Label10.TabIndex = 682
        Me.Label10.Text = "姓名:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtbz
        '
        Me.txtbz.BackColor = System.Drawing.SystemColors.Control
        Me.txtbz.Location = New System.Drawing.Point(102, 80)
        Me.txtbz.Margin = New System.Windows.Forms.Padding(4)
        Me.txtbz.Name = "txtbz"
        Me.txtbz.ReadOnly = True
        Me.txtbz.Size = New System.Drawing.Size(182, 25)
        Me.txtbz.TabIndex = 691
        Me.txtbz.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 91)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 15)
        Me.Label3.TabIndex = 692
        Me.Label3.Text = "其它说明:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtsj
        '
        Me.txtsj.BackColor = System.Drawing.SystemColors.Control
        Me.txtsj.Location = New System.Drawing.Point(102, 47)
        Me.txtsj.Margin = New System.Windows.Forms.Padding(4)
        Me.txtsj.Name = "txtsj"
        Me.txtsj.ReadOnly = True
        Me.txtsj.Size = New System.Drawing.Size(182, 25)
        Me.txtsj.TabIndex = 689
        Me.txtsj.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(45, 58)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 15)
        Me.Label5.TabIndex = 690
        Me.Label5.Text = "手机:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Txtdjbh
        '
        Me.Txtdjbh.BackColor = System.Drawing.SystemColors.Control
        Me.Txtdjbh.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Txtdjbh.Location = New System.Drawing.Point(132, 280)
        Me.Txtdjbh.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtdjbh.Name = "Txtdjbh"
        Me.Txtdjbh.ReadOnly = True
        Me.Txtdjbh.Size = New System.Drawing.Size(100, 18)
        Me.Txtdjbh.TabIndex = 693
        Me.Txtdjbh.Text = "344"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(45, 282)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 15)
        Me.Label6.TabIndex = 694
        Me.Label6.Text = "单据编号:"
        '
        'cmbjsr
        '
        Me.cmbjsr.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbjsr.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbjsr.FormattingEnabled = True
        Me.cmbjsr.Location = New System.Drawing.Point(132, 436)
        Me.cmbjsr.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbjsr.Name = "cmbjsr"
        Me.cmbjsr.Size = New System.Drawing.Size(175, 23)
        Me.cmbjsr.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(61, 440)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 15)
        Me.Label7.TabIndex = 696
        Me.Label7.Text = "经手人:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnprn
        '
        Me.btnprn.Location = New System.Drawing.Point(295, 500)
        Me.btnprn.Margin = New System.Windows.Forms.Padding(4)
        Me.btnprn.Name = "btnprn"
        Me.btnprn.Size = New System.Drawing.Size(97, 40)
        Me.btnprn.TabIndex = 9
        Me.btnprn.Text = "&P 打印"
        Me.btnprn.UseVisualStyleBackColor = True
        '
        'btnnew
        '
        Me.btnnew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnnew.AutoSize = True
        Me.btnnew.Location = New System.Drawing.Point(0, 553)
        Me.btnnew.Margin = New System.Windows.Forms.Padding(4)
        Me.btnnew.Name = "btnnew"
        Me.btnnew.Size = New System.Drawing.Size(63, 34)
        Me.btnnew.TabIndex = 11
        Me.btnnew.Text = "&W 新单"
        Me.btnnew.UseVisualStyleBackColor = True
        '
        'BtnSelect_hykh
        '
        Me.BtnSelect_hykh.Image = My.Resources.Resources.放大镜
        Me.BtnSelect_hykh.Location = New System.Drawing.Point(321, 74)
        Me.BtnSelect_hykh.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSelect_hykh.Name = "BtnSelect_hykh"
        Me.BtnSelect_hykh.Size = New System.Drawing.Size(33, 29)
        Me.BtnSelect_hykh.TabIndex = 1
        Me.BtnSelect_hykh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelect_hykh.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel7.Location = New System.Drawing.Point(334, 81)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(256, 2)
        Me.Panel7.TabIndex = 709
        '
        'txtJE_SjYe
        '
        Me.txtJE_SjYe.BackColor = System.Drawing.SystemColors.Control
        Me.txtJE_SjYe.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtJE_SjYe.Location = New System.Drawing.Point(465, 90)
        Me.txtJE_SjYe.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJE_SjYe.Name = "txtJE_SjYe"
        Me.txtJE_SjYe.ReadOnly = True
        Me.txtJE_SjYe.Size = New System.Drawing.Size(93, 25)
        Me.txtJE_SjYe.TabIndex = 706
        Me.txtJE_SjYe.Text = "4.00"
        Me.txtJE_SjYe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label38.Location = New System.Drawing.Point(337, 100)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(80, 15)
        Me.Label38.TabIndex = 708
        Me.Label38.Text = "实际余额:"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(566, 100)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(22, 15)
        Me.Label40.TabIndex = 707
        Me.Label40.Text = "元"
        '
        'txtJE_LsWfQk
        '
        Me.txtJE_LsWfQk.BackColor = System.Drawing.SystemColors.Control
        Me.txtJE_LsWfQk.Location = New System.Drawing.Point(465, 48)
        Me.txtJE_LsWfQk.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJE_LsWfQk.Name = "txtJE_LsWfQk"
        Me.txtJE_LsWfQk.ReadOnly = True
        Me.txtJE_LsWfQk.Size = New System.Drawing.Size(93, 25)
        Me.txtJE_LsWfQk.TabIndex = 703
        Me.txtJE_LsWfQk.Text = "6.00"
        Me.txtJE_LsWfQk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(337, 58)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 15)
        Me.Label2.TabIndex = 705
        Me.Label2.Text = "零售欠款未付:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(566, 58)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(22, 15)
        Me.Label26.TabIndex = 704
        Me.Label26.Text = "元"
        '
        'txtknye
        '
        Me.txtknye.BackColor = System.Drawing.SystemColors.Control
        Me.txtknye.Location = New System.Drawing.Point(465, 15)
        Me.txtknye.Margin = New System.Windows.Forms.Padding(4)
        Me.txtknye.Name = "txtknye"
        Me.txtknye.ReadOnly = True
        Me.txtknye.Size = New System.Drawing.Size(93, 25)
        Me.txtknye.TabIndex = 698
        Me.txtknye.Text = "10.00"
        Me.txtknye.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(337, 25)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(75, 15)
        Me.Label14.TabIndex = 700
        Me.Label14.Text = "卡内余额:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(566, 25)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(22, 15)
        Me.Label15.TabIndex = 699
        Me.Label15.Text = "元"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Panel7)
        Me.Panel1.Controls.Add(Me.txtJE_SjYe)
        Me.Panel1.Controls.Add(Me.Label38)
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Controls.Add(Me.txtJE_LsWfQk)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.txtknye)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.txtbz)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtsj)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.TxTxm)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Location = New System.Drawing.Point(29, 119)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(612, 134)
        Me.Panel1.TabIndex = 710
        '
        'txtzsje
        '
        Me.txtzsje.Location = New System.Drawing.Point(132, 339)
        Me.txtzsje.Margin = New System.Windows.Forms.Padding(4)
        Me.txtzsje.Name = "txtzsje"
        Me.txtzsje.Size = New System.Drawing.Size(175, 25)
        Me.txtzsje.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(46, 347)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 15)
        Me.Label8.TabIndex = 714
        Me.Label8.Text = "赠送金额:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbjsfs
        '
        Me.cmbjsfs.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbjsfs.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbjsfs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbjsfs.FormattingEnabled = True
        Me.cmbjsfs.Location = New System.Drawing.Point(132, 405)
        Me.cmbjsfs.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbjsfs.Name = "cmbjsfs"
        Me.cmbjsfs.Size = New System.Drawing.Size(175, 23)
        Me.cmbjsfs.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(46, 409)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(75, 15)
        Me.Label9.TabIndex = 716
        Me.Label9.Text = "结算方式:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmhyxx_hycz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnclose
        Me.ClientSize = New System.Drawing.Size(665, 590)
        Me.Controls.Add(Me.cmbjsfs)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtzsje)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.BtnSelect_hykh)
        Me.Controls.Add(Me.btnnew)
        Me.Controls.Add(Me.btnprn)
        Me.Controls.Add(Me.cmbjsr)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Txtdjbh)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnok)
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.cmbdjbz)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.DTPrq)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.txtczje)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.txthykh)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmhyxx_hycz"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "会员充值"
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents cmbdjbz As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents DTPrq As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtczje As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxTxm As System.Windows.Forms.TextBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents txthykh As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtbz As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtsj As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Txtdjbh As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbjsr As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnprn As System.Windows.Forms.Button
    Friend WithEvents btnnew As System.Windows.Forms.Button
    Friend WithEvents BtnSelect_hykh As System.Windows.Forms.Button
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents txtJE_SjYe As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtJE_LsWfQk As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtknye As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtzsje As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbjsfs As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
