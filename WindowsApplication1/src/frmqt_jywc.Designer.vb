Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmqt_jywc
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
        Me.lbhjje_title = New System.Windows.Forms.Label()
        Me.lbhjje = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbjsfs1 = New System.Windows.Forms.ComboBox()
        Me.txtje1 = New System.Windows.Forms.TextBox()
        Me.txtkh1 = New System.Windows.Forms.TextBox()
        Me.cmbjsfs2 = New System.Windows.Forms.ComboBox()
        Me.txtje2 = New System.Windows.Forms.TextBox()
        Me.txtkh2 = New System.Windows.Forms.TextBox()
        Me.cmbjsfs3 = New System.Windows.Forms.ComboBox()
        Me.txtje3 = New System.Windows.Forms.TextBox()
        Me.txtkh3 = New System.Windows.Forms.TextBox()
        Me.lbssje_title = New System.Windows.Forms.Label()
        Me.lbssje = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Lbzlje_HJ = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Lbzlje_Xj = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Lbzlje_HYK = New System.Windows.Forms.Label()
        Me.lbhykh_ZL = New System.Windows.Forms.Label()
        Me.chkzl_hyk = New System.Windows.Forms.CheckBox()
        Me.btnok = New System.Windows.Forms.Button()
        Me.btnqk = New System.Windows.Forms.Button()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbhjje_title
        '
        Me.lbhjje_title.Location = New System.Drawing.Point(20, 15)
        Me.lbhjje_title.Size = New System.Drawing.Size(130, 30)
        Me.lbhjje_title.Text = "应收金额:"
        Me.lbhjje_title.AutoSize = False
        Me.lbhjje_title.Font = New System.Drawing.Font("宋体", 15!, System.Drawing.FontStyle.Bold)
        Me.lbhjje_title.Name = "lbhjje_title"
        '
        'lbhjje
        '
        Me.lbhjje.Location = New System.Drawing.Point(150, 10)
        Me.lbhjje.Size = New System.Drawing.Size(200, 40)
        Me.lbhjje.Text = "0.00"
        Me.lbhjje.AutoSize = False
        Me.lbhjje.Font = New System.Drawing.Font("宋体", 22!, System.Drawing.FontStyle.Bold)
        Me.lbhjje.ForeColor = System.Drawing.Color.Red
        Me.lbhjje.Name = "lbhjje"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 60)
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.Text = "结算方式"
        Me.Label1.AutoSize = False
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(140, 60)
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.Text = "金额"
        Me.Label2.AutoSize = False
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(260, 60)
        Me.Label3.Size = New System.Drawing.Size(150, 20)
        Me.Label3.Text = "卡号/券号"
        Me.Label3.AutoSize = False
        Me.Label3.Name = "Label3"
        '
        'cmbjsfs1
        '
        Me.cmbjsfs1.Location = New System.Drawing.Point(20, 85)
        Me.cmbjsfs1.Size = New System.Drawing.Size(110, 28)
        Me.cmbjsfs1.Font = New System.Drawing.Font("宋体", 14!)
        Me.cmbjsfs1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbjsfs1.TabIndex = 0
        Me.cmbjsfs1.Name = "cmbjsfs1"
        '
        'txtje1
        '
        Me.txtje1.Location = New System.Drawing.Point(140, 85)
        Me.txtje1.Size = New System.Drawing.Size(110, 29)
        Me.txtje1.Font = New System.Drawing.Font("宋体", 14!)
        Me.txtje1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtje1.TabIndex = 1
        Me.txtje1.Name = "txtje1"
        '
        'txtkh1
        '
        Me.txtkh1.Location = New System.Drawing.Point(260, 85)
        Me.txtkh1.Size = New System.Drawing.Size(150, 29)
        Me.txtkh1.Font = New System.Drawing.Font("宋体", 14!)
        Me.txtkh1.TabIndex = 2
        Me.txtkh1.Name = "txtkh1"
        '
        'cmbjsfs2
        '
        Me.cmbjsfs2.Location = New System.Drawing.Point(20, 125)
        Me.cmbjsfs2.Size = New System.Drawing.Size(110, 28)
        Me.cmbjsfs2.Font = New System.Drawing.Font("宋体", 14!)
        Me.cmbjsfs2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbjsfs2.TabIndex = 3
        Me.cmbjsfs2.Name = "cmbjsfs2"
        '
        'txtje2
        '
        Me.txtje2.Location = New System.Drawing.Point(140, 125)
        Me.txtje2.Size = New System.Drawing.Size(110, 29)
        Me.txtje2.Font = New System.Drawing.Font("宋体", 14!)
        Me.txtje2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtje2.TabIndex = 4
        Me.txtje2.Name = "txtje2"
        '
        'txtkh2
        '
        Me.txtkh2.Location = New System.Drawing.Point(260, 125)
        Me.txtkh2.Size = New System.Drawing.Size(150, 29)
        Me.txtkh2.Font = New System.Drawing.Font("宋体", 14!)
        Me.txtkh2.TabIndex = 5
        Me.txtkh2.Name = "txtkh2"
        '
        'cmbjsfs3
        '
        Me.cmbjsfs3.Location = New System.Drawing.Point(20, 165)
        Me.cmbjsfs3.Size = New System.Drawing.Size(110, 28)
        Me.cmbjsfs3.Font = New System.Drawing.Font("宋体", 14!)
        Me.cmbjsfs3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbjsfs3.TabIndex = 6
        Me.cmbjsfs3.Name = "cmbjsfs3"
        '
        'txtje3
        '
        Me.txtje3.Location = New System.Drawing.Point(140, 165)
        Me.txtje3.Size = New System.Drawing.Size(110, 29)
        Me.txtje3.Font = New System.Drawing.Font("宋体", 14!)
        Me.txtje3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtje3.TabIndex = 7
        Me.txtje3.Name = "txtje3"
        '
        'txtkh3
        '
        Me.txtkh3.Location = New System.Drawing.Point(260, 165)
        Me.txtkh3.Size = New System.Drawing.Size(150, 29)
        Me.txtkh3.Font = New System.Drawing.Font("宋体", 14!)
        Me.txtkh3.TabIndex = 8
        Me.txtkh3.Name = "txtkh3"
        '
        'lbssje_title
        '
        Me.lbssje_title.Location = New System.Drawing.Point(20, 210)
        Me.lbssje_title.Size = New System.Drawing.Size(110, 25)
        Me.lbssje_title.Text = "实收金额:"
        Me.lbssje_title.AutoSize = False
        Me.lbssje_title.Font = New System.Drawing.Font("宋体", 12!)
        Me.lbssje_title.Name = "lbssje_title"
        '
        'lbssje
        '
        Me.lbssje.Location = New System.Drawing.Point(140, 210)
        Me.lbssje.Size = New System.Drawing.Size(110, 25)
        Me.lbssje.Text = "0"
        Me.lbssje.AutoSize = False
        Me.lbssje.Font = New System.Drawing.Font("宋体", 12!, System.Drawing.FontStyle.Bold)
        Me.lbssje.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbssje.Name = "lbssje"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(20, 240)
        Me.Label4.Size = New System.Drawing.Size(110, 25)
        Me.Label4.Text = "找零合计:"
        Me.Label4.AutoSize = False
        Me.Label4.Font = New System.Drawing.Font("宋体", 12!)
        Me.Label4.Name = "Label4"
        '
        'Lbzlje_HJ
        '
        Me.Lbzlje_HJ.Location = New System.Drawing.Point(140, 240)
        Me.Lbzlje_HJ.Size = New System.Drawing.Size(110, 25)
        Me.Lbzlje_HJ.Text = "0"
        Me.Lbzlje_HJ.AutoSize = False
        Me.Lbzlje_HJ.Font = New System.Drawing.Font("宋体", 12!, System.Drawing.FontStyle.Bold)
        Me.Lbzlje_HJ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbzlje_HJ.ForeColor = System.Drawing.Color.Blue
        Me.Lbzlje_HJ.Name = "Lbzlje_HJ"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(20, 270)
        Me.Label5.Size = New System.Drawing.Size(110, 25)
        Me.Label5.Text = "现金找零:"
        Me.Label5.AutoSize = False
        Me.Label5.Font = New System.Drawing.Font("宋体", 12!)
        Me.Label5.Name = "Label5"
        '
        'Lbzlje_Xj
        '
        Me.Lbzlje_Xj.Location = New System.Drawing.Point(140, 270)
        Me.Lbzlje_Xj.Size = New System.Drawing.Size(110, 25)
        Me.Lbzlje_Xj.Text = "0"
        Me.Lbzlje_Xj.AutoSize = False
        Me.Lbzlje_Xj.Font = New System.Drawing.Font("宋体", 16!, System.Drawing.FontStyle.Bold)
        Me.Lbzlje_Xj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbzlje_Xj.ForeColor = System.Drawing.Color.Red
        Me.Lbzlje_Xj.Name = "Lbzlje_Xj"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(20, 300)
        Me.Label6.Size = New System.Drawing.Size(110, 25)
        Me.Label6.Text = "找零存卡:"
        Me.Label6.AutoSize = False
        Me.Label6.Font = New System.Drawing.Font("宋体", 12!)
        Me.Label6.Name = "Label6"
        '
        'Lbzlje_HYK
        '
        Me.Lbzlje_HYK.Location = New System.Drawing.Point(140, 300)
        Me.Lbzlje_HYK.Size = New System.Drawing.Size(110, 25)
        Me.Lbzlje_HYK.Text = "0"
        Me.Lbzlje_HYK.AutoSize = False
        Me.Lbzlje_HYK.Font = New System.Drawing.Font("宋体", 12!, System.Drawing.FontStyle.Bold)
        Me.Lbzlje_HYK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbzlje_HYK.Name = "Lbzlje_HYK"
        '
        'lbhykh_ZL
        '
        Me.lbhykh_ZL.Location = New System.Drawing.Point(260, 300)
        Me.lbhykh_ZL.Size = New System.Drawing.Size(150, 25)
        Me.lbhykh_ZL.Text = ""
        Me.lbhykh_ZL.AutoSize = False
        Me.lbhykh_ZL.Font = New System.Drawing.Font("宋体", 12!)
        Me.lbhykh_ZL.Name = "lbhykh_ZL"
        '
        'chkzl_hyk
        '
        Me.chkzl_hyk.Location = New System.Drawing.Point(260, 240)
        Me.chkzl_hyk.Size = New System.Drawing.Size(150, 25)
        Me.chkzl_hyk.Text = "找零存入会员卡"
        Me.chkzl_hyk.Font = New System.Drawing.Font("宋体", 10!)
        Me.chkzl_hyk.TabIndex = 20
        Me.chkzl_hyk.Name = "chkzl_hyk"
        '
        'btnok
        '
        Me.btnok.Location = New System.Drawing.Point(20, 340)
        Me.btnok.Size = New System.Drawing.Size(120, 40)
        Me.btnok.Text = "结算 F2"
        Me.btnok.Font = New System.Drawing.Font("宋体", 12!, System.Drawing.FontStyle.Bold)
        Me.btnok.TabIndex = 21
        Me.btnok.Name = "btnok"
        '
        'btnqk
        '
        Me.btnqk.Location = New System.Drawing.Point(150, 340)
        Me.btnqk.Size = New System.Drawing.Size(120, 40)
        Me.btnqk.Text = "会员欠款 F3"
        Me.btnqk.Font = New System.Drawing.Font("宋体", 12!)
        Me.btnqk.TabIndex = 22
        Me.btnqk.Name = "btnqk"
        '
        'btncancel
        '
        Me.btncancel.Location = New System.Drawing.Point(290, 340)
        Me.btncancel.Size = New System.Drawing.Size(120, 40)
        Me.btncancel.Text = "取消 Esc"
        Me.btncancel.Font = New System.Drawing.Font("宋体", 12!)
        Me.btncancel.TabIndex = 23
        Me.btncancel.Name = "btncancel"
        '
        'frmqt_jywc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(430, 395)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "结算"
        Me.Controls.Add(Me.btncancel)
        Me.Controls.Add(Me.btnqk)
        Me.Controls.Add(Me.btnok)
        Me.Controls.Add(Me.chkzl_hyk)
        Me.Controls.Add(Me.lbhykh_ZL)
        Me.Controls.Add(Me.Lbzlje_HYK)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Lbzlje_Xj)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Lbzlje_HJ)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lbssje)
        Me.Controls.Add(Me.lbssje_title)
        Me.Controls.Add(Me.txtkh3)
        Me.Controls.Add(Me.txtje3)
        Me.Controls.Add(Me.cmbjsfs3)
        Me.Controls.Add(Me.txtkh2)
        Me.Controls.Add(Me.txtje2)
        Me.Controls.Add(Me.cmbjsfs2)
        Me.Controls.Add(Me.txtkh1)
        Me.Controls.Add(Me.txtje1)
        Me.Controls.Add(Me.cmbjsfs1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbhjje)
        Me.Controls.Add(Me.lbhjje_title)
        Me.Name = "frmqt_jywc"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbhjje_title As System.Windows.Forms.Label
    Friend WithEvents lbhjje As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbjsfs1 As System.Windows.Forms.ComboBox
    Friend WithEvents txtje1 As System.Windows.Forms.TextBox
    Friend WithEvents txtkh1 As System.Windows.Forms.TextBox
    Friend WithEvents cmbjsfs2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtje2 As System.Windows.Forms.TextBox
    Friend WithEvents txtkh2 As System.Windows.Forms.TextBox
    Friend WithEvents cmbjsfs3 As System.Windows.Forms.ComboBox
    Friend WithEvents txtje3 As System.Windows.Forms.TextBox
    Friend WithEvents txtkh3 As System.Windows.Forms.TextBox
    Friend WithEvents lbssje_title As System.Windows.Forms.Label
    Friend WithEvents lbssje As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Lbzlje_HJ As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Lbzlje_Xj As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Lbzlje_HYK As System.Windows.Forms.Label
    Friend WithEvents lbhykh_ZL As System.Windows.Forms.Label
    Friend WithEvents chkzl_hyk As System.Windows.Forms.CheckBox
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents btnqk As System.Windows.Forms.Button
    Friend WithEvents btncancel As System.Windows.Forms.Button
End Class
