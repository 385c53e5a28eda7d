<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmdjj_input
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
        Me.txtmc = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtjhm = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtje = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbsyfs = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbzt = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DTPstart = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DTPend = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtminje = New System.Windows.Forms.TextBox()
        Me.chkonlyhy = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txthykh = New System.Windows.Forms.TextBox()
        Me.BtnSelect_hykh = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbstorename = New System.Windows.Forms.ComboBox()
        Me.lbinfo = New System.Windows.Forms.Label()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.BtnChg = New System.Windows.Forms.Button()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 20)
        Me.Label1.Text = "名称"
        '
        'txtmc
        '
        Me.txtmc.Name = "txtmc"
        Me.txtmc.Location = New System.Drawing.Point(110, 16)
        Me.txtmc.Size = New System.Drawing.Size(220, 21)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 50)
        Me.Label2.Text = "券号码"
        '
        'txtjhm
        '
        Me.txtjhm.Name = "txtjhm"
        Me.txtjhm.Location = New System.Drawing.Point(110, 46)
        Me.txtjhm.Size = New System.Drawing.Size(220, 21)
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 80)
        Me.Label3.Text = "金额"
        '
        'txtje
        '
        Me.txtje.Name = "txtje"
        Me.txtje.Location = New System.Drawing.Point(110, 76)
        Me.txtje.Size = New System.Drawing.Size(220, 21)
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 110)
        Me.Label4.Text = "使用方式"
        '
        'cmbsyfs
        '
        Me.cmbsyfs.Name = "cmbsyfs"
        Me.cmbsyfs.FormattingEnabled = True
        Me.cmbsyfs.Location = New System.Drawing.Point(110, 106)
        Me.cmbsyfs.Size = New System.Drawing.Size(220, 20)
        Me.cmbsyfs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 140)
        Me.Label5.Text = "状态"
        '
        'cmbzt
        '
        Me.cmbzt.Name = "cmbzt"
        Me.cmbzt.FormattingEnabled = True
        Me.cmbzt.Location = New System.Drawing.Point(110, 136)
        Me.cmbzt.Size = New System.Drawing.Size(220, 20)
        Me.cmbzt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 170)
        Me.Label6.Text = "有效期起始"
        '
        'DTPstart
        '
        Me.DTPstart.Name = "DTPstart"
        Me.DTPstart.Location = New System.Drawing.Point(110, 166)
        Me.DTPstart.Size = New System.Drawing.Size(220, 21)
        Me.DTPstart.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPstart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(20, 200)
        Me.Label7.Text = "有效期结束"
        '
        'DTPend
        '
        Me.DTPend.Name = "DTPend"
        Me.DTPend.Location = New System.Drawing.Point(110, 196)
        Me.DTPend.Size = New System.Drawing.Size(220, 21)
        Me.DTPend.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPend.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        '
        'Label8
        '
        Me.Label8.Name = "Label8"
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(20, 230)
        Me.Label8.Text = "最低消费金额"
        '
        'txtminje
        '
        Me.txtminje.Name = "txtminje"
        Me.txtminje.Location = New System.Drawing.Point(110, 226)
        Me.txtminje.Size = New System.Drawing.Size(220, 21)
        '
        'chkonlyhy
        '
        Me.chkonlyhy.Name = "chkonlyhy"
        Me.chkonlyhy.AutoSize = True
        Me.chkonlyhy.Location = New System.Drawing.Point(110, 258)
        Me.chkonlyhy.Text = "仅限会员使用"
        Me.chkonlyhy.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Name = "Label9"
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(20, 290)
        Me.Label9.Text = "限会员卡号"
        '
        'txthykh
        '
        Me.txthykh.Name = "txthykh"
        Me.txthykh.Location = New System.Drawing.Point(110, 286)
        Me.txthykh.Size = New System.Drawing.Size(180, 21)
        '
        'BtnSelect_hykh
        '
        Me.BtnSelect_hykh.Name = "BtnSelect_hykh"
        Me.BtnSelect_hykh.Location = New System.Drawing.Point(294, 284)
        Me.BtnSelect_hykh.Size = New System.Drawing.Size(36, 25)
        Me.BtnSelect_hykh.Text = "..."
        Me.BtnSelect_hykh.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Name = "Label10"
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(20, 320)
        Me.Label10.Text = "消费门店"
        '
        'cmbstorename
        '
        Me.cmbstorename.Name = "cmbstorename"
        Me.cmbstorename.FormattingEnabled = True
        Me.cmbstorename.Location = New System.Drawing.Point(110, 316)
        Me.cmbstorename.Size = New System.Drawing.Size(220, 20)
        '
        'lbinfo
        '
        Me.lbinfo.Name = "lbinfo"
        Me.lbinfo.AutoSize = True
        Me.lbinfo.Location = New System.Drawing.Point(20, 350)
        Me.lbinfo.Text = ""
        '
        'BtnAdd
        '
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Location = New System.Drawing.Point(40, 380)
        Me.BtnAdd.Size = New System.Drawing.Size(90, 30)
        Me.BtnAdd.Text = "增加"
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'BtnChg
        '
        Me.BtnChg.Name = "BtnChg"
        Me.BtnChg.Location = New System.Drawing.Point(140, 380)
        Me.BtnChg.Size = New System.Drawing.Size(90, 30)
        Me.BtnChg.Text = "保存更改"
        Me.BtnChg.UseVisualStyleBackColor = True
        '
        'Btnclose
        '
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Location = New System.Drawing.Point(240, 380)
        Me.Btnclose.Size = New System.Drawing.Size(90, 30)
        Me.Btnclose.Text = "关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'frmdjj_input
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtmc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtjhm)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtje)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbsyfs)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbzt)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.DTPstart)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.DTPend)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtminje)
        Me.Controls.Add(Me.chkonlyhy)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txthykh)
        Me.Controls.Add(Me.BtnSelect_hykh)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cmbstorename)
        Me.Controls.Add(Me.lbinfo)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.BtnChg)
        Me.Controls.Add(Me.Btnclose)
        Me.Name = "frmdjj_input"
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ClientSize = New System.Drawing.Size(360, 418)
        Me.Text = "代金券"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtmc As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtjhm As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtje As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbsyfs As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbzt As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DTPstart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DTPend As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtminje As System.Windows.Forms.TextBox
    Friend WithEvents chkonlyhy As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txthykh As System.Windows.Forms.TextBox
    Friend WithEvents BtnSelect_hykh As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbstorename As System.Windows.Forms.ComboBox
    Friend WithEvents lbinfo As System.Windows.Forms.Label
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents BtnChg As System.Windows.Forms.Button
    Friend WithEvents Btnclose As System.Windows.Forms.Button
End Class
