<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmset_screen2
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
        Me.btnhelp = New System.Windows.Forms.Button()
        Me.Btnsave = New System.Windows.Forms.Button()
        Me.BtnSelectFile = New System.Windows.Forms.Button()
        Me.LBmain = New System.Windows.Forms.Label()
        Me.lbmdb_fn = New System.Windows.Forms.Label()
        Me.txtScreen2_picpath = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.chkscreen2_disp = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NUDScreen2_GGPicDispSPEED = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Screen2_formJqToDispGG = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.optdtdisp = New System.Windows.Forms.RadioButton()
        Me.optgzdisp = New System.Windows.Forms.RadioButton()
        Me.pandtdisp = New System.Windows.Forms.Panel()
        Me.BtnSelectpicFile = New System.Windows.Forms.Button()
        Me.txtgzpicfilename = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.NUDScreen2_GGPicDispSPEED, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Screen2_formJqToDispGG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pandtdisp.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnhelp)
        Me.Panel2.Controls.Add(Me.Btnsave)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(6)
        Me.Panel2.Size = New System.Drawing.Size(617, 52)
        Me.Panel2.TabIndex = 0
        '
        'btnhelp
        '
        Me.btnhelp.AutoSize = True
        Me.btnhelp.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnhelp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnhelp.Location = New System.Drawing.Point(106, 6)
        Me.btnhelp.Margin = New System.Windows.Forms.Padding(4)
        Me.btnhelp.Name = "btnhelp"
        Me.btnhelp.Size = New System.Drawing.Size(100, 40)
        Me.btnhelp.TabIndex = 1
        Me.btnhelp.Text = "&H 帮助"
        Me.btnhelp.UseVisualStyleBackColor = True
        '
        'Btnsave
        '
        Me.Btnsave.AutoSize = True
        Me.Btnsave.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnsave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnsave.Location = New System.Drawing.Point(6, 6)
        Me.Btnsave.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnsave.Name = "Btnsave"
        Me.Btnsave.Size = New System.Drawing.Size(100, 40)
        Me.Btnsave.TabIndex = 0
        Me.Btnsave.Text = "&S 保存"
        Me.Btnsave.UseVisualStyleBackColor = True
        '
        'BtnSelectFile
        '
        Me.BtnSelectFile.Image = My.Resources.Resources.文件夹
        Me.BtnSelectFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelectFile.Location = New System.Drawing.Point(500, 93)
        Me.BtnSelectFile.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSelectFile.Name = "BtnSelectFile"
        Me.BtnSelectFile.Size = New System.Drawing.Size(76, 28)
        Me.BtnSelectFile.TabIndex = 4
        Me.BtnSelectFile.Text = "   选择"
        Me.BtnSelectFile.UseVisualStyleBackColor = True
        '
        'LBmain
        '
        Me.LBmain.AutoSize = True
        Me.LBmain.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.LBmain.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LBmain.Location = New System.Drawing.Point(13, 21)
        Me.LBmain.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LBmain.Name = "LBmain"
        Me.LBmain.Size = New System.Drawing.Size(326, 25)
        Me.LBmain.TabIndex = 0
        Me.LBmain.Text = "双屏收银机--副屏广告设置"
        '
        'lbmdb_fn
        '
        Me.lbmdb_fn.AutoSize = True
        Me.lbmdb_fn.ForeColor = System.Drawing.Color.Red
        Me.lbmdb_fn.Location = New System.Drawing.Point(51, 569)
        Me.lbmdb_fn.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbmdb_fn.Name = "lbmdb_fn"
        Me.lbmdb_fn.Size = New System.Drawing.Size(677, 15)
        Me.lbmdb_fn.TabIndex = 168
        Me.lbmdb_fn.Text = "设置双屏:在屏幕桌面空白处，鼠标右键单击，【图片属性】-【设置】-选择:【扩展桌面】-【确定】"
        Me.lbmdb_fn.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtScreen2_picpath
        '
        Me.txtScreen2_picpath.Location = New System.Drawing.Point(189, 96)
        Me.txtScreen2_picpath.Margin = New System.Windows.Forms.Padding(4)
        Me.txtScreen2_picpath.Name = "txtScreen2_picpath"
        Me.txtScreen2_picpath.Size = New System.Drawing.Size(303, 25)
        Me.txtScreen2_picpath.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 106)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(165, 15)
        Me.Label3.TabIndex = 171
        Me.Label3.Text = "广告图片文件所在路径:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 60)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(255, 15)
        Me.Label2.TabIndex = 170
        Me.Label2.Text = "广告图片之间切换显示的间隔（秒）:"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Panel2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 62)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(760, 52)
        Me.Panel3.TabIndex = 6
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.LBmain)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(760, 62)
        Me.Panel5.TabIndex = 169
        '
        'chkscreen2_disp
        '
        Me.chkscreen2_disp.AutoSize = True
        Me.chkscreen2_disp.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.chkscreen2_disp.Location = New System.Drawing.Point(31, 157)
        Me.chkscreen2_disp.Name = "chkscreen2_disp"
        Me.chkscreen2_disp.Size = New System.Drawing.Size(157, 19)
        Me.chkscreen2_disp.TabIndex = 0
        Me.chkscreen2_disp.Text = "启用双屏显示功能"
        Me.chkscreen2_disp.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(188, 128)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(461, 15)
        Me.Label1.TabIndex = 180
        Me.Label1.Text = "会将此文件夹里的所有图片在副屏显示出来，图片格式支持:jpg png"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'NUDScreen2_GGPicDispSPEED
        '
        Me.NUDScreen2_GGPicDispSPEED.Location = New System.Drawing.Point(355, 50)
        Me.NUDScreen2_GGPicDispSPEED.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.NUDScreen2_GGPicDispSPEED.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUDScreen2_GGPicDispSPEED.Name = "NUDScreen2_GGPicDispSPEED"
        Me.NUDScreen2_GGPicDispSPEED.Size = New System.Drawing.Size(70, 25)
        Me.NUDScreen2_GGPicDispSPEED.TabIndex = 2
        Me.NUDScreen2_GGPicDispSPEED.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDScreen2_GGPicDispSPEED.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'NUD_Screen2_formJqToDispGG
        '
        Me.NUD_Screen2_formJqToDispGG.Location = New System.Drawing.Point(355, 10)
        Me.NUD_Screen2_formJqToDispGG.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.NUD_Screen2_formJqToDispGG.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Screen2_formJqToDispGG.Name = "NUD_Screen2_formJqToDispGG"
        Me.NUD_Screen2_formJqToDispGG.Size = New System.Drawing.Size(70, 25)
        Me.NUD_Screen2_formJqToDispGG.TabIndex = 1
        Me.NUD_Screen2_formJqToDispGG.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Screen2_formJqToDispGG.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 20)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(330, 15)
        Me.Label4.TabIndex = 182
        Me.Label4.Text = "交易完成后，间隔多长时间开始显示广告（秒）:"
        '
        'optdtdisp
        '
        Me.optdtdisp.AutoSize = True
        Me.optdtdisp.Location = New System.Drawing.Point(54, 190)
        Me.optdtdisp.Name = "optdtdisp"
        Me.optdtdisp.Size = New System.Drawing.Size(479, 19)
        Me.optdtdisp.TabIndex = 1
        Me.optdtdisp.TabStop = True
        Me.optdtdisp.Text = "顾客屏上显示动态图片(交易时显示商品图片、空闲时显示广告图片)"
        Me.optdtdisp.UseVisualStyleBackColor = True
        '
        'optgzdisp
        '
        Me.optgzdisp.AutoSize = True
        Me.optgzdisp.Location = New System.Drawing.Point(54, 406)
        Me.optgzdisp.Name = "optgzdisp"
        Me.optgzdisp.Size = New System.Drawing.Size(276, 19)
        Me.optgzdisp.TabIndex = 3
        Me.optgzdisp.TabStop = True
        Me.optgzdisp.Text = "顾客屏上一直只显示一个图片,不变化"
        Me.optgzdisp.UseVisualStyleBackColor = True
        '
        'pandtdisp
        '
        Me.pandtdisp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pandtdisp.Controls.Add(Me.NUD_Screen2_formJqToDispGG)
        Me.pandtdisp.Controls.Add(Me.Label4)
        Me.pandtdisp.Controls.Add(Me.NUDScreen2_GGPicDispSPEED)
        Me.pandtdisp.Controls.Add(Me.Label1)
        Me.pandtdisp.Controls.Add(Me.BtnSelectFile)
        Me.pandtdisp.Controls.Add(Me.txtScreen2_picpath)
        Me.pandtdisp.Controls.Add(Me.Label3)
        Me.pandtdisp.Controls.Add(Me.Label2)
        Me.pandtdisp.Location = New System.Drawing.Point(82, 216)
        Me.pandtdisp.Name = "pandtdisp"
        Me.pandtdisp.Size = New System.Drawing.Size(665, 159)
        Me.pandtdisp.TabIndex = 2
        '
        'BtnSelectpicFile
        '
        Me.BtnSelectpicFile.Image = My.Resources.Resources.文件夹
        Me.BtnSelectpicFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelectpicFile.Location = New System.Drawing.Point(502, 14)
        Me.BtnSelectpicFile.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSelectpicFile.Name = "BtnSelectpicFile"
        Me.BtnSelectpicFile.Size = New System.Drawing.Size(76, 28)
        Me.BtnSelectpicFile.TabIndex = 187
        Me.BtnSelectpicFile.Text = "   选择"
        Me.BtnSelectpicFile.UseVisualStyleBackColor = True
        '
        'txtgzpicfilename
        '
        Me.txtgzpicfilename.Location = New System.Drawing.Point(94, 17)
        Me.txtgzpicfilename.Margin = New System.Windows.Forms.Padding(4)
        Me.txtgzpicfilename.Name = "txtgzpicfilename"
        Me.txtgzpicfilename.Size = New System.Drawing.Size(400, 25)
        Me.txtgzpicfilename.TabIndex = 186
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 27)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 15)
        Me.Label5.TabIndex = 188
        Me.Label5.Text = "图片文件:"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.BtnSelectpicFile)
        Me.Panel1.Controls.Add(Me.txtgzpicfilename)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Location = New System.Drawing.Point(83, 435)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(663, 63)
        Me.Panel1.TabIndex = 4
        '
        'frmset_screen2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(760, 621)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pandtdisp)
        Me.Controls.Add(Me.optgzdisp)
        Me.Controls.Add(Me.optdtdisp)
        Me.Controls.Add(Me.chkscreen2_disp)
        Me.Controls.Add(Me.lbmdb_fn)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmset_screen2"
        Me.Text = "frmset_screen2"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.NUDScreen2_GGPicDispSPEED, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Screen2_formJqToDispGG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pandtdisp.ResumeLayout(False)
        Me.pandtdisp.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Btnsave As System.Windows.Forms.Button
    Friend WithEvents BtnSelectFile As System.Windows.Forms.Button
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents lbmdb_fn As System.Windows.Forms.Label
    Friend WithEvents txtScreen2_picpath As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents chkscreen2_disp As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NUDScreen2_GGPicDispSPEED As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Screen2_formJqToDispGG As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnhelp As System.Windows.Forms.Button
    Friend WithEvents optdtdisp As System.Windows.Forms.RadioButton
    Friend WithEvents optgzdisp As System.Windows.Forms.RadioButton
    Friend WithEvents pandtdisp As System.Windows.Forms.Panel
    Friend WithEvents BtnSelectpicFile As System.Windows.Forms.Button
    Friend WithEvents txtgzpicfilename As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
