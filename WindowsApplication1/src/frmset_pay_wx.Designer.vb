<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmset_pay_wx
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtsub_mchid = New System.Windows.Forms.TextBox()
        Me.chkonly_me = New System.Windows.Forms.CheckBox()
        Me.lbstate = New System.Windows.Forms.Label()
        Me.chkhyk_use = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtwxhyk_appid = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtappsecret = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbhylb = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtjfs = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txthttp = New System.Windows.Forms.TextBox()
        Me.chkzs_hyk = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtzs_hyk_cardid = New System.Windows.Forms.TextBox()
        Me.chkzs_cash = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtcash_je1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtcash_cardid1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtcash_je2 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtcash_cardid2 = New System.Windows.Forms.TextBox()
        Me.Btnsave = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 24)
        Me.Label1.Text = "微信支付子商户号"
        '
        'txtsub_mchid
        '
        Me.txtsub_mchid.Name = "txtsub_mchid"
        Me.txtsub_mchid.Location = New System.Drawing.Point(170, 20)
        Me.txtsub_mchid.Size = New System.Drawing.Size(220, 21)
        '
        'chkonly_me
        '
        Me.chkonly_me.Name = "chkonly_me"
        Me.chkonly_me.AutoSize = True
        Me.chkonly_me.Location = New System.Drawing.Point(400, 22)
        Me.chkonly_me.Text = "只用于本机"
        Me.chkonly_me.UseVisualStyleBackColor = True
        '
        'lbstate
        '
        Me.lbstate.Name = "lbstate"
        Me.lbstate.AutoSize = True
        Me.lbstate.Location = New System.Drawing.Point(20, 52)
        Me.lbstate.Text = ""
        '
        'chkhyk_use
        '
        Me.chkhyk_use.Name = "chkhyk_use"
        Me.chkhyk_use.AutoSize = True
        Me.chkhyk_use.Location = New System.Drawing.Point(20, 78)
        Me.chkhyk_use.Text = "启用微信会员卡"
        Me.chkhyk_use.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 108)
        Me.Label2.Text = "公众号 appid"
        '
        'txtwxhyk_appid
        '
        Me.txtwxhyk_appid.Name = "txtwxhyk_appid"
        Me.txtwxhyk_appid.Location = New System.Drawing.Point(170, 104)
        Me.txtwxhyk_appid.Size = New System.Drawing.Size(220, 21)
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 136)
        Me.Label3.Text = "公众号 appsecret"
        '
        'txtappsecret
        '
        Me.txtappsecret.Name = "txtappsecret"
        Me.txtappsecret.Location = New System.Drawing.Point(170, 132)
        Me.txtappsecret.Size = New System.Drawing.Size(220, 21)
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 164)
        Me.Label4.Text = "激活默认的会员类别"
        '
        'cmbhylb
        '
        Me.cmbhylb.Name = "cmbhylb"
        Me.cmbhylb.FormattingEnabled = True
        Me.cmbhylb.Location = New System.Drawing.Point(170, 160)
        Me.cmbhylb.Size = New System.Drawing.Size(220, 20)
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 192)
        Me.Label5.Text = "激活赠送的积分数"
        '
        'txtjfs
        '
        Me.txtjfs.Name = "txtjfs"
        Me.txtjfs.Location = New System.Drawing.Point(170, 188)
        Me.txtjfs.Size = New System.Drawing.Size(220, 21)
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 220)
        Me.Label6.Text = "微信会员卡网址"
        '
        'txthttp
        '
        Me.txthttp.Name = "txthttp"
        Me.txthttp.Location = New System.Drawing.Point(170, 216)
        Me.txthttp.Size = New System.Drawing.Size(320, 21)
        '
        'chkzs_hyk
        '
        Me.chkzs_hyk.Name = "chkzs_hyk"
        Me.chkzs_hyk.AutoSize = True
        Me.chkzs_hyk.Location = New System.Drawing.Point(20, 246)
        Me.chkzs_hyk.Text = "微信支付后赠送会员卡"
        Me.chkzs_hyk.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(200, 248)
        Me.Label7.Text = "card_id"
        '
        'txtzs_hyk_cardid
        '
        Me.txtzs_hyk_cardid.Name = "txtzs_hyk_cardid"
        Me.txtzs_hyk_cardid.Location = New System.Drawing.Point(260, 244)
        Me.txtzs_hyk_cardid.Size = New System.Drawing.Size(230, 21)
        '
        'chkzs_cash
        '
        Me.chkzs_cash.Name = "chkzs_cash"
        Me.chkzs_cash.AutoSize = True
        Me.chkzs_cash.Location = New System.Drawing.Point(20, 274)
        Me.chkzs_cash.Text = "微信支付后赠送代金券"
        Me.chkzs_cash.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Name = "Label8"
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(40, 304)
        Me.Label8.Text = "消费满"
        '
        'txtcash_je1
        '
        Me.txtcash_je1.Name = "txtcash_je1"
        Me.txtcash_je1.Location = New System.Drawing.Point(90, 300)
        Me.txtcash_je1.Size = New System.Drawing.Size(80, 21)
        '
        'Label9
        '
        Me.Label9.Name = "Label9"
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(200, 304)
        Me.Label9.Text = "card_id"
        '
        'txtcash_cardid1
        '
        Me.txtcash_cardid1.Name = "txtcash_cardid1"
        Me.txtcash_cardid1.Location = New System.Drawing.Point(260, 300)
        Me.txtcash_cardid1.Size = New System.Drawing.Size(230, 21)
        '
        'Label10
        '
        Me.Label10.Name = "Label10"
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(40, 332)
        Me.Label10.Text = "消费满"
        '
        'txtcash_je2
        '
        Me.txtcash_je2.Name = "txtcash_je2"
        Me.txtcash_je2.Location = New System.Drawing.Point(90, 328)
        Me.txtcash_je2.Size = New System.Drawing.Size(80, 21)
        '
        'Label11
        '
        Me.Label11.Name = "Label11"
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(200, 332)
        Me.Label11.Text = "card_id"
        '
        'txtcash_cardid2
        '
        Me.txtcash_cardid2.Name = "txtcash_cardid2"
        Me.txtcash_cardid2.Location = New System.Drawing.Point(260, 328)
        Me.txtcash_cardid2.Size = New System.Drawing.Size(230, 21)
        '
        'Btnsave
        '
        Me.Btnsave.Name = "Btnsave"
        Me.Btnsave.Location = New System.Drawing.Point(170, 362)
        Me.Btnsave.Size = New System.Drawing.Size(100, 32)
        Me.Btnsave.Text = "保存"
        Me.Btnsave.UseVisualStyleBackColor = True
        '
        'frmset_pay_wx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtsub_mchid)
        Me.Controls.Add(Me.chkonly_me)
        Me.Controls.Add(Me.lbstate)
        Me.Controls.Add(Me.chkhyk_use)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtwxhyk_appid)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtappsecret)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbhylb)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtjfs)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txthttp)
        Me.Controls.Add(Me.chkzs_hyk)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtzs_hyk_cardid)
        Me.Controls.Add(Me.chkzs_cash)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtcash_je1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtcash_cardid1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtcash_je2)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtcash_cardid2)
        Me.Controls.Add(Me.Btnsave)
        Me.Name = "frmset_pay_wx"
        Me.ClientSize = New System.Drawing.Size(620, 420)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Text = "微信支付、微信会员、卡券"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtsub_mchid As System.Windows.Forms.TextBox
    Friend WithEvents chkonly_me As System.Windows.Forms.CheckBox
    Friend WithEvents lbstate As System.Windows.Forms.Label
    Friend WithEvents chkhyk_use As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtwxhyk_appid As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtappsecret As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbhylb As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtjfs As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txthttp As System.Windows.Forms.TextBox
    Friend WithEvents chkzs_hyk As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtzs_hyk_cardid As System.Windows.Forms.TextBox
    Friend WithEvents chkzs_cash As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtcash_je1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtcash_cardid1 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtcash_je2 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtcash_cardid2 As System.Windows.Forms.TextBox
    Friend WithEvents Btnsave As System.Windows.Forms.Button
End Class
